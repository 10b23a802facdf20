Partial Class frmAlignKM4000
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tcKM4000Align = New System.Windows.Forms.TabControl()
        Me.TabPage31 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udProd26_4 = New System.Windows.Forms.NumericUpDown()
        Me.label999 = New System.Windows.Forms.Label()
        Me.udProd25_4 = New System.Windows.Forms.NumericUpDown()
        Me.lblTXTime_4 = New System.Windows.Forms.Label()
        Me.chkTXTimer_4 = New System.Windows.Forms.CheckBox()
        Me.chkRearPTT_4 = New System.Windows.Forms.CheckBox()
        Me.gbFlash_4 = New System.Windows.Forms.GroupBox()
        Me.cmdReformatFlash = New System.Windows.Forms.Button()
        Me.lblADC7_4 = New System.Windows.Forms.Label()
        Me.lblADC6_4 = New System.Windows.Forms.Label()
        Me.lblADC5_4 = New System.Windows.Forms.Label()
        Me.lblADC4_4 = New System.Windows.Forms.Label()
        Me.lblADC3_4 = New System.Windows.Forms.Label()
        Me.lblADC2_4 = New System.Windows.Forms.Label()
        Me.lblADC1_4 = New System.Windows.Forms.Label()
        Me.lblADC0_4 = New System.Windows.Forms.Label()
        Me.GroupBox85 = New System.Windows.Forms.GroupBox()
        Me.txtRX3_4 = New System.Windows.Forms.TextBox()
        Me.txtTX3_4 = New System.Windows.Forms.TextBox()
        Me.Label725 = New System.Windows.Forms.Label()
        Me.txtRX2_4 = New System.Windows.Forms.TextBox()
        Me.txtTX2_4 = New System.Windows.Forms.TextBox()
        Me.Label724 = New System.Windows.Forms.Label()
        Me.txtRX1_4 = New System.Windows.Forms.TextBox()
        Me.txtTX1_4 = New System.Windows.Forms.TextBox()
        Me.Label723 = New System.Windows.Forms.Label()
        Me.txtRX0_4 = New System.Windows.Forms.TextBox()
        Me.txtTX0_4 = New System.Windows.Forms.TextBox()
        Me.Label722 = New System.Windows.Forms.Label()
        Me.Label721 = New System.Windows.Forms.Label()
        Me.gbTxTimer_4 = New System.Windows.Forms.GroupBox()
        Me.chkTimer_4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox89 = New System.Windows.Forms.GroupBox()
        Me.cmdSet_4 = New System.Windows.Forms.Button()
        Me.txtMute_4 = New System.Windows.Forms.TextBox()
        Me.txtL2_4 = New System.Windows.Forms.TextBox()
        Me.GroupBox87 = New System.Windows.Forms.GroupBox()
        Me.lblLValue_4 = New System.Windows.Forms.Label()
        Me.lblRSSIvalue_4 = New System.Windows.Forms.Label()
        Me.gbButtons_4 = New System.Windows.Forms.GroupBox()
        Me.cmdExtPwr = New System.Windows.Forms.Button()
        Me.cmdAux_4 = New System.Windows.Forms.Button()
        Me.cmdAlert_4 = New System.Windows.Forms.Button()
        Me.Label719 = New System.Windows.Forms.Label()
        Me.picClear_4 = New System.Windows.Forms.PictureBox()
        Me.Label720 = New System.Windows.Forms.Label()
        Me.picDown_4 = New System.Windows.Forms.PictureBox()
        Me.lblup_4 = New System.Windows.Forms.Label()
        Me.picUp_4 = New System.Windows.Forms.PictureBox()
        Me.Label717 = New System.Windows.Forms.Label()
        Me.picIgn_4 = New System.Windows.Forms.PictureBox()
        Me.Label716 = New System.Windows.Forms.Label()
        Me.picAlarm_4 = New System.Windows.Forms.PictureBox()
        Me.Label715 = New System.Windows.Forms.Label()
        Me.picPTT2_4 = New System.Windows.Forms.PictureBox()
        Me.Label714 = New System.Windows.Forms.Label()
        Me.picPTT1_4 = New System.Windows.Forms.PictureBox()
        Me.cmdCTCSSDecode_4 = New System.Windows.Forms.Button()
        Me.GroupBox74 = New System.Windows.Forms.GroupBox()
        Me.cboComSpeed_4 = New System.Windows.Forms.ComboBox()
        Me.cboAlignBand_4 = New System.Windows.Forms.ComboBox()
        Me.cmdDecodeDCS_4 = New System.Windows.Forms.Button()
        Me.cmdDecodeOff_4 = New System.Windows.Forms.Button()
        Me.GroupBox55 = New System.Windows.Forms.GroupBox()
        Me.cboTones_4 = New System.Windows.Forms.ComboBox()
        Me.cmdSendTones_4 = New System.Windows.Forms.Button()
        Me.GroupBox82 = New System.Windows.Forms.GroupBox()
        Me.lblToneDec_4 = New System.Windows.Forms.Label()
        Me.picTone_4 = New System.Windows.Forms.PictureBox()
        Me.lblToneDecode_4 = New System.Windows.Forms.Label()
        Me.cboDCS_4 = New System.Windows.Forms.ComboBox()
        Me.cboCTCSS_4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox83 = New System.Windows.Forms.GroupBox()
        Me.cmdDisplayTest = New System.Windows.Forms.Button()
        Me.udTXPwr_4 = New System.Windows.Forms.NumericUpDown()
        Me.cboTXPwr_4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox84 = New System.Windows.Forms.GroupBox()
        Me.udChannel_4 = New System.Windows.Forms.NumericUpDown()
        Me.cmdB_4 = New System.Windows.Forms.Button()
        Me.gbInternalSettings_4 = New System.Windows.Forms.GroupBox()
        Me.Label713 = New System.Windows.Forms.Label()
        Me.udProd24_4 = New System.Windows.Forms.NumericUpDown()
        Me.Label701 = New System.Windows.Forms.Label()
        Me.Label702 = New System.Windows.Forms.Label()
        Me.Label703 = New System.Windows.Forms.Label()
        Me.Label704 = New System.Windows.Forms.Label()
        Me.Label705 = New System.Windows.Forms.Label()
        Me.Label706 = New System.Windows.Forms.Label()
        Me.Label707 = New System.Windows.Forms.Label()
        Me.Label708 = New System.Windows.Forms.Label()
        Me.Label709 = New System.Windows.Forms.Label()
        Me.Label710 = New System.Windows.Forms.Label()
        Me.Label711 = New System.Windows.Forms.Label()
        Me.Label712 = New System.Windows.Forms.Label()
        Me.udProd23_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd22_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd21_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd20_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd19_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd18_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd17_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd16_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd15_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd14_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd13_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd12_4 = New System.Windows.Forms.NumericUpDown()
        Me.Label689 = New System.Windows.Forms.Label()
        Me.Label690 = New System.Windows.Forms.Label()
        Me.Label691 = New System.Windows.Forms.Label()
        Me.Label692 = New System.Windows.Forms.Label()
        Me.Label693 = New System.Windows.Forms.Label()
        Me.Label694 = New System.Windows.Forms.Label()
        Me.Label695 = New System.Windows.Forms.Label()
        Me.Label696 = New System.Windows.Forms.Label()
        Me.Label697 = New System.Windows.Forms.Label()
        Me.Label698 = New System.Windows.Forms.Label()
        Me.Label699 = New System.Windows.Forms.Label()
        Me.Label700 = New System.Windows.Forms.Label()
        Me.cmdSave_4 = New System.Windows.Forms.Button()
        Me.udProd11_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd10_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd9_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd8_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd7_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd6_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd5_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd4_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd3_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd2_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd1_4 = New System.Windows.Forms.NumericUpDown()
        Me.udProd0_4 = New System.Windows.Forms.NumericUpDown()
        Me.cmdDCS_4 = New System.Windows.Forms.Button()
        Me.cmdCTCSS_4 = New System.Windows.Forms.Button()
        Me.cmdM_4 = New System.Windows.Forms.Button()
        Me.cmdFFSKLow_4 = New System.Windows.Forms.Button()
        Me.cmdFFSKHigh_4 = New System.Windows.Forms.Button()
        Me.cmdG_4 = New System.Windows.Forms.Button()
        Me.cmdD_4 = New System.Windows.Forms.Button()
        Me.cmdC_4 = New System.Windows.Forms.Button()
        Me.cmdX_4 = New System.Windows.Forms.Button()
        Me.cmdA_4 = New System.Windows.Forms.Button()
        Me.tmrTimerCount_4 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTXTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRSSI = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDisplayTest = New System.Windows.Forms.Timer(Me.components)
        Me.tcKM4000Align.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udProd26_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd25_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFlash_4.SuspendLayout()
        Me.GroupBox85.SuspendLayout()
        Me.gbTxTimer_4.SuspendLayout()
        Me.GroupBox89.SuspendLayout()
        Me.GroupBox87.SuspendLayout()
        Me.gbButtons_4.SuspendLayout()
        CType(Me.picClear_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIgn_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPTT2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPTT1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox74.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        CType(Me.picTone_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox83.SuspendLayout()
        CType(Me.udTXPwr_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox84.SuspendLayout()
        CType(Me.udChannel_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbInternalSettings_4.SuspendLayout()
        CType(Me.udProd24_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd23_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd22_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd21_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd20_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd19_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd18_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd17_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd16_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd15_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd14_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd13_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd12_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd11_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd10_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd9_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd8_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd7_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd6_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd5_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProd0_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcKM4000Align
        '
        Me.tcKM4000Align.Controls.Add(Me.TabPage31)
        Me.tcKM4000Align.Location = New System.Drawing.Point(0, 0)
        Me.tcKM4000Align.Name = "tcKM4000Align"
        Me.tcKM4000Align.SelectedIndex = 0
        Me.tcKM4000Align.Size = New System.Drawing.Size(768, 500)
        Me.tcKM4000Align.TabIndex = 62
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.GroupBox1)
        Me.TabPage31.Controls.Add(Me.lblTXTime_4)
        Me.TabPage31.Controls.Add(Me.chkTXTimer_4)
        Me.TabPage31.Controls.Add(Me.chkRearPTT_4)
        Me.TabPage31.Controls.Add(Me.gbFlash_4)
        Me.TabPage31.Controls.Add(Me.GroupBox85)
        Me.TabPage31.Controls.Add(Me.gbTxTimer_4)
        Me.TabPage31.Controls.Add(Me.GroupBox89)
        Me.TabPage31.Controls.Add(Me.GroupBox87)
        Me.TabPage31.Controls.Add(Me.gbButtons_4)
        Me.TabPage31.Controls.Add(Me.cmdCTCSSDecode_4)
        Me.TabPage31.Controls.Add(Me.GroupBox74)
        Me.TabPage31.Controls.Add(Me.cmdDecodeDCS_4)
        Me.TabPage31.Controls.Add(Me.cmdDecodeOff_4)
        Me.TabPage31.Controls.Add(Me.GroupBox55)
        Me.TabPage31.Controls.Add(Me.GroupBox82)
        Me.TabPage31.Controls.Add(Me.GroupBox83)
        Me.TabPage31.Controls.Add(Me.GroupBox84)
        Me.TabPage31.Controls.Add(Me.gbInternalSettings_4)
        Me.TabPage31.Controls.Add(Me.cmdDCS_4)
        Me.TabPage31.Controls.Add(Me.cmdCTCSS_4)
        Me.TabPage31.Controls.Add(Me.cmdM_4)
        Me.TabPage31.Controls.Add(Me.cmdFFSKLow_4)
        Me.TabPage31.Controls.Add(Me.cmdFFSKHigh_4)
        Me.TabPage31.Controls.Add(Me.cmdG_4)
        Me.TabPage31.Controls.Add(Me.cmdD_4)
        Me.TabPage31.Controls.Add(Me.cmdC_4)
        Me.TabPage31.Controls.Add(Me.cmdX_4)
        Me.TabPage31.Controls.Add(Me.cmdA_4)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(760, 474)
        Me.TabPage31.TabIndex = 0
        Me.TabPage31.Text = "KM4000 Align"
        Me.TabPage31.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.udProd26_4)
        Me.GroupBox1.Controls.Add(Me.label999)
        Me.GroupBox1.Controls.Add(Me.udProd25_4)
        Me.GroupBox1.Location = New System.Drawing.Point(489, 322)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(139, 83)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Additional Settings"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "VLCD"
        '
        'udProd26_4
        '
        Me.udProd26_4.Location = New System.Drawing.Point(6, 40)
        Me.udProd26_4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udProd26_4.Name = "udProd26_4"
        Me.udProd26_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd26_4.TabIndex = 53
        Me.udProd26_4.Tag = "26"
        '
        'label999
        '
        Me.label999.AutoSize = True
        Me.label999.Location = New System.Drawing.Point(58, 23)
        Me.label999.Name = "label999"
        Me.label999.Size = New System.Drawing.Size(86, 13)
        Me.label999.TabIndex = 52
        Me.label999.Text = "Input Gain PTT2"
        '
        'udProd25_4
        '
        Me.udProd25_4.Location = New System.Drawing.Point(6, 20)
        Me.udProd25_4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udProd25_4.Name = "udProd25_4"
        Me.udProd25_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd25_4.TabIndex = 51
        Me.udProd25_4.Tag = "25"
        '
        'lblTXTime_4
        '
        Me.lblTXTime_4.AutoSize = True
        Me.lblTXTime_4.Location = New System.Drawing.Point(640, 299)
        Me.lblTXTime_4.Name = "lblTXTime_4"
        Me.lblTXTime_4.Size = New System.Drawing.Size(47, 13)
        Me.lblTXTime_4.TabIndex = 52
        Me.lblTXTime_4.Text = "TX Time"
        '
        'chkTXTimer_4
        '
        Me.chkTXTimer_4.AutoSize = True
        Me.chkTXTimer_4.Location = New System.Drawing.Point(641, 298)
        Me.chkTXTimer_4.Name = "chkTXTimer_4"
        Me.chkTXTimer_4.Size = New System.Drawing.Size(111, 17)
        Me.chkTXTimer_4.TabIndex = 51
        Me.chkTXTimer_4.Text = "TX Timer Enabled"
        Me.chkTXTimer_4.UseVisualStyleBackColor = True
        '
        'chkRearPTT_4
        '
        Me.chkRearPTT_4.AutoSize = True
        Me.chkRearPTT_4.Location = New System.Drawing.Point(8, 435)
        Me.chkRearPTT_4.Name = "chkRearPTT_4"
        Me.chkRearPTT_4.Size = New System.Drawing.Size(73, 17)
        Me.chkRearPTT_4.TabIndex = 50
        Me.chkRearPTT_4.Text = "Rear PTT"
        Me.chkRearPTT_4.UseVisualStyleBackColor = True
        '
        'gbFlash_4
        '
        Me.gbFlash_4.Controls.Add(Me.cmdReformatFlash)
        Me.gbFlash_4.Controls.Add(Me.lblADC7_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC6_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC5_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC4_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC3_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC2_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC1_4)
        Me.gbFlash_4.Controls.Add(Me.lblADC0_4)
        Me.gbFlash_4.Location = New System.Drawing.Point(146, 368)
        Me.gbFlash_4.Name = "gbFlash_4"
        Me.gbFlash_4.Size = New System.Drawing.Size(144, 100)
        Me.gbFlash_4.TabIndex = 49
        Me.gbFlash_4.TabStop = False
        Me.gbFlash_4.Text = "Flash"
        '
        'cmdReformatFlash
        '
        Me.cmdReformatFlash.Location = New System.Drawing.Point(9, 25)
        Me.cmdReformatFlash.Name = "cmdReformatFlash"
        Me.cmdReformatFlash.Size = New System.Drawing.Size(125, 23)
        Me.cmdReformatFlash.TabIndex = 57
        Me.cmdReformatFlash.Text = "Reformat Flash"
        Me.cmdReformatFlash.UseVisualStyleBackColor = True
        '
        'lblADC7_4
        '
        Me.lblADC7_4.AutoSize = True
        Me.lblADC7_4.Location = New System.Drawing.Point(140, 128)
        Me.lblADC7_4.Name = "lblADC7_4"
        Me.lblADC7_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC7_4.TabIndex = 56
        '
        'lblADC6_4
        '
        Me.lblADC6_4.AutoSize = True
        Me.lblADC6_4.Location = New System.Drawing.Point(140, 113)
        Me.lblADC6_4.Name = "lblADC6_4"
        Me.lblADC6_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC6_4.TabIndex = 55
        '
        'lblADC5_4
        '
        Me.lblADC5_4.AutoSize = True
        Me.lblADC5_4.Location = New System.Drawing.Point(140, 98)
        Me.lblADC5_4.Name = "lblADC5_4"
        Me.lblADC5_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC5_4.TabIndex = 54
        '
        'lblADC4_4
        '
        Me.lblADC4_4.AutoSize = True
        Me.lblADC4_4.Location = New System.Drawing.Point(140, 83)
        Me.lblADC4_4.Name = "lblADC4_4"
        Me.lblADC4_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC4_4.TabIndex = 53
        '
        'lblADC3_4
        '
        Me.lblADC3_4.AutoSize = True
        Me.lblADC3_4.Location = New System.Drawing.Point(140, 68)
        Me.lblADC3_4.Name = "lblADC3_4"
        Me.lblADC3_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC3_4.TabIndex = 52
        '
        'lblADC2_4
        '
        Me.lblADC2_4.AutoSize = True
        Me.lblADC2_4.Location = New System.Drawing.Point(140, 53)
        Me.lblADC2_4.Name = "lblADC2_4"
        Me.lblADC2_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC2_4.TabIndex = 51
        '
        'lblADC1_4
        '
        Me.lblADC1_4.AutoSize = True
        Me.lblADC1_4.Location = New System.Drawing.Point(140, 38)
        Me.lblADC1_4.Name = "lblADC1_4"
        Me.lblADC1_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC1_4.TabIndex = 50
        '
        'lblADC0_4
        '
        Me.lblADC0_4.AutoSize = True
        Me.lblADC0_4.Location = New System.Drawing.Point(140, 23)
        Me.lblADC0_4.Name = "lblADC0_4"
        Me.lblADC0_4.Size = New System.Drawing.Size(0, 13)
        Me.lblADC0_4.TabIndex = 49
        '
        'GroupBox85
        '
        Me.GroupBox85.Controls.Add(Me.txtRX3_4)
        Me.GroupBox85.Controls.Add(Me.txtTX3_4)
        Me.GroupBox85.Controls.Add(Me.Label725)
        Me.GroupBox85.Controls.Add(Me.txtRX2_4)
        Me.GroupBox85.Controls.Add(Me.txtTX2_4)
        Me.GroupBox85.Controls.Add(Me.Label724)
        Me.GroupBox85.Controls.Add(Me.txtRX1_4)
        Me.GroupBox85.Controls.Add(Me.txtTX1_4)
        Me.GroupBox85.Controls.Add(Me.Label723)
        Me.GroupBox85.Controls.Add(Me.txtRX0_4)
        Me.GroupBox85.Controls.Add(Me.txtTX0_4)
        Me.GroupBox85.Controls.Add(Me.Label722)
        Me.GroupBox85.Controls.Add(Me.Label721)
        Me.GroupBox85.Location = New System.Drawing.Point(637, 126)
        Me.GroupBox85.Name = "GroupBox85"
        Me.GroupBox85.Size = New System.Drawing.Size(116, 156)
        Me.GroupBox85.TabIndex = 45
        Me.GroupBox85.TabStop = False
        Me.GroupBox85.Text = "TX/RX Timing"
        '
        'txtRX3_4
        '
        Me.txtRX3_4.Location = New System.Drawing.Point(65, 99)
        Me.txtRX3_4.Name = "txtRX3_4"
        Me.txtRX3_4.Size = New System.Drawing.Size(35, 20)
        Me.txtRX3_4.TabIndex = 12
        '
        'txtTX3_4
        '
        Me.txtTX3_4.Location = New System.Drawing.Point(25, 99)
        Me.txtTX3_4.Name = "txtTX3_4"
        Me.txtTX3_4.Size = New System.Drawing.Size(35, 20)
        Me.txtTX3_4.TabIndex = 11
        '
        'Label725
        '
        Me.Label725.AutoSize = True
        Me.Label725.Location = New System.Drawing.Point(6, 102)
        Me.Label725.Name = "Label725"
        Me.Label725.Size = New System.Drawing.Size(13, 13)
        Me.Label725.TabIndex = 10
        Me.Label725.Text = "3"
        '
        'txtRX2_4
        '
        Me.txtRX2_4.Location = New System.Drawing.Point(65, 77)
        Me.txtRX2_4.Name = "txtRX2_4"
        Me.txtRX2_4.Size = New System.Drawing.Size(35, 20)
        Me.txtRX2_4.TabIndex = 9
        '
        'txtTX2_4
        '
        Me.txtTX2_4.Location = New System.Drawing.Point(25, 77)
        Me.txtTX2_4.Name = "txtTX2_4"
        Me.txtTX2_4.Size = New System.Drawing.Size(35, 20)
        Me.txtTX2_4.TabIndex = 8
        '
        'Label724
        '
        Me.Label724.AutoSize = True
        Me.Label724.Location = New System.Drawing.Point(6, 80)
        Me.Label724.Name = "Label724"
        Me.Label724.Size = New System.Drawing.Size(13, 13)
        Me.Label724.TabIndex = 7
        Me.Label724.Text = "2"
        '
        'txtRX1_4
        '
        Me.txtRX1_4.Location = New System.Drawing.Point(65, 54)
        Me.txtRX1_4.Name = "txtRX1_4"
        Me.txtRX1_4.Size = New System.Drawing.Size(35, 20)
        Me.txtRX1_4.TabIndex = 6
        '
        'txtTX1_4
        '
        Me.txtTX1_4.Location = New System.Drawing.Point(25, 54)
        Me.txtTX1_4.Name = "txtTX1_4"
        Me.txtTX1_4.Size = New System.Drawing.Size(35, 20)
        Me.txtTX1_4.TabIndex = 5
        '
        'Label723
        '
        Me.Label723.AutoSize = True
        Me.Label723.Location = New System.Drawing.Point(6, 57)
        Me.Label723.Name = "Label723"
        Me.Label723.Size = New System.Drawing.Size(13, 13)
        Me.Label723.TabIndex = 4
        Me.Label723.Text = "1"
        '
        'txtRX0_4
        '
        Me.txtRX0_4.Location = New System.Drawing.Point(65, 31)
        Me.txtRX0_4.Name = "txtRX0_4"
        Me.txtRX0_4.Size = New System.Drawing.Size(35, 20)
        Me.txtRX0_4.TabIndex = 3
        '
        'txtTX0_4
        '
        Me.txtTX0_4.Location = New System.Drawing.Point(25, 31)
        Me.txtTX0_4.Name = "txtTX0_4"
        Me.txtTX0_4.Size = New System.Drawing.Size(35, 20)
        Me.txtTX0_4.TabIndex = 2
        '
        'Label722
        '
        Me.Label722.AutoSize = True
        Me.Label722.Location = New System.Drawing.Point(6, 34)
        Me.Label722.Name = "Label722"
        Me.Label722.Size = New System.Drawing.Size(13, 13)
        Me.Label722.TabIndex = 1
        Me.Label722.Text = "0"
        '
        'Label721
        '
        Me.Label721.AutoSize = True
        Me.Label721.Location = New System.Drawing.Point(3, 18)
        Me.Label721.Name = "Label721"
        Me.Label721.Size = New System.Drawing.Size(82, 13)
        Me.Label721.TabIndex = 0
        Me.Label721.Text = "To    TX       RX"
        '
        'gbTxTimer_4
        '
        Me.gbTxTimer_4.Controls.Add(Me.chkTimer_4)
        Me.gbTxTimer_4.Location = New System.Drawing.Point(638, 77)
        Me.gbTxTimer_4.Name = "gbTxTimer_4"
        Me.gbTxTimer_4.Size = New System.Drawing.Size(116, 48)
        Me.gbTxTimer_4.TabIndex = 44
        Me.gbTxTimer_4.TabStop = False
        Me.gbTxTimer_4.Text = "TX Timer"
        '
        'chkTimer_4
        '
        Me.chkTimer_4.AutoSize = True
        Me.chkTimer_4.Location = New System.Drawing.Point(6, 22)
        Me.chkTimer_4.Name = "chkTimer_4"
        Me.chkTimer_4.Size = New System.Drawing.Size(86, 17)
        Me.chkTimer_4.TabIndex = 0
        Me.chkTimer_4.Text = "TX Timer On"
        Me.chkTimer_4.UseVisualStyleBackColor = True
        '
        'GroupBox89
        '
        Me.GroupBox89.Controls.Add(Me.cmdSet_4)
        Me.GroupBox89.Controls.Add(Me.txtMute_4)
        Me.GroupBox89.Controls.Add(Me.txtL2_4)
        Me.GroupBox89.Location = New System.Drawing.Point(638, 4)
        Me.GroupBox89.Name = "GroupBox89"
        Me.GroupBox89.Size = New System.Drawing.Size(116, 71)
        Me.GroupBox89.TabIndex = 43
        Me.GroupBox89.TabStop = False
        Me.GroupBox89.Text = "L2              Mute"
        '
        'cmdSet_4
        '
        Me.cmdSet_4.Location = New System.Drawing.Point(6, 43)
        Me.cmdSet_4.Name = "cmdSet_4"
        Me.cmdSet_4.Size = New System.Drawing.Size(102, 23)
        Me.cmdSet_4.TabIndex = 54
        Me.cmdSet_4.Text = "Set Values"
        Me.cmdSet_4.UseVisualStyleBackColor = True
        '
        'txtMute_4
        '
        Me.txtMute_4.Location = New System.Drawing.Point(63, 17)
        Me.txtMute_4.Name = "txtMute_4"
        Me.txtMute_4.Size = New System.Drawing.Size(45, 20)
        Me.txtMute_4.TabIndex = 1
        '
        'txtL2_4
        '
        Me.txtL2_4.Location = New System.Drawing.Point(6, 17)
        Me.txtL2_4.Name = "txtL2_4"
        Me.txtL2_4.Size = New System.Drawing.Size(45, 20)
        Me.txtL2_4.TabIndex = 0
        '
        'GroupBox87
        '
        Me.GroupBox87.Controls.Add(Me.lblLValue_4)
        Me.GroupBox87.Controls.Add(Me.lblRSSIvalue_4)
        Me.GroupBox87.Location = New System.Drawing.Point(146, 56)
        Me.GroupBox87.Name = "GroupBox87"
        Me.GroupBox87.Size = New System.Drawing.Size(176, 51)
        Me.GroupBox87.TabIndex = 41
        Me.GroupBox87.TabStop = False
        Me.GroupBox87.Text = "RSSI - Level - Signal"
        '
        'lblLValue_4
        '
        Me.lblLValue_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblLValue_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLValue_4.Location = New System.Drawing.Point(92, 18)
        Me.lblLValue_4.Name = "lblLValue_4"
        Me.lblLValue_4.Size = New System.Drawing.Size(51, 16)
        Me.lblLValue_4.TabIndex = 1
        '
        'lblRSSIvalue_4
        '
        Me.lblRSSIvalue_4.BackColor = System.Drawing.SystemColors.Window
        Me.lblRSSIvalue_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRSSIvalue_4.Location = New System.Drawing.Point(10, 18)
        Me.lblRSSIvalue_4.Name = "lblRSSIvalue_4"
        Me.lblRSSIvalue_4.Size = New System.Drawing.Size(51, 16)
        Me.lblRSSIvalue_4.TabIndex = 0
        '
        'gbButtons_4
        '
        Me.gbButtons_4.Controls.Add(Me.cmdExtPwr)
        Me.gbButtons_4.Controls.Add(Me.cmdAux_4)
        Me.gbButtons_4.Controls.Add(Me.cmdAlert_4)
        Me.gbButtons_4.Controls.Add(Me.Label719)
        Me.gbButtons_4.Controls.Add(Me.picClear_4)
        Me.gbButtons_4.Controls.Add(Me.Label720)
        Me.gbButtons_4.Controls.Add(Me.picDown_4)
        Me.gbButtons_4.Controls.Add(Me.lblup_4)
        Me.gbButtons_4.Controls.Add(Me.picUp_4)
        Me.gbButtons_4.Controls.Add(Me.Label717)
        Me.gbButtons_4.Controls.Add(Me.picIgn_4)
        Me.gbButtons_4.Controls.Add(Me.Label716)
        Me.gbButtons_4.Controls.Add(Me.picAlarm_4)
        Me.gbButtons_4.Controls.Add(Me.Label715)
        Me.gbButtons_4.Controls.Add(Me.picPTT2_4)
        Me.gbButtons_4.Controls.Add(Me.Label714)
        Me.gbButtons_4.Controls.Add(Me.picPTT1_4)
        Me.gbButtons_4.Location = New System.Drawing.Point(334, 322)
        Me.gbButtons_4.Name = "gbButtons_4"
        Me.gbButtons_4.Size = New System.Drawing.Size(155, 112)
        Me.gbButtons_4.TabIndex = 40
        Me.gbButtons_4.TabStop = False
        Me.gbButtons_4.Text = "Buttons"
        '
        'cmdExtPwr
        '
        Me.cmdExtPwr.Location = New System.Drawing.Point(79, 84)
        Me.cmdExtPwr.Name = "cmdExtPwr"
        Me.cmdExtPwr.Size = New System.Drawing.Size(70, 23)
        Me.cmdExtPwr.TabIndex = 55
        Me.cmdExtPwr.Text = "ExtPwr Off"
        Me.cmdExtPwr.UseVisualStyleBackColor = True
        '
        'cmdAux_4
        '
        Me.cmdAux_4.Location = New System.Drawing.Point(79, 60)
        Me.cmdAux_4.Name = "cmdAux_4"
        Me.cmdAux_4.Size = New System.Drawing.Size(70, 23)
        Me.cmdAux_4.TabIndex = 54
        Me.cmdAux_4.Text = "GPS En Off"
        Me.cmdAux_4.UseVisualStyleBackColor = True
        '
        'cmdAlert_4
        '
        Me.cmdAlert_4.Location = New System.Drawing.Point(6, 74)
        Me.cmdAlert_4.Name = "cmdAlert_4"
        Me.cmdAlert_4.Size = New System.Drawing.Size(70, 23)
        Me.cmdAlert_4.TabIndex = 53
        Me.cmdAlert_4.Text = "Alert Off"
        Me.cmdAlert_4.UseVisualStyleBackColor = True
        '
        'Label719
        '
        Me.Label719.AutoSize = True
        Me.Label719.Location = New System.Drawing.Point(92, 44)
        Me.Label719.Name = "Label719"
        Me.Label719.Size = New System.Drawing.Size(31, 13)
        Me.Label719.TabIndex = 52
        Me.Label719.Text = "Clear"
        '
        'picClear_4
        '
        Me.picClear_4.BackColor = System.Drawing.Color.Black
        Me.picClear_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picClear_4.Location = New System.Drawing.Point(80, 46)
        Me.picClear_4.Name = "picClear_4"
        Me.picClear_4.Size = New System.Drawing.Size(10, 10)
        Me.picClear_4.TabIndex = 51
        Me.picClear_4.TabStop = False
        '
        'Label720
        '
        Me.Label720.AutoSize = True
        Me.Label720.Location = New System.Drawing.Point(92, 30)
        Me.Label720.Name = "Label720"
        Me.Label720.Size = New System.Drawing.Size(35, 13)
        Me.Label720.TabIndex = 50
        Me.Label720.Text = "Down"
        '
        'picDown_4
        '
        Me.picDown_4.BackColor = System.Drawing.Color.Black
        Me.picDown_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDown_4.Location = New System.Drawing.Point(80, 32)
        Me.picDown_4.Name = "picDown_4"
        Me.picDown_4.Size = New System.Drawing.Size(10, 10)
        Me.picDown_4.TabIndex = 49
        Me.picDown_4.TabStop = False
        '
        'lblup_4
        '
        Me.lblup_4.AutoSize = True
        Me.lblup_4.Location = New System.Drawing.Point(92, 16)
        Me.lblup_4.Name = "lblup_4"
        Me.lblup_4.Size = New System.Drawing.Size(21, 13)
        Me.lblup_4.TabIndex = 48
        Me.lblup_4.Text = "Up"
        '
        'picUp_4
        '
        Me.picUp_4.BackColor = System.Drawing.Color.Black
        Me.picUp_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUp_4.Location = New System.Drawing.Point(80, 18)
        Me.picUp_4.Name = "picUp_4"
        Me.picUp_4.Size = New System.Drawing.Size(10, 10)
        Me.picUp_4.TabIndex = 47
        Me.picUp_4.TabStop = False
        '
        'Label717
        '
        Me.Label717.AutoSize = True
        Me.Label717.Location = New System.Drawing.Point(22, 58)
        Me.Label717.Name = "Label717"
        Me.Label717.Size = New System.Drawing.Size(22, 13)
        Me.Label717.TabIndex = 46
        Me.Label717.Text = "Ign"
        '
        'picIgn_4
        '
        Me.picIgn_4.BackColor = System.Drawing.Color.Black
        Me.picIgn_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIgn_4.Location = New System.Drawing.Point(10, 60)
        Me.picIgn_4.Name = "picIgn_4"
        Me.picIgn_4.Size = New System.Drawing.Size(10, 10)
        Me.picIgn_4.TabIndex = 45
        Me.picIgn_4.TabStop = False
        '
        'Label716
        '
        Me.Label716.AutoSize = True
        Me.Label716.Location = New System.Drawing.Point(22, 44)
        Me.Label716.Name = "Label716"
        Me.Label716.Size = New System.Drawing.Size(33, 13)
        Me.Label716.TabIndex = 44
        Me.Label716.Text = "Alarm"
        '
        'picAlarm_4
        '
        Me.picAlarm_4.BackColor = System.Drawing.Color.Black
        Me.picAlarm_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAlarm_4.Location = New System.Drawing.Point(10, 46)
        Me.picAlarm_4.Name = "picAlarm_4"
        Me.picAlarm_4.Size = New System.Drawing.Size(10, 10)
        Me.picAlarm_4.TabIndex = 43
        Me.picAlarm_4.TabStop = False
        '
        'Label715
        '
        Me.Label715.AutoSize = True
        Me.Label715.Location = New System.Drawing.Point(22, 30)
        Me.Label715.Name = "Label715"
        Me.Label715.Size = New System.Drawing.Size(34, 13)
        Me.Label715.TabIndex = 42
        Me.Label715.Text = "PTT2"
        '
        'picPTT2_4
        '
        Me.picPTT2_4.BackColor = System.Drawing.Color.Black
        Me.picPTT2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPTT2_4.Location = New System.Drawing.Point(10, 32)
        Me.picPTT2_4.Name = "picPTT2_4"
        Me.picPTT2_4.Size = New System.Drawing.Size(10, 10)
        Me.picPTT2_4.TabIndex = 41
        Me.picPTT2_4.TabStop = False
        '
        'Label714
        '
        Me.Label714.AutoSize = True
        Me.Label714.Location = New System.Drawing.Point(22, 16)
        Me.Label714.Name = "Label714"
        Me.Label714.Size = New System.Drawing.Size(34, 13)
        Me.Label714.TabIndex = 40
        Me.Label714.Text = "PTT1"
        '
        'picPTT1_4
        '
        Me.picPTT1_4.BackColor = System.Drawing.Color.Black
        Me.picPTT1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPTT1_4.Location = New System.Drawing.Point(10, 18)
        Me.picPTT1_4.Name = "picPTT1_4"
        Me.picPTT1_4.Size = New System.Drawing.Size(10, 10)
        Me.picPTT1_4.TabIndex = 39
        Me.picPTT1_4.TabStop = False
        '
        'cmdCTCSSDecode_4
        '
        Me.cmdCTCSSDecode_4.Location = New System.Drawing.Point(5, 375)
        Me.cmdCTCSSDecode_4.Name = "cmdCTCSSDecode_4"
        Me.cmdCTCSSDecode_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdCTCSSDecode_4.TabIndex = 38
        Me.cmdCTCSSDecode_4.Text = "Decode CTCSS"
        Me.cmdCTCSSDecode_4.UseVisualStyleBackColor = True
        '
        'GroupBox74
        '
        Me.GroupBox74.Controls.Add(Me.cboComSpeed_4)
        Me.GroupBox74.Controls.Add(Me.cboAlignBand_4)
        Me.GroupBox74.Location = New System.Drawing.Point(146, 239)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(176, 49)
        Me.GroupBox74.TabIndex = 35
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "Align Band         Comm Speed"
        '
        'cboComSpeed_4
        '
        Me.cboComSpeed_4.FormattingEnabled = True
        Me.cboComSpeed_4.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cboComSpeed_4.Location = New System.Drawing.Point(90, 17)
        Me.cboComSpeed_4.Name = "cboComSpeed_4"
        Me.cboComSpeed_4.Size = New System.Drawing.Size(60, 21)
        Me.cboComSpeed_4.TabIndex = 2
        '
        'cboAlignBand_4
        '
        Me.cboAlignBand_4.FormattingEnabled = True
        Me.cboAlignBand_4.Items.AddRange(New Object() {"Normal", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboAlignBand_4.Location = New System.Drawing.Point(11, 17)
        Me.cboAlignBand_4.Name = "cboAlignBand_4"
        Me.cboAlignBand_4.Size = New System.Drawing.Size(60, 21)
        Me.cboAlignBand_4.TabIndex = 1
        '
        'cmdDecodeDCS_4
        '
        Me.cmdDecodeDCS_4.Location = New System.Drawing.Point(5, 347)
        Me.cmdDecodeDCS_4.Name = "cmdDecodeDCS_4"
        Me.cmdDecodeDCS_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdDecodeDCS_4.TabIndex = 37
        Me.cmdDecodeDCS_4.Text = "Decode DCS"
        Me.cmdDecodeDCS_4.UseVisualStyleBackColor = True
        '
        'cmdDecodeOff_4
        '
        Me.cmdDecodeOff_4.Location = New System.Drawing.Point(5, 320)
        Me.cmdDecodeOff_4.Name = "cmdDecodeOff_4"
        Me.cmdDecodeOff_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdDecodeOff_4.TabIndex = 36
        Me.cmdDecodeOff_4.Text = "Decode Off"
        Me.cmdDecodeOff_4.UseVisualStyleBackColor = True
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.cboTones_4)
        Me.GroupBox55.Controls.Add(Me.cmdSendTones_4)
        Me.GroupBox55.Location = New System.Drawing.Point(146, 108)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(176, 51)
        Me.GroupBox55.TabIndex = 31
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Tones"
        '
        'cboTones_4
        '
        Me.cboTones_4.FormattingEnabled = True
        Me.cboTones_4.Items.AddRange(New Object() {"Stop", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Mobile Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ring", "Queued", "Diverted", "Bad Personality", "Imminent Termination", "No Service", "Service Mode", "Wake Up", "Alarm", "Open Channel", "Manual ACKB", "CSUIP Incoming", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboTones_4.Location = New System.Drawing.Point(90, 18)
        Me.cboTones_4.Name = "cboTones_4"
        Me.cboTones_4.Size = New System.Drawing.Size(79, 21)
        Me.cboTones_4.TabIndex = 1
        '
        'cmdSendTones_4
        '
        Me.cmdSendTones_4.Location = New System.Drawing.Point(9, 17)
        Me.cmdSendTones_4.Name = "cmdSendTones_4"
        Me.cmdSendTones_4.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendTones_4.TabIndex = 0
        Me.cmdSendTones_4.Text = "Send Tone"
        Me.cmdSendTones_4.UseVisualStyleBackColor = True
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.lblToneDec_4)
        Me.GroupBox82.Controls.Add(Me.picTone_4)
        Me.GroupBox82.Controls.Add(Me.lblToneDecode_4)
        Me.GroupBox82.Controls.Add(Me.cboDCS_4)
        Me.GroupBox82.Controls.Add(Me.cboCTCSS_4)
        Me.GroupBox82.Location = New System.Drawing.Point(146, 288)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(176, 75)
        Me.GroupBox82.TabIndex = 34
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "CTCSS               DCS"
        '
        'lblToneDec_4
        '
        Me.lblToneDec_4.AutoSize = True
        Me.lblToneDec_4.Location = New System.Drawing.Point(105, 48)
        Me.lblToneDec_4.Name = "lblToneDec_4"
        Me.lblToneDec_4.Size = New System.Drawing.Size(44, 13)
        Me.lblToneDec_4.TabIndex = 57
        Me.lblToneDec_4.Text = "Dec Off"
        '
        'picTone_4
        '
        Me.picTone_4.BackColor = System.Drawing.Color.Black
        Me.picTone_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTone_4.Location = New System.Drawing.Point(92, 50)
        Me.picTone_4.Name = "picTone_4"
        Me.picTone_4.Size = New System.Drawing.Size(10, 10)
        Me.picTone_4.TabIndex = 56
        Me.picTone_4.TabStop = False
        '
        'lblToneDecode_4
        '
        Me.lblToneDecode_4.AutoSize = True
        Me.lblToneDecode_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToneDecode_4.Location = New System.Drawing.Point(10, 47)
        Me.lblToneDecode_4.Name = "lblToneDecode_4"
        Me.lblToneDecode_4.Size = New System.Drawing.Size(71, 15)
        Me.lblToneDecode_4.TabIndex = 1
        Me.lblToneDecode_4.Text = "Mode - Open"
        '
        'cboDCS_4
        '
        Me.cboDCS_4.FormattingEnabled = True
        Me.cboDCS_4.Items.AddRange(New Object() {"023", "025", "026", "031", "032", "043", "047", "051", "054", "065"})
        Me.cboDCS_4.Location = New System.Drawing.Point(91, 17)
        Me.cboDCS_4.Name = "cboDCS_4"
        Me.cboDCS_4.Size = New System.Drawing.Size(60, 21)
        Me.cboDCS_4.TabIndex = 0
        '
        'cboCTCSS_4
        '
        Me.cboCTCSS_4.FormattingEnabled = True
        Me.cboCTCSS_4.Items.AddRange(New Object() {"0", "67", "69.3", "71.9", "74.4", "77", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100", "103.5", "107.2", "110.9", "114.8", "118.8", "123", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "162.2", "167.9", "173.8", "179.9", "186.2", "192.8", "203.5", "210.7", "218.1", "225.7", "233.6", "241.8", "250.3", "254.1"})
        Me.cboCTCSS_4.Location = New System.Drawing.Point(12, 17)
        Me.cboCTCSS_4.Name = "cboCTCSS_4"
        Me.cboCTCSS_4.Size = New System.Drawing.Size(60, 21)
        Me.cboCTCSS_4.TabIndex = 0
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.cmdDisplayTest)
        Me.GroupBox83.Controls.Add(Me.udTXPwr_4)
        Me.GroupBox83.Controls.Add(Me.cboTXPwr_4)
        Me.GroupBox83.Location = New System.Drawing.Point(146, 159)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(176, 80)
        Me.GroupBox83.TabIndex = 32
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "TX Power   "
        '
        'cmdDisplayTest
        '
        Me.cmdDisplayTest.Location = New System.Drawing.Point(91, 46)
        Me.cmdDisplayTest.Name = "cmdDisplayTest"
        Me.cmdDisplayTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdDisplayTest.TabIndex = 26
        Me.cmdDisplayTest.Text = "Display Test"
        Me.cmdDisplayTest.UseVisualStyleBackColor = True
        '
        'udTXPwr_4
        '
        Me.udTXPwr_4.Location = New System.Drawing.Point(12, 49)
        Me.udTXPwr_4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udTXPwr_4.Name = "udTXPwr_4"
        Me.udTXPwr_4.Size = New System.Drawing.Size(49, 20)
        Me.udTXPwr_4.TabIndex = 25
        Me.udTXPwr_4.Tag = "0"
        '
        'cboTXPwr_4
        '
        Me.cboTXPwr_4.FormattingEnabled = True
        Me.cboTXPwr_4.Items.AddRange(New Object() {"High", "Low"})
        Me.cboTXPwr_4.Location = New System.Drawing.Point(12, 17)
        Me.cboTXPwr_4.Name = "cboTXPwr_4"
        Me.cboTXPwr_4.Size = New System.Drawing.Size(60, 21)
        Me.cboTXPwr_4.TabIndex = 1
        '
        'GroupBox84
        '
        Me.GroupBox84.Controls.Add(Me.udChannel_4)
        Me.GroupBox84.Controls.Add(Me.cmdB_4)
        Me.GroupBox84.Location = New System.Drawing.Point(146, 4)
        Me.GroupBox84.Name = "GroupBox84"
        Me.GroupBox84.Size = New System.Drawing.Size(176, 51)
        Me.GroupBox84.TabIndex = 30
        Me.GroupBox84.TabStop = False
        Me.GroupBox84.Text = "Set Channel Number"
        '
        'udChannel_4
        '
        Me.udChannel_4.Location = New System.Drawing.Point(91, 19)
        Me.udChannel_4.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.udChannel_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udChannel_4.Name = "udChannel_4"
        Me.udChannel_4.Size = New System.Drawing.Size(72, 20)
        Me.udChannel_4.TabIndex = 1
        Me.udChannel_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdB_4
        '
        Me.cmdB_4.Location = New System.Drawing.Point(9, 17)
        Me.cmdB_4.Name = "cmdB_4"
        Me.cmdB_4.Size = New System.Drawing.Size(75, 23)
        Me.cmdB_4.TabIndex = 0
        Me.cmdB_4.Text = "Set"
        Me.cmdB_4.UseVisualStyleBackColor = True
        '
        'gbInternalSettings_4
        '
        Me.gbInternalSettings_4.Controls.Add(Me.Label713)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd24_4)
        Me.gbInternalSettings_4.Controls.Add(Me.Label701)
        Me.gbInternalSettings_4.Controls.Add(Me.Label702)
        Me.gbInternalSettings_4.Controls.Add(Me.Label703)
        Me.gbInternalSettings_4.Controls.Add(Me.Label704)
        Me.gbInternalSettings_4.Controls.Add(Me.Label705)
        Me.gbInternalSettings_4.Controls.Add(Me.Label706)
        Me.gbInternalSettings_4.Controls.Add(Me.Label707)
        Me.gbInternalSettings_4.Controls.Add(Me.Label708)
        Me.gbInternalSettings_4.Controls.Add(Me.Label709)
        Me.gbInternalSettings_4.Controls.Add(Me.Label710)
        Me.gbInternalSettings_4.Controls.Add(Me.Label711)
        Me.gbInternalSettings_4.Controls.Add(Me.Label712)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd23_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd22_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd21_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd20_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd19_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd18_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd17_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd16_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd15_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd14_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd13_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd12_4)
        Me.gbInternalSettings_4.Controls.Add(Me.Label689)
        Me.gbInternalSettings_4.Controls.Add(Me.Label690)
        Me.gbInternalSettings_4.Controls.Add(Me.Label691)
        Me.gbInternalSettings_4.Controls.Add(Me.Label692)
        Me.gbInternalSettings_4.Controls.Add(Me.Label693)
        Me.gbInternalSettings_4.Controls.Add(Me.Label694)
        Me.gbInternalSettings_4.Controls.Add(Me.Label695)
        Me.gbInternalSettings_4.Controls.Add(Me.Label696)
        Me.gbInternalSettings_4.Controls.Add(Me.Label697)
        Me.gbInternalSettings_4.Controls.Add(Me.Label698)
        Me.gbInternalSettings_4.Controls.Add(Me.Label699)
        Me.gbInternalSettings_4.Controls.Add(Me.Label700)
        Me.gbInternalSettings_4.Controls.Add(Me.cmdSave_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd11_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd10_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd9_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd8_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd7_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd6_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd5_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd4_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd3_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd2_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd1_4)
        Me.gbInternalSettings_4.Controls.Add(Me.udProd0_4)
        Me.gbInternalSettings_4.Location = New System.Drawing.Point(334, 4)
        Me.gbInternalSettings_4.Name = "gbInternalSettings_4"
        Me.gbInternalSettings_4.Size = New System.Drawing.Size(300, 318)
        Me.gbInternalSettings_4.TabIndex = 29
        Me.gbInternalSettings_4.TabStop = False
        Me.gbInternalSettings_4.Text = "Internal Settings"
        '
        'Label713
        '
        Me.Label713.AutoSize = True
        Me.Label713.Location = New System.Drawing.Point(204, 280)
        Me.Label713.Name = "Label713"
        Me.Label713.Size = New System.Drawing.Size(35, 13)
        Me.Label713.TabIndex = 50
        Me.Label713.Text = "VLCD"
        '
        'udProd24_4
        '
        Me.udProd24_4.Location = New System.Drawing.Point(152, 277)
        Me.udProd24_4.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.udProd24_4.Name = "udProd24_4"
        Me.udProd24_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd24_4.TabIndex = 49
        Me.udProd24_4.Tag = "24"
        '
        'Label701
        '
        Me.Label701.AutoSize = True
        Me.Label701.Location = New System.Drawing.Point(204, 260)
        Me.Label701.Name = "Label701"
        Me.Label701.Size = New System.Drawing.Size(86, 13)
        Me.Label701.TabIndex = 48
        Me.Label701.Text = "Input Gain PTT2"
        '
        'Label702
        '
        Me.Label702.AutoSize = True
        Me.Label702.Location = New System.Drawing.Point(204, 238)
        Me.Label702.Name = "Label702"
        Me.Label702.Size = New System.Drawing.Size(86, 13)
        Me.Label702.TabIndex = 47
        Me.Label702.Text = "Input Gain PTT1"
        '
        'Label703
        '
        Me.Label703.AutoSize = True
        Me.Label703.Location = New System.Drawing.Point(204, 216)
        Me.Label703.Name = "Label703"
        Me.Label703.Size = New System.Drawing.Size(37, 13)
        Me.Label703.TabIndex = 46
        Me.Label703.Text = "Limiter"
        '
        'Label704
        '
        Me.Label704.AutoSize = True
        Me.Label704.Location = New System.Drawing.Point(204, 195)
        Me.Label704.Name = "Label704"
        Me.Label704.Size = New System.Drawing.Size(68, 13)
        Me.Label704.TabIndex = 45
        Me.Label704.Text = "CTCSS Drop"
        '
        'Label705
        '
        Me.Label705.AutoSize = True
        Me.Label705.Location = New System.Drawing.Point(204, 172)
        Me.Label705.Name = "Label705"
        Me.Label705.Size = New System.Drawing.Size(63, 13)
        Me.Label705.TabIndex = 44
        Me.Label705.Text = "CTCSS BW"
        '
        'Label706
        '
        Me.Label706.AutoSize = True
        Me.Label706.Location = New System.Drawing.Point(204, 150)
        Me.Label706.Name = "Label706"
        Me.Label706.Size = New System.Drawing.Size(87, 13)
        Me.Label706.TabIndex = 43
        Me.Label706.Text = "CTCSS DEC Det"
        '
        'Label707
        '
        Me.Label707.AutoSize = True
        Me.Label707.Location = New System.Drawing.Point(204, 128)
        Me.Label707.Name = "Label707"
        Me.Label707.Size = New System.Drawing.Size(88, 13)
        Me.Label707.TabIndex = 42
        Me.Label707.Text = "CTCSS DCS Lev"
        '
        'Label708
        '
        Me.Label708.AutoSize = True
        Me.Label708.Location = New System.Drawing.Point(204, 107)
        Me.Label708.Name = "Label708"
        Me.Label708.Size = New System.Drawing.Size(79, 13)
        Me.Label708.TabIndex = 41
        Me.Label708.Text = "Selcall Det BW"
        '
        'Label709
        '
        Me.Label709.AutoSize = True
        Me.Label709.Location = New System.Drawing.Point(204, 86)
        Me.Label709.Name = "Label709"
        Me.Label709.Size = New System.Drawing.Size(82, 13)
        Me.Label709.TabIndex = 40
        Me.Label709.Text = "Audio Band Det"
        '
        'Label710
        '
        Me.Label710.AutoSize = True
        Me.Label710.Location = New System.Drawing.Point(204, 64)
        Me.Label710.Name = "Label710"
        Me.Label710.Size = New System.Drawing.Size(84, 13)
        Me.Label710.TabIndex = 39
        Me.Label710.Text = "Voice Tones TX"
        '
        'Label711
        '
        Me.Label711.AutoSize = True
        Me.Label711.Location = New System.Drawing.Point(204, 42)
        Me.Label711.Name = "Label711"
        Me.Label711.Size = New System.Drawing.Size(62, 13)
        Me.Label711.TabIndex = 38
        Me.Label711.Text = "Audio Atten"
        '
        'Label712
        '
        Me.Label712.AutoSize = True
        Me.Label712.Location = New System.Drawing.Point(204, 21)
        Me.Label712.Name = "Label712"
        Me.Label712.Size = New System.Drawing.Size(80, 13)
        Me.Label712.TabIndex = 37
        Me.Label712.Text = "Input Gain Disc"
        '
        'udProd23_4
        '
        Me.udProd23_4.Location = New System.Drawing.Point(152, 257)
        Me.udProd23_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udProd23_4.Name = "udProd23_4"
        Me.udProd23_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd23_4.TabIndex = 36
        Me.udProd23_4.Tag = "23"
        '
        'udProd22_4
        '
        Me.udProd22_4.Location = New System.Drawing.Point(152, 236)
        Me.udProd22_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udProd22_4.Name = "udProd22_4"
        Me.udProd22_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd22_4.TabIndex = 35
        Me.udProd22_4.Tag = "22"
        '
        'udProd21_4
        '
        Me.udProd21_4.Location = New System.Drawing.Point(152, 214)
        Me.udProd21_4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udProd21_4.Name = "udProd21_4"
        Me.udProd21_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd21_4.TabIndex = 34
        Me.udProd21_4.Tag = "21"
        '
        'udProd20_4
        '
        Me.udProd20_4.Location = New System.Drawing.Point(152, 192)
        Me.udProd20_4.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.udProd20_4.Name = "udProd20_4"
        Me.udProd20_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd20_4.TabIndex = 33
        Me.udProd20_4.Tag = "20"
        '
        'udProd19_4
        '
        Me.udProd19_4.Location = New System.Drawing.Point(152, 170)
        Me.udProd19_4.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udProd19_4.Name = "udProd19_4"
        Me.udProd19_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd19_4.TabIndex = 32
        Me.udProd19_4.Tag = "19"
        '
        'udProd18_4
        '
        Me.udProd18_4.Location = New System.Drawing.Point(152, 148)
        Me.udProd18_4.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udProd18_4.Name = "udProd18_4"
        Me.udProd18_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd18_4.TabIndex = 31
        Me.udProd18_4.Tag = "18"
        '
        'udProd17_4
        '
        Me.udProd17_4.Location = New System.Drawing.Point(152, 126)
        Me.udProd17_4.Maximum = New Decimal(New Integer() {204, 0, 0, 0})
        Me.udProd17_4.Name = "udProd17_4"
        Me.udProd17_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd17_4.TabIndex = 30
        Me.udProd17_4.Tag = "17"
        '
        'udProd16_4
        '
        Me.udProd16_4.Location = New System.Drawing.Point(152, 105)
        Me.udProd16_4.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udProd16_4.Name = "udProd16_4"
        Me.udProd16_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd16_4.TabIndex = 29
        Me.udProd16_4.Tag = "16"
        '
        'udProd15_4
        '
        Me.udProd15_4.Location = New System.Drawing.Point(152, 84)
        Me.udProd15_4.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udProd15_4.Name = "udProd15_4"
        Me.udProd15_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd15_4.TabIndex = 28
        Me.udProd15_4.Tag = "15"
        '
        'udProd14_4
        '
        Me.udProd14_4.Location = New System.Drawing.Point(152, 62)
        Me.udProd14_4.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.udProd14_4.Name = "udProd14_4"
        Me.udProd14_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd14_4.TabIndex = 27
        Me.udProd14_4.Tag = "14"
        '
        'udProd13_4
        '
        Me.udProd13_4.Location = New System.Drawing.Point(152, 40)
        Me.udProd13_4.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udProd13_4.Name = "udProd13_4"
        Me.udProd13_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd13_4.TabIndex = 26
        Me.udProd13_4.Tag = "13"
        '
        'udProd12_4
        '
        Me.udProd12_4.Location = New System.Drawing.Point(152, 18)
        Me.udProd12_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udProd12_4.Name = "udProd12_4"
        Me.udProd12_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd12_4.TabIndex = 25
        Me.udProd12_4.Tag = "12"
        '
        'Label689
        '
        Me.Label689.AutoSize = True
        Me.Label689.Location = New System.Drawing.Point(59, 260)
        Me.Label689.Name = "Label689"
        Me.Label689.Size = New System.Drawing.Size(65, 13)
        Me.Label689.TabIndex = 24
        Me.Label689.Text = "Mod 2 Atten"
        '
        'Label690
        '
        Me.Label690.AutoSize = True
        Me.Label690.Location = New System.Drawing.Point(59, 238)
        Me.Label690.Name = "Label690"
        Me.Label690.Size = New System.Drawing.Size(65, 13)
        Me.Label690.TabIndex = 23
        Me.Label690.Text = "Mod 1 Atten"
        '
        'Label691
        '
        Me.Label691.AutoSize = True
        Me.Label691.Location = New System.Drawing.Point(59, 216)
        Me.Label691.Name = "Label691"
        Me.Label691.Size = New System.Drawing.Size(60, 13)
        Me.Label691.TabIndex = 22
        Me.Label691.Text = "Mute Level"
        '
        'Label692
        '
        Me.Label692.AutoSize = True
        Me.Label692.Location = New System.Drawing.Point(59, 195)
        Me.Label692.Name = "Label692"
        Me.Label692.Size = New System.Drawing.Size(68, 13)
        Me.Label692.TabIndex = 21
        Me.Label692.Text = "Disp S4 Limit"
        '
        'Label693
        '
        Me.Label693.AutoSize = True
        Me.Label693.Location = New System.Drawing.Point(59, 172)
        Me.Label693.Name = "Label693"
        Me.Label693.Size = New System.Drawing.Size(68, 13)
        Me.Label693.TabIndex = 20
        Me.Label693.Text = "Disp S3 Limit"
        '
        'Label694
        '
        Me.Label694.AutoSize = True
        Me.Label694.Location = New System.Drawing.Point(59, 150)
        Me.Label694.Name = "Label694"
        Me.Label694.Size = New System.Drawing.Size(68, 13)
        Me.Label694.TabIndex = 19
        Me.Label694.Text = "Disp S2 Limit"
        '
        'Label695
        '
        Me.Label695.AutoSize = True
        Me.Label695.Location = New System.Drawing.Point(59, 128)
        Me.Label695.Name = "Label695"
        Me.Label695.Size = New System.Drawing.Size(68, 13)
        Me.Label695.TabIndex = 18
        Me.Label695.Text = "Disp S1 Limit"
        '
        'Label696
        '
        Me.Label696.AutoSize = True
        Me.Label696.Location = New System.Drawing.Point(59, 107)
        Me.Label696.Name = "Label696"
        Me.Label696.Size = New System.Drawing.Size(47, 13)
        Me.Label696.TabIndex = 17
        Me.Label696.Text = "RSSI L2"
        '
        'Label697
        '
        Me.Label697.AutoSize = True
        Me.Label697.Location = New System.Drawing.Point(59, 86)
        Me.Label697.Name = "Label697"
        Me.Label697.Size = New System.Drawing.Size(47, 13)
        Me.Label697.TabIndex = 16
        Me.Label697.Text = "RSSI L1"
        '
        'Label698
        '
        Me.Label698.AutoSize = True
        Me.Label698.Location = New System.Drawing.Point(59, 64)
        Me.Label698.Name = "Label698"
        Me.Label698.Size = New System.Drawing.Size(86, 13)
        Me.Label698.TabIndex = 15
        Me.Label698.Text = "Mute Decrement"
        '
        'Label699
        '
        Me.Label699.AutoSize = True
        Me.Label699.Location = New System.Drawing.Point(59, 42)
        Me.Label699.Name = "Label699"
        Me.Label699.Size = New System.Drawing.Size(84, 13)
        Me.Label699.TabIndex = 14
        Me.Label699.Text = "Error Decrement"
        '
        'Label700
        '
        Me.Label700.AutoSize = True
        Me.Label700.Location = New System.Drawing.Point(59, 21)
        Me.Label700.Name = "Label700"
        Me.Label700.Size = New System.Drawing.Size(62, 13)
        Me.Label700.TabIndex = 13
        Me.Label700.Text = "Signal Time"
        '
        'cmdSave_4
        '
        Me.cmdSave_4.Location = New System.Drawing.Point(6, 283)
        Me.cmdSave_4.Name = "cmdSave_4"
        Me.cmdSave_4.Size = New System.Drawing.Size(103, 23)
        Me.cmdSave_4.TabIndex = 12
        Me.cmdSave_4.Text = "Save"
        Me.cmdSave_4.UseVisualStyleBackColor = True
        '
        'udProd11_4
        '
        Me.udProd11_4.Location = New System.Drawing.Point(7, 257)
        Me.udProd11_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udProd11_4.Name = "udProd11_4"
        Me.udProd11_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd11_4.TabIndex = 11
        Me.udProd11_4.Tag = "11"
        '
        'udProd10_4
        '
        Me.udProd10_4.Location = New System.Drawing.Point(7, 236)
        Me.udProd10_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udProd10_4.Name = "udProd10_4"
        Me.udProd10_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd10_4.TabIndex = 10
        Me.udProd10_4.Tag = "10"
        '
        'udProd9_4
        '
        Me.udProd9_4.Location = New System.Drawing.Point(7, 214)
        Me.udProd9_4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udProd9_4.Name = "udProd9_4"
        Me.udProd9_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd9_4.TabIndex = 9
        Me.udProd9_4.Tag = "9"
        '
        'udProd8_4
        '
        Me.udProd8_4.Location = New System.Drawing.Point(7, 192)
        Me.udProd8_4.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.udProd8_4.Name = "udProd8_4"
        Me.udProd8_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd8_4.TabIndex = 8
        Me.udProd8_4.Tag = "8"
        '
        'udProd7_4
        '
        Me.udProd7_4.Location = New System.Drawing.Point(7, 170)
        Me.udProd7_4.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.udProd7_4.Name = "udProd7_4"
        Me.udProd7_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd7_4.TabIndex = 7
        Me.udProd7_4.Tag = "7"
        '
        'udProd6_4
        '
        Me.udProd6_4.Location = New System.Drawing.Point(7, 148)
        Me.udProd6_4.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.udProd6_4.Name = "udProd6_4"
        Me.udProd6_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd6_4.TabIndex = 6
        Me.udProd6_4.Tag = "6"
        '
        'udProd5_4
        '
        Me.udProd5_4.Location = New System.Drawing.Point(7, 126)
        Me.udProd5_4.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.udProd5_4.Name = "udProd5_4"
        Me.udProd5_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd5_4.TabIndex = 5
        Me.udProd5_4.Tag = "5"
        '
        'udProd4_4
        '
        Me.udProd4_4.Location = New System.Drawing.Point(7, 105)
        Me.udProd4_4.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udProd4_4.Name = "udProd4_4"
        Me.udProd4_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd4_4.TabIndex = 4
        Me.udProd4_4.Tag = "4"
        '
        'udProd3_4
        '
        Me.udProd3_4.Location = New System.Drawing.Point(7, 84)
        Me.udProd3_4.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udProd3_4.Name = "udProd3_4"
        Me.udProd3_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd3_4.TabIndex = 3
        Me.udProd3_4.Tag = "3"
        '
        'udProd2_4
        '
        Me.udProd2_4.Location = New System.Drawing.Point(7, 62)
        Me.udProd2_4.Name = "udProd2_4"
        Me.udProd2_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd2_4.TabIndex = 2
        Me.udProd2_4.Tag = "2"
        '
        'udProd1_4
        '
        Me.udProd1_4.Location = New System.Drawing.Point(7, 40)
        Me.udProd1_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udProd1_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udProd1_4.Name = "udProd1_4"
        Me.udProd1_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd1_4.TabIndex = 1
        Me.udProd1_4.Tag = "1"
        Me.udProd1_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udProd0_4
        '
        Me.udProd0_4.Location = New System.Drawing.Point(7, 18)
        Me.udProd0_4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udProd0_4.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udProd0_4.Name = "udProd0_4"
        Me.udProd0_4.Size = New System.Drawing.Size(49, 20)
        Me.udProd0_4.TabIndex = 0
        Me.udProd0_4.Tag = "0"
        Me.udProd0_4.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'cmdDCS_4
        '
        Me.cmdDCS_4.Location = New System.Drawing.Point(5, 268)
        Me.cmdDCS_4.Name = "cmdDCS_4"
        Me.cmdDCS_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdDCS_4.TabIndex = 27
        Me.cmdDCS_4.Text = "Send DCS"
        Me.cmdDCS_4.UseVisualStyleBackColor = True
        '
        'cmdCTCSS_4
        '
        Me.cmdCTCSS_4.Location = New System.Drawing.Point(5, 242)
        Me.cmdCTCSS_4.Name = "cmdCTCSS_4"
        Me.cmdCTCSS_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdCTCSS_4.TabIndex = 26
        Me.cmdCTCSS_4.Text = "Send CTCSS"
        Me.cmdCTCSS_4.UseVisualStyleBackColor = True
        '
        'cmdM_4
        '
        Me.cmdM_4.Location = New System.Drawing.Point(5, 216)
        Me.cmdM_4.Name = "cmdM_4"
        Me.cmdM_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdM_4.TabIndex = 25
        Me.cmdM_4.Text = "Mic and TX On"
        Me.cmdM_4.UseVisualStyleBackColor = True
        '
        'cmdFFSKLow_4
        '
        Me.cmdFFSKLow_4.Location = New System.Drawing.Point(5, 164)
        Me.cmdFFSKLow_4.Name = "cmdFFSKLow_4"
        Me.cmdFFSKLow_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdFFSKLow_4.TabIndex = 23
        Me.cmdFFSKLow_4.Text = "Send FFSK Low Tone"
        Me.cmdFFSKLow_4.UseVisualStyleBackColor = True
        '
        'cmdFFSKHigh_4
        '
        Me.cmdFFSKHigh_4.Location = New System.Drawing.Point(5, 138)
        Me.cmdFFSKHigh_4.Name = "cmdFFSKHigh_4"
        Me.cmdFFSKHigh_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdFFSKHigh_4.TabIndex = 22
        Me.cmdFFSKHigh_4.Text = "Send FFSK High Tone"
        Me.cmdFFSKHigh_4.UseVisualStyleBackColor = True
        '
        'cmdG_4
        '
        Me.cmdG_4.Location = New System.Drawing.Point(5, 112)
        Me.cmdG_4.Name = "cmdG_4"
        Me.cmdG_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdG_4.TabIndex = 21
        Me.cmdG_4.Text = "Send FFSK Bit Revs"
        Me.cmdG_4.UseVisualStyleBackColor = True
        '
        'cmdD_4
        '
        Me.cmdD_4.Location = New System.Drawing.Point(5, 85)
        Me.cmdD_4.Name = "cmdD_4"
        Me.cmdD_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdD_4.TabIndex = 20
        Me.cmdD_4.Text = "Transmitter Off"
        Me.cmdD_4.UseVisualStyleBackColor = True
        '
        'cmdC_4
        '
        Me.cmdC_4.Location = New System.Drawing.Point(5, 60)
        Me.cmdC_4.Name = "cmdC_4"
        Me.cmdC_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdC_4.TabIndex = 19
        Me.cmdC_4.Text = "Transmitter On"
        Me.cmdC_4.UseVisualStyleBackColor = True
        '
        'cmdX_4
        '
        Me.cmdX_4.Location = New System.Drawing.Point(5, 34)
        Me.cmdX_4.Name = "cmdX_4"
        Me.cmdX_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdX_4.TabIndex = 18
        Me.cmdX_4.Text = "Exit Service Mode"
        Me.cmdX_4.UseVisualStyleBackColor = True
        '
        'cmdA_4
        '
        Me.cmdA_4.Location = New System.Drawing.Point(5, 8)
        Me.cmdA_4.Name = "cmdA_4"
        Me.cmdA_4.Size = New System.Drawing.Size(135, 23)
        Me.cmdA_4.TabIndex = 17
        Me.cmdA_4.Text = "Enter Service Mode"
        Me.cmdA_4.UseVisualStyleBackColor = True
        '
        'tmrTimerCount_4
        '
        Me.tmrTimerCount_4.Interval = 1000
        '
        'tmrTXTimer
        '
        Me.tmrTXTimer.Interval = 1000
        '
        'tmrRSSI
        '
        Me.tmrRSSI.Interval = 1000
        '
        'frmAlignKM4000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcKM4000Align)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlignKM4000"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tcKM4000Align.ResumeLayout(False)
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage31.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udProd26_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd25_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFlash_4.ResumeLayout(False)
        Me.gbFlash_4.PerformLayout()
        Me.GroupBox85.ResumeLayout(False)
        Me.GroupBox85.PerformLayout()
        Me.gbTxTimer_4.ResumeLayout(False)
        Me.gbTxTimer_4.PerformLayout()
        Me.GroupBox89.ResumeLayout(False)
        Me.GroupBox89.PerformLayout()
        Me.GroupBox87.ResumeLayout(False)
        Me.gbButtons_4.ResumeLayout(False)
        Me.gbButtons_4.PerformLayout()
        CType(Me.picClear_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIgn_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPTT2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPTT1_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox82.PerformLayout()
        CType(Me.picTone_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox83.ResumeLayout(False)
        CType(Me.udTXPwr_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox84.ResumeLayout(False)
        CType(Me.udChannel_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbInternalSettings_4.ResumeLayout(False)
        Me.gbInternalSettings_4.PerformLayout()
        CType(Me.udProd24_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd23_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd22_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd21_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd20_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd19_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd18_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd17_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd16_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd15_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd14_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd13_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd12_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd11_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd10_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd9_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd8_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd7_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd6_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd5_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProd0_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
