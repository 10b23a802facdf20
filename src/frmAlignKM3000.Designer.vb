<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlignKM3000
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tcKM3000Align = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.udVol = New System.Windows.Forms.NumericUpDown
        Me.cmdVol = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblSignalLevel_3 = New System.Windows.Forms.Label
        Me.lblRSSIvalue_3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.udMod2 = New System.Windows.Forms.NumericUpDown
        Me.udMod1 = New System.Windows.Forms.NumericUpDown
        Me.cmd829Mod = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.udMod4 = New System.Windows.Forms.NumericUpDown
        Me.udMod3 = New System.Windows.Forms.NumericUpDown
        Me.cmd828Mod = New System.Windows.Forms.Button
        Me.gbButtons_3 = New System.Windows.Forms.GroupBox
        Me.cmdAlert_3 = New System.Windows.Forms.Button
        Me.Label719 = New System.Windows.Forms.Label
        Me.picClear_3 = New System.Windows.Forms.PictureBox
        Me.Label720 = New System.Windows.Forms.Label
        Me.picDown_3 = New System.Windows.Forms.PictureBox
        Me.lblUp_3 = New System.Windows.Forms.Label
        Me.picUp_3 = New System.Windows.Forms.PictureBox
        Me.Label717 = New System.Windows.Forms.Label
        Me.picIgn_3 = New System.Windows.Forms.PictureBox
        Me.Label716 = New System.Windows.Forms.Label
        Me.picAlarm_3 = New System.Windows.Forms.PictureBox
        Me.Label715 = New System.Windows.Forms.Label
        Me.picPTT2_3 = New System.Windows.Forms.PictureBox
        Me.Label714 = New System.Windows.Forms.Label
        Me.picPTT1_3 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdDeleteEprom = New System.Windows.Forms.Button
        Me.clb = New System.Windows.Forms.CheckedListBox
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.GroupBox83 = New System.Windows.Forms.GroupBox
        Me.cmdDisplayTest = New System.Windows.Forms.Button
        Me.cboTXPwr_3 = New System.Windows.Forms.ComboBox
        Me.cmdCTCSSDecode_3 = New System.Windows.Forms.Button
        Me.cmdDecodeOff_3 = New System.Windows.Forms.Button
        Me.GroupBox82 = New System.Windows.Forms.GroupBox
        Me.lblToneDec_3 = New System.Windows.Forms.Label
        Me.picTone_3 = New System.Windows.Forms.PictureBox
        Me.lblToneDecode_3 = New System.Windows.Forms.Label
        Me.cboCTCSS_3 = New System.Windows.Forms.ComboBox
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.cboTones_3 = New System.Windows.Forms.ComboBox
        Me.cmdSendTones_3 = New System.Windows.Forms.Button
        Me.GroupBox84 = New System.Windows.Forms.GroupBox
        Me.udChannel_3 = New System.Windows.Forms.NumericUpDown
        Me.cmdB_3 = New System.Windows.Forms.Button
        Me.cmdCTCSS_3 = New System.Windows.Forms.Button
        Me.cmdD_3 = New System.Windows.Forms.Button
        Me.cmdC_3 = New System.Windows.Forms.Button
        Me.cmdX_3 = New System.Windows.Forms.Button
        Me.cmdA_3 = New System.Windows.Forms.Button
        Me.GroupBox85 = New System.Windows.Forms.GroupBox
        Me.txtRX3_3 = New System.Windows.Forms.TextBox
        Me.txtTX3_3 = New System.Windows.Forms.TextBox
        Me.Label725 = New System.Windows.Forms.Label
        Me.txtRX2_3 = New System.Windows.Forms.TextBox
        Me.txtTX2_3 = New System.Windows.Forms.TextBox
        Me.Label724 = New System.Windows.Forms.Label
        Me.txtRX1_3 = New System.Windows.Forms.TextBox
        Me.txtTX1_3 = New System.Windows.Forms.TextBox
        Me.Label723 = New System.Windows.Forms.Label
        Me.txtRX0_3 = New System.Windows.Forms.TextBox
        Me.txtTX0_3 = New System.Windows.Forms.TextBox
        Me.Label722 = New System.Windows.Forms.Label
        Me.Label721 = New System.Windows.Forms.Label
        Me.tmrRssi = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDisplayTest = New System.Windows.Forms.Timer(Me.components)
        Me.cmd0_3 = New System.Windows.Forms.Button
        Me.cmd1_3 = New System.Windows.Forms.Button
        Me.cmdG_3 = New System.Windows.Forms.Button
        Me.tcKM3000Align.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.udVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udMod2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMod1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.udMod4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMod3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbButtons_3.SuspendLayout()
        CType(Me.picClear_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIgn_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarm_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPTT2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPTT1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox83.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        CType(Me.picTone_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox84.SuspendLayout()
        CType(Me.udChannel_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox85.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcKM3000Align
        '
        Me.tcKM3000Align.Controls.Add(Me.TabPage1)
        Me.tcKM3000Align.Location = New System.Drawing.Point(0, 0)
        Me.tcKM3000Align.Name = "tcKM3000Align"
        Me.tcKM3000Align.SelectedIndex = 0
        Me.tcKM3000Align.Size = New System.Drawing.Size(768, 500)
        Me.tcKM3000Align.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmd0_3)
        Me.TabPage1.Controls.Add(Me.cmd1_3)
        Me.TabPage1.Controls.Add(Me.cmdG_3)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.gbButtons_3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox83)
        Me.TabPage1.Controls.Add(Me.cmdCTCSSDecode_3)
        Me.TabPage1.Controls.Add(Me.cmdDecodeOff_3)
        Me.TabPage1.Controls.Add(Me.GroupBox82)
        Me.TabPage1.Controls.Add(Me.GroupBox55)
        Me.TabPage1.Controls.Add(Me.GroupBox84)
        Me.TabPage1.Controls.Add(Me.cmdCTCSS_3)
        Me.TabPage1.Controls.Add(Me.cmdD_3)
        Me.TabPage1.Controls.Add(Me.cmdC_3)
        Me.TabPage1.Controls.Add(Me.cmdX_3)
        Me.TabPage1.Controls.Add(Me.cmdA_3)
        Me.TabPage1.Controls.Add(Me.GroupBox85)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "KM3000 Align"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.udVol)
        Me.GroupBox5.Controls.Add(Me.cmdVol)
        Me.GroupBox5.Location = New System.Drawing.Point(448, 165)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 61)
        Me.GroupBox5.TabIndex = 69
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Volume"
        '
        'udVol
        '
        Me.udVol.Location = New System.Drawing.Point(114, 24)
        Me.udVol.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udVol.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udVol.Name = "udVol"
        Me.udVol.Size = New System.Drawing.Size(43, 20)
        Me.udVol.TabIndex = 5
        Me.udVol.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'cmdVol
        '
        Me.cmdVol.Location = New System.Drawing.Point(15, 23)
        Me.cmdVol.Name = "cmdVol"
        Me.cmdVol.Size = New System.Drawing.Size(75, 23)
        Me.cmdVol.TabIndex = 4
        Me.cmdVol.Text = "Set"
        Me.cmdVol.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblSignalLevel_3)
        Me.GroupBox4.Controls.Add(Me.lblRSSIvalue_3)
        Me.GroupBox4.Location = New System.Drawing.Point(326, 165)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(116, 81)
        Me.GroupBox4.TabIndex = 68
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Receiver"
        '
        'lblSignalLevel_3
        '
        Me.lblSignalLevel_3.AutoSize = True
        Me.lblSignalLevel_3.Location = New System.Drawing.Point(6, 26)
        Me.lblSignalLevel_3.Name = "lblSignalLevel_3"
        Me.lblSignalLevel_3.Size = New System.Drawing.Size(65, 13)
        Me.lblSignalLevel_3.TabIndex = 64
        Me.lblSignalLevel_3.Text = "Signal Level"
        '
        'lblRSSIvalue_3
        '
        Me.lblRSSIvalue_3.AutoSize = True
        Me.lblRSSIvalue_3.Location = New System.Drawing.Point(6, 48)
        Me.lblRSSIvalue_3.Name = "lblRSSIvalue_3"
        Me.lblRSSIvalue_3.Size = New System.Drawing.Size(61, 13)
        Me.lblRSSIvalue_3.TabIndex = 65
        Me.lblRSSIvalue_3.Text = "RSSI Level"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.udMod2)
        Me.GroupBox3.Controls.Add(Me.udMod1)
        Me.GroupBox3.Controls.Add(Me.cmd829Mod)
        Me.GroupBox3.Location = New System.Drawing.Point(448, 86)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox3.TabIndex = 67
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "FX829 Setting"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Num  Mod1         Mod2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "0"
        '
        'udMod2
        '
        Me.udMod2.Location = New System.Drawing.Point(167, 29)
        Me.udMod2.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udMod2.Name = "udMod2"
        Me.udMod2.Size = New System.Drawing.Size(43, 20)
        Me.udMod2.TabIndex = 2
        '
        'udMod1
        '
        Me.udMod1.Location = New System.Drawing.Point(114, 29)
        Me.udMod1.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udMod1.Name = "udMod1"
        Me.udMod1.Size = New System.Drawing.Size(43, 20)
        Me.udMod1.TabIndex = 1
        '
        'cmd829Mod
        '
        Me.cmd829Mod.Location = New System.Drawing.Point(6, 26)
        Me.cmd829Mod.Name = "cmd829Mod"
        Me.cmd829Mod.Size = New System.Drawing.Size(75, 23)
        Me.cmd829Mod.TabIndex = 0
        Me.cmd829Mod.Text = "Set"
        Me.cmd829Mod.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.udMod4)
        Me.GroupBox2.Controls.Add(Me.udMod3)
        Me.GroupBox2.Controls.Add(Me.cmd828Mod)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "FX828 Setting"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(111, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Mod1  "
        '
        'udMod4
        '
        Me.udMod4.Location = New System.Drawing.Point(167, 29)
        Me.udMod4.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udMod4.Name = "udMod4"
        Me.udMod4.Size = New System.Drawing.Size(43, 20)
        Me.udMod4.TabIndex = 2
        Me.udMod4.Visible = False
        '
        'udMod3
        '
        Me.udMod3.Location = New System.Drawing.Point(114, 29)
        Me.udMod3.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udMod3.Name = "udMod3"
        Me.udMod3.Size = New System.Drawing.Size(43, 20)
        Me.udMod3.TabIndex = 1
        '
        'cmd828Mod
        '
        Me.cmd828Mod.Location = New System.Drawing.Point(6, 26)
        Me.cmd828Mod.Name = "cmd828Mod"
        Me.cmd828Mod.Size = New System.Drawing.Size(75, 23)
        Me.cmd828Mod.TabIndex = 0
        Me.cmd828Mod.Text = "Set"
        Me.cmd828Mod.UseVisualStyleBackColor = True
        '
        'gbButtons_3
        '
        Me.gbButtons_3.Controls.Add(Me.cmdAlert_3)
        Me.gbButtons_3.Controls.Add(Me.Label719)
        Me.gbButtons_3.Controls.Add(Me.picClear_3)
        Me.gbButtons_3.Controls.Add(Me.Label720)
        Me.gbButtons_3.Controls.Add(Me.picDown_3)
        Me.gbButtons_3.Controls.Add(Me.lblUp_3)
        Me.gbButtons_3.Controls.Add(Me.picUp_3)
        Me.gbButtons_3.Controls.Add(Me.Label717)
        Me.gbButtons_3.Controls.Add(Me.picIgn_3)
        Me.gbButtons_3.Controls.Add(Me.Label716)
        Me.gbButtons_3.Controls.Add(Me.picAlarm_3)
        Me.gbButtons_3.Controls.Add(Me.Label715)
        Me.gbButtons_3.Controls.Add(Me.picPTT2_3)
        Me.gbButtons_3.Controls.Add(Me.Label714)
        Me.gbButtons_3.Controls.Add(Me.picPTT1_3)
        Me.gbButtons_3.Location = New System.Drawing.Point(144, 253)
        Me.gbButtons_3.Name = "gbButtons_3"
        Me.gbButtons_3.Size = New System.Drawing.Size(155, 112)
        Me.gbButtons_3.TabIndex = 63
        Me.gbButtons_3.TabStop = False
        Me.gbButtons_3.Text = "Buttons"
        '
        'cmdAlert_3
        '
        Me.cmdAlert_3.Location = New System.Drawing.Point(6, 74)
        Me.cmdAlert_3.Name = "cmdAlert_3"
        Me.cmdAlert_3.Size = New System.Drawing.Size(70, 23)
        Me.cmdAlert_3.TabIndex = 53
        Me.cmdAlert_3.Text = "Alert Off"
        Me.cmdAlert_3.UseVisualStyleBackColor = True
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
        'picClear_3
        '
        Me.picClear_3.BackColor = System.Drawing.Color.Black
        Me.picClear_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picClear_3.Location = New System.Drawing.Point(80, 46)
        Me.picClear_3.Name = "picClear_3"
        Me.picClear_3.Size = New System.Drawing.Size(10, 10)
        Me.picClear_3.TabIndex = 51
        Me.picClear_3.TabStop = False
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
        'picDown_3
        '
        Me.picDown_3.BackColor = System.Drawing.Color.Black
        Me.picDown_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDown_3.Location = New System.Drawing.Point(80, 32)
        Me.picDown_3.Name = "picDown_3"
        Me.picDown_3.Size = New System.Drawing.Size(10, 10)
        Me.picDown_3.TabIndex = 49
        Me.picDown_3.TabStop = False
        '
        'lblUp_3
        '
        Me.lblUp_3.AutoSize = True
        Me.lblUp_3.Location = New System.Drawing.Point(92, 16)
        Me.lblUp_3.Name = "lblUp_3"
        Me.lblUp_3.Size = New System.Drawing.Size(21, 13)
        Me.lblUp_3.TabIndex = 48
        Me.lblUp_3.Text = "Up"
        '
        'picUp_3
        '
        Me.picUp_3.BackColor = System.Drawing.Color.Black
        Me.picUp_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUp_3.Location = New System.Drawing.Point(80, 18)
        Me.picUp_3.Name = "picUp_3"
        Me.picUp_3.Size = New System.Drawing.Size(10, 10)
        Me.picUp_3.TabIndex = 47
        Me.picUp_3.TabStop = False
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
        'picIgn_3
        '
        Me.picIgn_3.BackColor = System.Drawing.Color.Black
        Me.picIgn_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIgn_3.Location = New System.Drawing.Point(10, 60)
        Me.picIgn_3.Name = "picIgn_3"
        Me.picIgn_3.Size = New System.Drawing.Size(10, 10)
        Me.picIgn_3.TabIndex = 45
        Me.picIgn_3.TabStop = False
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
        'picAlarm_3
        '
        Me.picAlarm_3.BackColor = System.Drawing.Color.Black
        Me.picAlarm_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAlarm_3.Location = New System.Drawing.Point(10, 46)
        Me.picAlarm_3.Name = "picAlarm_3"
        Me.picAlarm_3.Size = New System.Drawing.Size(10, 10)
        Me.picAlarm_3.TabIndex = 43
        Me.picAlarm_3.TabStop = False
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
        'picPTT2_3
        '
        Me.picPTT2_3.BackColor = System.Drawing.Color.Black
        Me.picPTT2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPTT2_3.Location = New System.Drawing.Point(10, 32)
        Me.picPTT2_3.Name = "picPTT2_3"
        Me.picPTT2_3.Size = New System.Drawing.Size(10, 10)
        Me.picPTT2_3.TabIndex = 41
        Me.picPTT2_3.TabStop = False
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
        'picPTT1_3
        '
        Me.picPTT1_3.BackColor = System.Drawing.Color.Black
        Me.picPTT1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPTT1_3.Location = New System.Drawing.Point(10, 18)
        Me.picPTT1_3.Name = "picPTT1_3"
        Me.picPTT1_3.Size = New System.Drawing.Size(10, 10)
        Me.picPTT1_3.TabIndex = 39
        Me.picPTT1_3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDeleteEprom)
        Me.GroupBox1.Controls.Add(Me.clb)
        Me.GroupBox1.Controls.Add(Me.cmdCopy)
        Me.GroupBox1.Location = New System.Drawing.Point(448, 232)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(114, 231)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "EEPROM"
        '
        'cmdDeleteEprom
        '
        Me.cmdDeleteEprom.Location = New System.Drawing.Point(6, 190)
        Me.cmdDeleteEprom.Name = "cmdDeleteEprom"
        Me.cmdDeleteEprom.Size = New System.Drawing.Size(100, 34)
        Me.cmdDeleteEprom.TabIndex = 1
        Me.cmdDeleteEprom.Text = "Delete EEPROM"
        Me.cmdDeleteEprom.UseVisualStyleBackColor = True
        '
        'clb
        '
        Me.clb.ColumnWidth = 40
        Me.clb.FormattingEnabled = True
        Me.clb.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.clb.Location = New System.Drawing.Point(13, 19)
        Me.clb.MultiColumn = True
        Me.clb.Name = "clb"
        Me.clb.Size = New System.Drawing.Size(95, 124)
        Me.clb.TabIndex = 68
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(8, 149)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(100, 34)
        Me.cmdCopy.TabIndex = 0
        Me.cmdCopy.Text = "Copy Flash to EEPROM"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.cmdDisplayTest)
        Me.GroupBox83.Controls.Add(Me.cboTXPwr_3)
        Me.GroupBox83.Location = New System.Drawing.Point(144, 189)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(176, 57)
        Me.GroupBox83.TabIndex = 61
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "TX Power     "
        '
        'cmdDisplayTest
        '
        Me.cmdDisplayTest.Location = New System.Drawing.Point(88, 17)
        Me.cmdDisplayTest.Name = "cmdDisplayTest"
        Me.cmdDisplayTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdDisplayTest.TabIndex = 26
        Me.cmdDisplayTest.Text = "Display Test"
        Me.cmdDisplayTest.UseVisualStyleBackColor = True
        '
        'cboTXPwr_3
        '
        Me.cboTXPwr_3.FormattingEnabled = True
        Me.cboTXPwr_3.Items.AddRange(New Object() {"High", "Low"})
        Me.cboTXPwr_3.Location = New System.Drawing.Point(12, 17)
        Me.cboTXPwr_3.Name = "cboTXPwr_3"
        Me.cboTXPwr_3.Size = New System.Drawing.Size(60, 21)
        Me.cboTXPwr_3.TabIndex = 1
        '
        'cmdCTCSSDecode_3
        '
        Me.cmdCTCSSDecode_3.Location = New System.Drawing.Point(4, 245)
        Me.cmdCTCSSDecode_3.Name = "cmdCTCSSDecode_3"
        Me.cmdCTCSSDecode_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdCTCSSDecode_3.TabIndex = 60
        Me.cmdCTCSSDecode_3.Text = "Decode CTCSS"
        Me.cmdCTCSSDecode_3.UseVisualStyleBackColor = True
        '
        'cmdDecodeOff_3
        '
        Me.cmdDecodeOff_3.Location = New System.Drawing.Point(5, 216)
        Me.cmdDecodeOff_3.Name = "cmdDecodeOff_3"
        Me.cmdDecodeOff_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdDecodeOff_3.TabIndex = 59
        Me.cmdDecodeOff_3.Text = "Decode Off"
        Me.cmdDecodeOff_3.UseVisualStyleBackColor = True
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.lblToneDec_3)
        Me.GroupBox82.Controls.Add(Me.picTone_3)
        Me.GroupBox82.Controls.Add(Me.lblToneDecode_3)
        Me.GroupBox82.Controls.Add(Me.cboCTCSS_3)
        Me.GroupBox82.Location = New System.Drawing.Point(144, 108)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(176, 75)
        Me.GroupBox82.TabIndex = 55
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "CTCSS               DCS"
        '
        'lblToneDec_3
        '
        Me.lblToneDec_3.AutoSize = True
        Me.lblToneDec_3.Location = New System.Drawing.Point(105, 48)
        Me.lblToneDec_3.Name = "lblToneDec_3"
        Me.lblToneDec_3.Size = New System.Drawing.Size(44, 13)
        Me.lblToneDec_3.TabIndex = 57
        Me.lblToneDec_3.Text = "Dec Off"
        '
        'picTone_3
        '
        Me.picTone_3.BackColor = System.Drawing.Color.Black
        Me.picTone_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTone_3.Location = New System.Drawing.Point(92, 50)
        Me.picTone_3.Name = "picTone_3"
        Me.picTone_3.Size = New System.Drawing.Size(10, 10)
        Me.picTone_3.TabIndex = 56
        Me.picTone_3.TabStop = False
        '
        'lblToneDecode_3
        '
        Me.lblToneDecode_3.AutoSize = True
        Me.lblToneDecode_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToneDecode_3.Location = New System.Drawing.Point(10, 47)
        Me.lblToneDecode_3.Name = "lblToneDecode_3"
        Me.lblToneDecode_3.Size = New System.Drawing.Size(71, 15)
        Me.lblToneDecode_3.TabIndex = 1
        Me.lblToneDecode_3.Text = "Mode - Open"
        '
        'cboCTCSS_3
        '
        Me.cboCTCSS_3.FormattingEnabled = True
        Me.cboCTCSS_3.Items.AddRange(New Object() {"0", "67", "69.3", "71.9", "74.4", "77", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100", "103.5", "107.2", "110.9", "114.8", "118.8", "123", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "162.2", "167.9", "173.8", "179.9", "186.2", "192.8", "203.5", "210.7", "218.1", "225.7", "233.6", "241.8", "250.3", "254.1"})
        Me.cboCTCSS_3.Location = New System.Drawing.Point(12, 17)
        Me.cboCTCSS_3.Name = "cboCTCSS_3"
        Me.cboCTCSS_3.Size = New System.Drawing.Size(60, 21)
        Me.cboCTCSS_3.TabIndex = 0
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.cboTones_3)
        Me.GroupBox55.Controls.Add(Me.cmdSendTones_3)
        Me.GroupBox55.Location = New System.Drawing.Point(144, 55)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(176, 51)
        Me.GroupBox55.TabIndex = 53
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Tones"
        '
        'cboTones_3
        '
        Me.cboTones_3.FormattingEnabled = True
        Me.cboTones_3.Items.AddRange(New Object() {"Stop", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Mobile Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ring", "Queued", "Diverted", "Bad Personality", "Imminent Termination", "No Service", "Service Mode", "Wake Up", "Alarm", "Open Channel", "Manual ACKB", "CSUIP Incoming", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboTones_3.Location = New System.Drawing.Point(90, 18)
        Me.cboTones_3.Name = "cboTones_3"
        Me.cboTones_3.Size = New System.Drawing.Size(79, 21)
        Me.cboTones_3.TabIndex = 1
        '
        'cmdSendTones_3
        '
        Me.cmdSendTones_3.Location = New System.Drawing.Point(9, 17)
        Me.cmdSendTones_3.Name = "cmdSendTones_3"
        Me.cmdSendTones_3.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendTones_3.TabIndex = 0
        Me.cmdSendTones_3.Text = "Send Tone"
        Me.cmdSendTones_3.UseVisualStyleBackColor = True
        '
        'GroupBox84
        '
        Me.GroupBox84.Controls.Add(Me.udChannel_3)
        Me.GroupBox84.Controls.Add(Me.cmdB_3)
        Me.GroupBox84.Location = New System.Drawing.Point(144, 2)
        Me.GroupBox84.Name = "GroupBox84"
        Me.GroupBox84.Size = New System.Drawing.Size(176, 51)
        Me.GroupBox84.TabIndex = 52
        Me.GroupBox84.TabStop = False
        Me.GroupBox84.Text = "Set Channel Number"
        '
        'udChannel_3
        '
        Me.udChannel_3.Location = New System.Drawing.Point(91, 19)
        Me.udChannel_3.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.udChannel_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udChannel_3.Name = "udChannel_3"
        Me.udChannel_3.Size = New System.Drawing.Size(72, 20)
        Me.udChannel_3.TabIndex = 1
        Me.udChannel_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdB_3
        '
        Me.cmdB_3.Location = New System.Drawing.Point(9, 17)
        Me.cmdB_3.Name = "cmdB_3"
        Me.cmdB_3.Size = New System.Drawing.Size(75, 23)
        Me.cmdB_3.TabIndex = 0
        Me.cmdB_3.Text = "Set"
        Me.cmdB_3.UseVisualStyleBackColor = True
        '
        'cmdCTCSS_3
        '
        Me.cmdCTCSS_3.Location = New System.Drawing.Point(4, 187)
        Me.cmdCTCSS_3.Name = "cmdCTCSS_3"
        Me.cmdCTCSS_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdCTCSS_3.TabIndex = 51
        Me.cmdCTCSS_3.Text = "Send CTCSS"
        Me.cmdCTCSS_3.UseVisualStyleBackColor = True
        '
        'cmdD_3
        '
        Me.cmdD_3.Location = New System.Drawing.Point(3, 83)
        Me.cmdD_3.Name = "cmdD_3"
        Me.cmdD_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdD_3.TabIndex = 50
        Me.cmdD_3.Text = "Transmitter Off"
        Me.cmdD_3.UseVisualStyleBackColor = True
        '
        'cmdC_3
        '
        Me.cmdC_3.Location = New System.Drawing.Point(3, 58)
        Me.cmdC_3.Name = "cmdC_3"
        Me.cmdC_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdC_3.TabIndex = 49
        Me.cmdC_3.Text = "Transmitter On"
        Me.cmdC_3.UseVisualStyleBackColor = True
        '
        'cmdX_3
        '
        Me.cmdX_3.Location = New System.Drawing.Point(3, 32)
        Me.cmdX_3.Name = "cmdX_3"
        Me.cmdX_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdX_3.TabIndex = 48
        Me.cmdX_3.Text = "Exit Service Mode"
        Me.cmdX_3.UseVisualStyleBackColor = True
        '
        'cmdA_3
        '
        Me.cmdA_3.Location = New System.Drawing.Point(4, 6)
        Me.cmdA_3.Name = "cmdA_3"
        Me.cmdA_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdA_3.TabIndex = 47
        Me.cmdA_3.Text = "Enter Service Mode"
        Me.cmdA_3.UseVisualStyleBackColor = True
        '
        'GroupBox85
        '
        Me.GroupBox85.Controls.Add(Me.txtRX3_3)
        Me.GroupBox85.Controls.Add(Me.txtTX3_3)
        Me.GroupBox85.Controls.Add(Me.Label725)
        Me.GroupBox85.Controls.Add(Me.txtRX2_3)
        Me.GroupBox85.Controls.Add(Me.txtTX2_3)
        Me.GroupBox85.Controls.Add(Me.Label724)
        Me.GroupBox85.Controls.Add(Me.txtRX1_3)
        Me.GroupBox85.Controls.Add(Me.txtTX1_3)
        Me.GroupBox85.Controls.Add(Me.Label723)
        Me.GroupBox85.Controls.Add(Me.txtRX0_3)
        Me.GroupBox85.Controls.Add(Me.txtTX0_3)
        Me.GroupBox85.Controls.Add(Me.Label722)
        Me.GroupBox85.Controls.Add(Me.Label721)
        Me.GroupBox85.Location = New System.Drawing.Point(326, 6)
        Me.GroupBox85.Name = "GroupBox85"
        Me.GroupBox85.Size = New System.Drawing.Size(116, 156)
        Me.GroupBox85.TabIndex = 54
        Me.GroupBox85.TabStop = False
        Me.GroupBox85.Text = "TX/RX Timing"
        '
        'txtRX3_3
        '
        Me.txtRX3_3.Location = New System.Drawing.Point(65, 99)
        Me.txtRX3_3.Name = "txtRX3_3"
        Me.txtRX3_3.Size = New System.Drawing.Size(35, 20)
        Me.txtRX3_3.TabIndex = 12
        '
        'txtTX3_3
        '
        Me.txtTX3_3.Location = New System.Drawing.Point(25, 99)
        Me.txtTX3_3.Name = "txtTX3_3"
        Me.txtTX3_3.Size = New System.Drawing.Size(35, 20)
        Me.txtTX3_3.TabIndex = 11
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
        'txtRX2_3
        '
        Me.txtRX2_3.Location = New System.Drawing.Point(65, 77)
        Me.txtRX2_3.Name = "txtRX2_3"
        Me.txtRX2_3.Size = New System.Drawing.Size(35, 20)
        Me.txtRX2_3.TabIndex = 9
        '
        'txtTX2_3
        '
        Me.txtTX2_3.Location = New System.Drawing.Point(25, 77)
        Me.txtTX2_3.Name = "txtTX2_3"
        Me.txtTX2_3.Size = New System.Drawing.Size(35, 20)
        Me.txtTX2_3.TabIndex = 8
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
        'txtRX1_3
        '
        Me.txtRX1_3.Location = New System.Drawing.Point(65, 54)
        Me.txtRX1_3.Name = "txtRX1_3"
        Me.txtRX1_3.Size = New System.Drawing.Size(35, 20)
        Me.txtRX1_3.TabIndex = 6
        '
        'txtTX1_3
        '
        Me.txtTX1_3.Location = New System.Drawing.Point(25, 54)
        Me.txtTX1_3.Name = "txtTX1_3"
        Me.txtTX1_3.Size = New System.Drawing.Size(35, 20)
        Me.txtTX1_3.TabIndex = 5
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
        'txtRX0_3
        '
        Me.txtRX0_3.Location = New System.Drawing.Point(65, 31)
        Me.txtRX0_3.Name = "txtRX0_3"
        Me.txtRX0_3.Size = New System.Drawing.Size(35, 20)
        Me.txtRX0_3.TabIndex = 3
        '
        'txtTX0_3
        '
        Me.txtTX0_3.Location = New System.Drawing.Point(25, 31)
        Me.txtTX0_3.Name = "txtTX0_3"
        Me.txtTX0_3.Size = New System.Drawing.Size(35, 20)
        Me.txtTX0_3.TabIndex = 2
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
        'tmrRssi
        '
        Me.tmrRssi.Interval = 1000
        '
        'cmd0_3
        '
        Me.cmd0_3.Location = New System.Drawing.Point(3, 161)
        Me.cmd0_3.Name = "cmd0_3"
        Me.cmd0_3.Size = New System.Drawing.Size(135, 23)
        Me.cmd0_3.TabIndex = 72
        Me.cmd0_3.Text = "Send FFSK Low Tone"
        Me.cmd0_3.UseVisualStyleBackColor = True
        '
        'cmd1_3
        '
        Me.cmd1_3.Location = New System.Drawing.Point(3, 135)
        Me.cmd1_3.Name = "cmd1_3"
        Me.cmd1_3.Size = New System.Drawing.Size(135, 23)
        Me.cmd1_3.TabIndex = 71
        Me.cmd1_3.Text = "Send FFSK High Tone"
        Me.cmd1_3.UseVisualStyleBackColor = True
        '
        'cmdG_3
        '
        Me.cmdG_3.Location = New System.Drawing.Point(3, 109)
        Me.cmdG_3.Name = "cmdG_3"
        Me.cmdG_3.Size = New System.Drawing.Size(135, 23)
        Me.cmdG_3.TabIndex = 70
        Me.cmdG_3.Text = "Send FFSK Bit Revs"
        Me.cmdG_3.UseVisualStyleBackColor = True
        '
        'frmAlignKM3000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcKM3000Align)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlignKM3000"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tcKM3000Align.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.udVol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udMod2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMod1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.udMod4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMod3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbButtons_3.ResumeLayout(False)
        Me.gbButtons_3.PerformLayout()
        CType(Me.picClear_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIgn_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarm_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPTT2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPTT1_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox83.ResumeLayout(False)
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox82.PerformLayout()
        CType(Me.picTone_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox84.ResumeLayout(False)
        CType(Me.udChannel_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox85.ResumeLayout(False)
        Me.GroupBox85.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcKM3000Align As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTones_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSendTones_3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox84 As System.Windows.Forms.GroupBox
    Friend WithEvents udChannel_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdB_3 As System.Windows.Forms.Button
    Friend WithEvents cmdCTCSS_3 As System.Windows.Forms.Button
    Friend WithEvents cmdD_3 As System.Windows.Forms.Button
    Friend WithEvents cmdC_3 As System.Windows.Forms.Button
    Friend WithEvents cmdX_3 As System.Windows.Forms.Button
    Friend WithEvents cmdA_3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox85 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRX3_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX3_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label725 As System.Windows.Forms.Label
    Friend WithEvents txtRX2_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX2_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label724 As System.Windows.Forms.Label
    Friend WithEvents txtRX1_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label723 As System.Windows.Forms.Label
    Friend WithEvents txtRX0_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX0_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label722 As System.Windows.Forms.Label
    Friend WithEvents Label721 As System.Windows.Forms.Label
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents lblToneDec_3 As System.Windows.Forms.Label
    Friend WithEvents picTone_3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblToneDecode_3 As System.Windows.Forms.Label
    Friend WithEvents cboCTCSS_3 As System.Windows.Forms.ComboBox
    Friend WithEvents tmrRssi As System.Windows.Forms.Timer
    Friend WithEvents cmdDecodeOff_3 As System.Windows.Forms.Button
    Friend WithEvents cmdCTCSSDecode_3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDisplayTest As System.Windows.Forms.Button
    Friend WithEvents cboTXPwr_3 As System.Windows.Forms.ComboBox
    Friend WithEvents tmrDisplayTest As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeleteEprom As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents gbButtons_3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAlert_3 As System.Windows.Forms.Button
    Friend WithEvents Label719 As System.Windows.Forms.Label
    Friend WithEvents picClear_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label720 As System.Windows.Forms.Label
    Friend WithEvents picDown_3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp_3 As System.Windows.Forms.Label
    Friend WithEvents picUp_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label717 As System.Windows.Forms.Label
    Friend WithEvents picIgn_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label716 As System.Windows.Forms.Label
    Friend WithEvents picAlarm_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label715 As System.Windows.Forms.Label
    Friend WithEvents picPTT2_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label714 As System.Windows.Forms.Label
    Friend WithEvents picPTT1_3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSignalLevel_3 As System.Windows.Forms.Label
    Friend WithEvents lblRSSIvalue_3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udMod1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd829Mod As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents udMod4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udMod3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd828Mod As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udMod2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents clb As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents udVol As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdVol As System.Windows.Forms.Button
    Friend WithEvents cmd0_3 As System.Windows.Forms.Button
    Friend WithEvents cmd1_3 As System.Windows.Forms.Button
    Friend WithEvents cmdG_3 As System.Windows.Forms.Button

End Class
