Partial Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tc510BAlign = New System.Windows.Forms.TabControl()
        Me.TabPage40 = New System.Windows.Forms.TabPage()
        Me.udLowDev = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udHiDev = New System.Windows.Forms.NumericUpDown()
        Me.cmdStopTones = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkLowLevelTones = New System.Windows.Forms.CheckBox()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.cmdEOT = New System.Windows.Forms.Button()
        Me.cmdBeacon1 = New System.Windows.Forms.Button()
        Me.cmdBeacon0 = New System.Windows.Forms.Button()
        Me.txtVersion_b = New System.Windows.Forms.TextBox()
        Me.Label1_b = New System.Windows.Forms.Label()
        Me.optTXPwrX1_b = New System.Windows.Forms.RadioButton()
        Me.optTXPwrX0_b = New System.Windows.Forms.RadioButton()
        Me.chkExtModDC_b = New System.Windows.Forms.CheckBox()
        Me.cmdRXToLineEnable_b = New System.Windows.Forms.Button()
        Me.cmdExtModEnable_b = New System.Windows.Forms.Button()
        Me.cmdMicEnable_b = New System.Windows.Forms.Button()
        Me.Label942 = New System.Windows.Forms.Label()
        Me.udSet6_b = New System.Windows.Forms.NumericUpDown()
        Me.cboDCS_b = New System.Windows.Forms.ComboBox()
        Me.cmdDCS_b = New System.Windows.Forms.Button()
        Me.gbIO_b = New System.Windows.Forms.GroupBox()
        Me.Label951 = New System.Windows.Forms.Label()
        Me.Label952 = New System.Windows.Forms.Label()
        Me.Label953 = New System.Windows.Forms.Label()
        Me.picIO0_b = New System.Windows.Forms.PictureBox()
        Me.picIO1_b = New System.Windows.Forms.PictureBox()
        Me.picIO2_b = New System.Windows.Forms.PictureBox()
        Me.Label890 = New System.Windows.Forms.Label()
        Me.Label891 = New System.Windows.Forms.Label()
        Me.Label892 = New System.Windows.Forms.Label()
        Me.Label893 = New System.Windows.Forms.Label()
        Me.Label894 = New System.Windows.Forms.Label()
        Me.Label895 = New System.Windows.Forms.Label()
        Me.Label896 = New System.Windows.Forms.Label()
        Me.Label897 = New System.Windows.Forms.Label()
        Me.Label898 = New System.Windows.Forms.Label()
        Me.Label899 = New System.Windows.Forms.Label()
        Me.Label900 = New System.Windows.Forms.Label()
        Me.Label901 = New System.Windows.Forms.Label()
        Me.Label902 = New System.Windows.Forms.Label()
        Me.picIO3_b = New System.Windows.Forms.PictureBox()
        Me.picIO4_b = New System.Windows.Forms.PictureBox()
        Me.picIO5_b = New System.Windows.Forms.PictureBox()
        Me.picIO6_b = New System.Windows.Forms.PictureBox()
        Me.picIO7_b = New System.Windows.Forms.PictureBox()
        Me.picIO8_b = New System.Windows.Forms.PictureBox()
        Me.picIO9_b = New System.Windows.Forms.PictureBox()
        Me.picIO10_b = New System.Windows.Forms.PictureBox()
        Me.picIO11_b = New System.Windows.Forms.PictureBox()
        Me.picIO12_b = New System.Windows.Forms.PictureBox()
        Me.picIO13_b = New System.Windows.Forms.PictureBox()
        Me.picIO14_b = New System.Windows.Forms.PictureBox()
        Me.picIO15_b = New System.Windows.Forms.PictureBox()
        Me.gbAnalog_b = New System.Windows.Forms.GroupBox()
        Me.cmdReloadDefaults = New System.Windows.Forms.Button()
        Me.udLev41_b = New System.Windows.Forms.NumericUpDown()
        Me.cmdUpdateAll_b = New System.Windows.Forms.Button()
        Me.cmdWrite_b = New System.Windows.Forms.Button()
        Me.cmdRead_b = New System.Windows.Forms.Button()
        Me.Label903 = New System.Windows.Forms.Label()
        Me.Label904 = New System.Windows.Forms.Label()
        Me.Label905 = New System.Windows.Forms.Label()
        Me.Label906 = New System.Windows.Forms.Label()
        Me.Label907 = New System.Windows.Forms.Label()
        Me.Label908 = New System.Windows.Forms.Label()
        Me.cboSet1_b = New System.Windows.Forms.ComboBox()
        Me.chkLev13_b = New System.Windows.Forms.CheckBox()
        Me.chkLev9_b = New System.Windows.Forms.CheckBox()
        Me.chkLev5_b = New System.Windows.Forms.CheckBox()
        Me.chkLev1_b = New System.Windows.Forms.CheckBox()
        Me.cboSet0_b = New System.Windows.Forms.ComboBox()
        Me.chkLev12_b = New System.Windows.Forms.CheckBox()
        Me.chkLev8_b = New System.Windows.Forms.CheckBox()
        Me.chkLev4_b = New System.Windows.Forms.CheckBox()
        Me.chkLev0_b = New System.Windows.Forms.CheckBox()
        Me.udLev61_b = New System.Windows.Forms.NumericUpDown()
        Me.Label909 = New System.Windows.Forms.Label()
        Me.udLev57_b = New System.Windows.Forms.NumericUpDown()
        Me.Label910 = New System.Windows.Forms.Label()
        Me.udLev53_b = New System.Windows.Forms.NumericUpDown()
        Me.Label911 = New System.Windows.Forms.Label()
        Me.udLev52_b = New System.Windows.Forms.NumericUpDown()
        Me.Label912 = New System.Windows.Forms.Label()
        Me.udLev65_b = New System.Windows.Forms.NumericUpDown()
        Me.Label913 = New System.Windows.Forms.Label()
        Me.udLev64_b = New System.Windows.Forms.NumericUpDown()
        Me.Label914 = New System.Windows.Forms.Label()
        Me.udLev49_b = New System.Windows.Forms.NumericUpDown()
        Me.Label915 = New System.Windows.Forms.Label()
        Me.udLev45_b = New System.Windows.Forms.NumericUpDown()
        Me.Label916 = New System.Windows.Forms.Label()
        Me.udLev40_b = New System.Windows.Forms.NumericUpDown()
        Me.Label917 = New System.Windows.Forms.Label()
        Me.udLev37_b = New System.Windows.Forms.NumericUpDown()
        Me.Label918 = New System.Windows.Forms.Label()
        Me.udLev29_b = New System.Windows.Forms.NumericUpDown()
        Me.udLev28_b = New System.Windows.Forms.NumericUpDown()
        Me.Label919 = New System.Windows.Forms.Label()
        Me.cmdBandwidth_b = New System.Windows.Forms.Button()
        Me.udLev24_b = New System.Windows.Forms.NumericUpDown()
        Me.Label920 = New System.Windows.Forms.Label()
        Me.udLev20_b = New System.Windows.Forms.NumericUpDown()
        Me.Label921 = New System.Windows.Forms.Label()
        Me.udLev17_b = New System.Windows.Forms.NumericUpDown()
        Me.Label922 = New System.Windows.Forms.Label()
        Me.udLev16_b = New System.Windows.Forms.NumericUpDown()
        Me.Label923 = New System.Windows.Forms.Label()
        Me.udLev5_b = New System.Windows.Forms.NumericUpDown()
        Me.udLev4_b = New System.Windows.Forms.NumericUpDown()
        Me.Label924 = New System.Windows.Forms.Label()
        Me.udLev1_b = New System.Windows.Forms.NumericUpDown()
        Me.udLev0_b = New System.Windows.Forms.NumericUpDown()
        Me.Label925 = New System.Windows.Forms.Label()
        Me.GroupBox102 = New System.Windows.Forms.GroupBox()
        Me.Label926 = New System.Windows.Forms.Label()
        Me.Label927 = New System.Windows.Forms.Label()
        Me.Label928 = New System.Windows.Forms.Label()
        Me.Label929 = New System.Windows.Forms.Label()
        Me.txtRX3_b = New System.Windows.Forms.TextBox()
        Me.txtRX2_b = New System.Windows.Forms.TextBox()
        Me.txtRX1_b = New System.Windows.Forms.TextBox()
        Me.txtRX0_b = New System.Windows.Forms.TextBox()
        Me.txtTX3_b = New System.Windows.Forms.TextBox()
        Me.txtTX2_b = New System.Windows.Forms.TextBox()
        Me.txtTX1_b = New System.Windows.Forms.TextBox()
        Me.txtTX0_b = New System.Windows.Forms.TextBox()
        Me.cmdSetTimings_b = New System.Windows.Forms.Button()
        Me.Label930 = New System.Windows.Forms.Label()
        Me.chkUseRSSIMute_b = New System.Windows.Forms.CheckBox()
        Me.chkSetLow_b = New System.Windows.Forms.CheckBox()
        Me.cmdReversePowerAlarm_b = New System.Windows.Forms.Button()
        Me.cmdSetPowerAlarm_b = New System.Windows.Forms.Button()
        Me.picTXLow_b = New System.Windows.Forms.PictureBox()
        Me.Label931 = New System.Windows.Forms.Label()
        Me.Label932 = New System.Windows.Forms.Label()
        Me.Label933 = New System.Windows.Forms.Label()
        Me.picTXReverse_b = New System.Windows.Forms.PictureBox()
        Me.picTX_b = New System.Windows.Forms.PictureBox()
        Me.Label934 = New System.Windows.Forms.Label()
        Me.Label935 = New System.Windows.Forms.Label()
        Me.Label936 = New System.Windows.Forms.Label()
        Me.Label937 = New System.Windows.Forms.Label()
        Me.txtLowPower_b = New System.Windows.Forms.TextBox()
        Me.txtPower_b = New System.Windows.Forms.TextBox()
        Me.txtFault_b = New System.Windows.Forms.TextBox()
        Me.txtAlarm_b = New System.Windows.Forms.TextBox()
        Me.txtRSSI_b = New System.Windows.Forms.TextBox()
        Me.Label938 = New System.Windows.Forms.Label()
        Me.Label939 = New System.Windows.Forms.Label()
        Me.Label940 = New System.Windows.Forms.Label()
        Me.udMuteRSSIHigh_b = New System.Windows.Forms.NumericUpDown()
        Me.udMuteRSSILow_b = New System.Windows.Forms.NumericUpDown()
        Me.lblToneDecode_b = New System.Windows.Forms.Label()
        Me.cboCTCSS_b = New System.Windows.Forms.ComboBox()
        Me.Label943 = New System.Windows.Forms.Label()
        Me.Label946 = New System.Windows.Forms.Label()
        Me.Label947 = New System.Windows.Forms.Label()
        Me.Label948 = New System.Windows.Forms.Label()
        Me.Label949 = New System.Windows.Forms.Label()
        Me.Label950 = New System.Windows.Forms.Label()
        Me.udSet4_b = New System.Windows.Forms.NumericUpDown()
        Me.udSet5_b = New System.Windows.Forms.NumericUpDown()
        Me.udSet3_b = New System.Windows.Forms.NumericUpDown()
        Me.udSet2_b = New System.Windows.Forms.NumericUpDown()
        Me.udSet1_b = New System.Windows.Forms.NumericUpDown()
        Me.udSet0_b = New System.Windows.Forms.NumericUpDown()
        Me.cmdRXLineAFEnable_b = New System.Windows.Forms.Button()
        Me.cmdAFLock_b = New System.Windows.Forms.Button()
        Me.cmdTT_b = New System.Windows.Forms.Button()
        Me.cmdModOff_b = New System.Windows.Forms.Button()
        Me.udChannel_b = New System.Windows.Forms.NumericUpDown()
        Me.cmdSetChannel_b = New System.Windows.Forms.Button()
        Me.cmdCTCSS_b = New System.Windows.Forms.Button()
        Me.cmdTonesOff_b = New System.Windows.Forms.Button()
        Me.cmdFFSK0_b = New System.Windows.Forms.Button()
        Me.cmdFFSK1_b = New System.Windows.Forms.Button()
        Me.cmdFFSKBr_b = New System.Windows.Forms.Button()
        Me.cmdFFSKOff_b = New System.Windows.Forms.Button()
        Me.cmdTXOff_b = New System.Windows.Forms.Button()
        Me.cmdTXOn_b = New System.Windows.Forms.Button()
        Me.cmdExitServiceMode_b = New System.Windows.Forms.Button()
        Me.cmdEnterService_b = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdWriteTuneToDisk = New System.Windows.Forms.Button()
        Me.cmdReadTuneFromDisk = New System.Windows.Forms.Button()
        Me.cmdWriteTuneToRadio = New System.Windows.Forms.Button()
        Me.cmdReadTuneFromRadio = New System.Windows.Forms.Button()
        Me.udNow = New System.Windows.Forms.NumericUpDown()
        Me.fl = New MstGrid.grdView()
        Me.tc510BAlign.SuspendLayout()
        Me.TabPage40.SuspendLayout()
        CType(Me.udLowDev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udHiDev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet6_b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIO_b.SuspendLayout()
        CType(Me.picIO0_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO1_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO2_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO3_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO4_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO5_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO6_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO7_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO8_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO9_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO10_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO11_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO12_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO13_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO14_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIO15_b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAnalog_b.SuspendLayout()
        CType(Me.udLev41_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev61_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev57_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev53_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev52_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev65_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev64_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev49_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev45_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev40_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev37_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev29_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev28_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev24_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev20_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev17_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev16_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev5_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev4_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev1_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udLev0_b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox102.SuspendLayout()
        CType(Me.picTXLow_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTXReverse_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTX_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMuteRSSIHigh_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMuteRSSILow_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet4_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet5_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet3_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet2_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet1_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSet0_b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udChannel_b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.udNow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tc510BAlign
        '
        Me.tc510BAlign.Controls.Add(Me.TabPage40)
        Me.tc510BAlign.Controls.Add(Me.TabPage1)
        Me.tc510BAlign.Location = New System.Drawing.Point(0, 0)
        Me.tc510BAlign.Name = "tc510BAlign"
        Me.tc510BAlign.SelectedIndex = 0
        Me.tc510BAlign.Size = New System.Drawing.Size(768, 500)
        Me.tc510BAlign.TabIndex = 66
        '
        'TabPage40
        '
        Me.TabPage40.Controls.Add(Me.udLowDev)
        Me.TabPage40.Controls.Add(Me.Label2)
        Me.TabPage40.Controls.Add(Me.udHiDev)
        Me.TabPage40.Controls.Add(Me.cmdStopTones)
        Me.TabPage40.Controls.Add(Me.Label1)
        Me.TabPage40.Controls.Add(Me.chkLowLevelTones)
        Me.TabPage40.Controls.Add(Me.cmdTest)
        Me.TabPage40.Controls.Add(Me.cmdEOT)
        Me.TabPage40.Controls.Add(Me.cmdBeacon1)
        Me.TabPage40.Controls.Add(Me.cmdBeacon0)
        Me.TabPage40.Controls.Add(Me.txtVersion_b)
        Me.TabPage40.Controls.Add(Me.Label1_b)
        Me.TabPage40.Controls.Add(Me.optTXPwrX1_b)
        Me.TabPage40.Controls.Add(Me.optTXPwrX0_b)
        Me.TabPage40.Controls.Add(Me.chkExtModDC_b)
        Me.TabPage40.Controls.Add(Me.cmdRXToLineEnable_b)
        Me.TabPage40.Controls.Add(Me.cmdExtModEnable_b)
        Me.TabPage40.Controls.Add(Me.cmdMicEnable_b)
        Me.TabPage40.Controls.Add(Me.Label942)
        Me.TabPage40.Controls.Add(Me.udSet6_b)
        Me.TabPage40.Controls.Add(Me.cboDCS_b)
        Me.TabPage40.Controls.Add(Me.cmdDCS_b)
        Me.TabPage40.Controls.Add(Me.gbIO_b)
        Me.TabPage40.Controls.Add(Me.gbAnalog_b)
        Me.TabPage40.Controls.Add(Me.GroupBox102)
        Me.TabPage40.Controls.Add(Me.chkUseRSSIMute_b)
        Me.TabPage40.Controls.Add(Me.chkSetLow_b)
        Me.TabPage40.Controls.Add(Me.cmdReversePowerAlarm_b)
        Me.TabPage40.Controls.Add(Me.cmdSetPowerAlarm_b)
        Me.TabPage40.Controls.Add(Me.picTXLow_b)
        Me.TabPage40.Controls.Add(Me.Label931)
        Me.TabPage40.Controls.Add(Me.Label932)
        Me.TabPage40.Controls.Add(Me.Label933)
        Me.TabPage40.Controls.Add(Me.picTXReverse_b)
        Me.TabPage40.Controls.Add(Me.picTX_b)
        Me.TabPage40.Controls.Add(Me.Label934)
        Me.TabPage40.Controls.Add(Me.Label935)
        Me.TabPage40.Controls.Add(Me.Label936)
        Me.TabPage40.Controls.Add(Me.Label937)
        Me.TabPage40.Controls.Add(Me.txtLowPower_b)
        Me.TabPage40.Controls.Add(Me.txtPower_b)
        Me.TabPage40.Controls.Add(Me.txtFault_b)
        Me.TabPage40.Controls.Add(Me.txtAlarm_b)
        Me.TabPage40.Controls.Add(Me.txtRSSI_b)
        Me.TabPage40.Controls.Add(Me.Label938)
        Me.TabPage40.Controls.Add(Me.Label939)
        Me.TabPage40.Controls.Add(Me.Label940)
        Me.TabPage40.Controls.Add(Me.udMuteRSSIHigh_b)
        Me.TabPage40.Controls.Add(Me.udMuteRSSILow_b)
        Me.TabPage40.Controls.Add(Me.lblToneDecode_b)
        Me.TabPage40.Controls.Add(Me.cboCTCSS_b)
        Me.TabPage40.Controls.Add(Me.Label943)
        Me.TabPage40.Controls.Add(Me.Label946)
        Me.TabPage40.Controls.Add(Me.Label947)
        Me.TabPage40.Controls.Add(Me.Label948)
        Me.TabPage40.Controls.Add(Me.Label949)
        Me.TabPage40.Controls.Add(Me.Label950)
        Me.TabPage40.Controls.Add(Me.udSet4_b)
        Me.TabPage40.Controls.Add(Me.udSet5_b)
        Me.TabPage40.Controls.Add(Me.udSet3_b)
        Me.TabPage40.Controls.Add(Me.udSet2_b)
        Me.TabPage40.Controls.Add(Me.udSet1_b)
        Me.TabPage40.Controls.Add(Me.udSet0_b)
        Me.TabPage40.Controls.Add(Me.cmdRXLineAFEnable_b)
        Me.TabPage40.Controls.Add(Me.cmdAFLock_b)
        Me.TabPage40.Controls.Add(Me.cmdTT_b)
        Me.TabPage40.Controls.Add(Me.cmdModOff_b)
        Me.TabPage40.Controls.Add(Me.udChannel_b)
        Me.TabPage40.Controls.Add(Me.cmdSetChannel_b)
        Me.TabPage40.Controls.Add(Me.cmdCTCSS_b)
        Me.TabPage40.Controls.Add(Me.cmdTonesOff_b)
        Me.TabPage40.Controls.Add(Me.cmdFFSK0_b)
        Me.TabPage40.Controls.Add(Me.cmdFFSK1_b)
        Me.TabPage40.Controls.Add(Me.cmdFFSKBr_b)
        Me.TabPage40.Controls.Add(Me.cmdFFSKOff_b)
        Me.TabPage40.Controls.Add(Me.cmdTXOff_b)
        Me.TabPage40.Controls.Add(Me.cmdTXOn_b)
        Me.TabPage40.Controls.Add(Me.cmdExitServiceMode_b)
        Me.TabPage40.Controls.Add(Me.cmdEnterService_b)
        Me.TabPage40.Location = New System.Drawing.Point(4, 22)
        Me.TabPage40.Name = "TabPage40"
        Me.TabPage40.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage40.Size = New System.Drawing.Size(760, 474)
        Me.TabPage40.TabIndex = 0
        Me.TabPage40.Text = "KF510-B Align"
        Me.TabPage40.UseVisualStyleBackColor = True
        '
        'udLowDev
        '
        Me.udLowDev.Location = New System.Drawing.Point(292, 352)
        Me.udLowDev.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLowDev.Name = "udLowDev"
        Me.udLowDev.Size = New System.Drawing.Size(58, 20)
        Me.udLowDev.TabIndex = 178
        Me.udLowDev.Tag = "64"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 354)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 179
        Me.Label2.Text = "Low Dev"
        '
        'udHiDev
        '
        Me.udHiDev.Location = New System.Drawing.Point(292, 330)
        Me.udHiDev.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udHiDev.Name = "udHiDev"
        Me.udHiDev.Size = New System.Drawing.Size(58, 20)
        Me.udHiDev.TabIndex = 176
        Me.udHiDev.Tag = "64"
        '
        'cmdStopTones
        '
        Me.cmdStopTones.Location = New System.Drawing.Point(238, 302)
        Me.cmdStopTones.Name = "cmdStopTones"
        Me.cmdStopTones.Size = New System.Drawing.Size(114, 23)
        Me.cmdStopTones.TabIndex = 163
        Me.cmdStopTones.Text = "Stop Tones"
        Me.cmdStopTones.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(241, 332)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "Hi Dev"
        '
        'chkLowLevelTones
        '
        Me.chkLowLevelTones.AutoSize = True
        Me.chkLowLevelTones.Location = New System.Drawing.Point(243, 381)
        Me.chkLowLevelTones.Name = "chkLowLevelTones"
        Me.chkLowLevelTones.Size = New System.Drawing.Size(108, 17)
        Me.chkLowLevelTones.TabIndex = 162
        Me.chkLowLevelTones.Text = "Low Level Tones"
        Me.chkLowLevelTones.UseVisualStyleBackColor = True
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(123, 377)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(114, 23)
        Me.cmdTest.TabIndex = 161
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'cmdEOT
        '
        Me.cmdEOT.Location = New System.Drawing.Point(123, 352)
        Me.cmdEOT.Name = "cmdEOT"
        Me.cmdEOT.Size = New System.Drawing.Size(114, 23)
        Me.cmdEOT.TabIndex = 160
        Me.cmdEOT.Text = "EOT"
        Me.cmdEOT.UseVisualStyleBackColor = True
        '
        'cmdBeacon1
        '
        Me.cmdBeacon1.Location = New System.Drawing.Point(123, 327)
        Me.cmdBeacon1.Name = "cmdBeacon1"
        Me.cmdBeacon1.Size = New System.Drawing.Size(114, 23)
        Me.cmdBeacon1.TabIndex = 159
        Me.cmdBeacon1.Text = "Beacon1"
        Me.cmdBeacon1.UseVisualStyleBackColor = True
        '
        'cmdBeacon0
        '
        Me.cmdBeacon0.Location = New System.Drawing.Point(123, 302)
        Me.cmdBeacon0.Name = "cmdBeacon0"
        Me.cmdBeacon0.Size = New System.Drawing.Size(114, 23)
        Me.cmdBeacon0.TabIndex = 158
        Me.cmdBeacon0.Text = "Beacon0"
        Me.cmdBeacon0.UseVisualStyleBackColor = True
        '
        'txtVersion_b
        '
        Me.txtVersion_b.Location = New System.Drawing.Point(123, 451)
        Me.txtVersion_b.Name = "txtVersion_b"
        Me.txtVersion_b.Size = New System.Drawing.Size(334, 20)
        Me.txtVersion_b.TabIndex = 156
        '
        'Label1_b
        '
        Me.Label1_b.AutoSize = True
        Me.Label1_b.Location = New System.Drawing.Point(127, 432)
        Me.Label1_b.Name = "Label1_b"
        Me.Label1_b.Size = New System.Drawing.Size(51, 13)
        Me.Label1_b.TabIndex = 155
        Me.Label1_b.Text = "Version :-"
        '
        'optTXPwrX1_b
        '
        Me.optTXPwrX1_b.AutoSize = True
        Me.optTXPwrX1_b.Location = New System.Drawing.Point(130, 203)
        Me.optTXPwrX1_b.Name = "optTXPwrX1_b"
        Me.optTXPwrX1_b.Size = New System.Drawing.Size(66, 17)
        Me.optTXPwrX1_b.TabIndex = 134
        Me.optTXPwrX1_b.TabStop = True
        Me.optTXPwrX1_b.Text = "Low Pwr"
        Me.optTXPwrX1_b.UseVisualStyleBackColor = True
        '
        'optTXPwrX0_b
        '
        Me.optTXPwrX0_b.AutoSize = True
        Me.optTXPwrX0_b.Location = New System.Drawing.Point(130, 185)
        Me.optTXPwrX0_b.Name = "optTXPwrX0_b"
        Me.optTXPwrX0_b.Size = New System.Drawing.Size(68, 17)
        Me.optTXPwrX0_b.TabIndex = 133
        Me.optTXPwrX0_b.TabStop = True
        Me.optTXPwrX0_b.Text = "High Pwr"
        Me.optTXPwrX0_b.UseVisualStyleBackColor = True
        '
        'chkExtModDC_b
        '
        Me.chkExtModDC_b.AutoSize = True
        Me.chkExtModDC_b.Location = New System.Drawing.Point(126, 406)
        Me.chkExtModDC_b.Name = "chkExtModDC_b"
        Me.chkExtModDC_b.Size = New System.Drawing.Size(77, 17)
        Me.chkExtModDC_b.TabIndex = 132
        Me.chkExtModDC_b.Text = "DC Couple"
        Me.chkExtModDC_b.UseVisualStyleBackColor = True
        '
        'cmdRXToLineEnable_b
        '
        Me.cmdRXToLineEnable_b.Location = New System.Drawing.Point(6, 452)
        Me.cmdRXToLineEnable_b.Name = "cmdRXToLineEnable_b"
        Me.cmdRXToLineEnable_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdRXToLineEnable_b.TabIndex = 131
        Me.cmdRXToLineEnable_b.Text = "RX to Line"
        Me.cmdRXToLineEnable_b.UseVisualStyleBackColor = True
        '
        'cmdExtModEnable_b
        '
        Me.cmdExtModEnable_b.Location = New System.Drawing.Point(6, 402)
        Me.cmdExtModEnable_b.Name = "cmdExtModEnable_b"
        Me.cmdExtModEnable_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdExtModEnable_b.TabIndex = 130
        Me.cmdExtModEnable_b.Text = "Ext Mod Enable"
        Me.cmdExtModEnable_b.UseVisualStyleBackColor = True
        '
        'cmdMicEnable_b
        '
        Me.cmdMicEnable_b.Location = New System.Drawing.Point(6, 427)
        Me.cmdMicEnable_b.Name = "cmdMicEnable_b"
        Me.cmdMicEnable_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdMicEnable_b.TabIndex = 129
        Me.cmdMicEnable_b.Text = "Mic Enable"
        Me.cmdMicEnable_b.UseVisualStyleBackColor = True
        '
        'Label942
        '
        Me.Label942.AutoSize = True
        Me.Label942.Location = New System.Drawing.Point(126, 165)
        Me.Label942.Name = "Label942"
        Me.Label942.Size = New System.Drawing.Size(69, 13)
        Me.Label942.TabIndex = 128
        Me.Label942.Text = "TX High Low"
        '
        'udSet6_b
        '
        Me.udSet6_b.Location = New System.Drawing.Point(199, 162)
        Me.udSet6_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet6_b.Name = "udSet6_b"
        Me.udSet6_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet6_b.TabIndex = 127
        Me.udSet6_b.Tag = "6"
        '
        'cboDCS_b
        '
        Me.cboDCS_b.FormattingEnabled = True
        Me.cboDCS_b.Items.AddRange(New Object() {"023", "025", "026", "031", "032", "043", "047", "051", "054", "065"})
        Me.cboDCS_b.Location = New System.Drawing.Point(124, 253)
        Me.cboDCS_b.Name = "cboDCS_b"
        Me.cboDCS_b.Size = New System.Drawing.Size(64, 21)
        Me.cboDCS_b.TabIndex = 125
        '
        'cmdDCS_b
        '
        Me.cmdDCS_b.Location = New System.Drawing.Point(6, 252)
        Me.cmdDCS_b.Name = "cmdDCS_b"
        Me.cmdDCS_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdDCS_b.TabIndex = 123
        Me.cmdDCS_b.Text = "Send DCS"
        Me.cmdDCS_b.UseVisualStyleBackColor = True
        '
        'gbIO_b
        '
        Me.gbIO_b.Controls.Add(Me.Label951)
        Me.gbIO_b.Controls.Add(Me.Label952)
        Me.gbIO_b.Controls.Add(Me.Label953)
        Me.gbIO_b.Controls.Add(Me.picIO0_b)
        Me.gbIO_b.Controls.Add(Me.picIO1_b)
        Me.gbIO_b.Controls.Add(Me.picIO2_b)
        Me.gbIO_b.Controls.Add(Me.Label890)
        Me.gbIO_b.Controls.Add(Me.Label891)
        Me.gbIO_b.Controls.Add(Me.Label892)
        Me.gbIO_b.Controls.Add(Me.Label893)
        Me.gbIO_b.Controls.Add(Me.Label894)
        Me.gbIO_b.Controls.Add(Me.Label895)
        Me.gbIO_b.Controls.Add(Me.Label896)
        Me.gbIO_b.Controls.Add(Me.Label897)
        Me.gbIO_b.Controls.Add(Me.Label898)
        Me.gbIO_b.Controls.Add(Me.Label899)
        Me.gbIO_b.Controls.Add(Me.Label900)
        Me.gbIO_b.Controls.Add(Me.Label901)
        Me.gbIO_b.Controls.Add(Me.Label902)
        Me.gbIO_b.Controls.Add(Me.picIO3_b)
        Me.gbIO_b.Controls.Add(Me.picIO4_b)
        Me.gbIO_b.Controls.Add(Me.picIO5_b)
        Me.gbIO_b.Controls.Add(Me.picIO6_b)
        Me.gbIO_b.Controls.Add(Me.picIO7_b)
        Me.gbIO_b.Controls.Add(Me.picIO8_b)
        Me.gbIO_b.Controls.Add(Me.picIO9_b)
        Me.gbIO_b.Controls.Add(Me.picIO10_b)
        Me.gbIO_b.Controls.Add(Me.picIO11_b)
        Me.gbIO_b.Controls.Add(Me.picIO12_b)
        Me.gbIO_b.Controls.Add(Me.picIO13_b)
        Me.gbIO_b.Controls.Add(Me.picIO14_b)
        Me.gbIO_b.Controls.Add(Me.picIO15_b)
        Me.gbIO_b.Location = New System.Drawing.Point(374, 3)
        Me.gbIO_b.Name = "gbIO_b"
        Me.gbIO_b.Size = New System.Drawing.Size(82, 263)
        Me.gbIO_b.TabIndex = 122
        Me.gbIO_b.TabStop = False
        Me.gbIO_b.Text = "IO"
        '
        'Label951
        '
        Me.Label951.AutoSize = True
        Me.Label951.Location = New System.Drawing.Point(3, 240)
        Me.Label951.Name = "Label951"
        Me.Label951.Size = New System.Drawing.Size(41, 13)
        Me.Label951.TabIndex = 154
        Me.Label951.Text = "Chan 6"
        '
        'Label952
        '
        Me.Label952.AutoSize = True
        Me.Label952.Location = New System.Drawing.Point(3, 225)
        Me.Label952.Name = "Label952"
        Me.Label952.Size = New System.Drawing.Size(41, 13)
        Me.Label952.TabIndex = 153
        Me.Label952.Text = "Chan 5"
        '
        'Label953
        '
        Me.Label953.AutoSize = True
        Me.Label953.Location = New System.Drawing.Point(3, 210)
        Me.Label953.Name = "Label953"
        Me.Label953.Size = New System.Drawing.Size(41, 13)
        Me.Label953.TabIndex = 152
        Me.Label953.Text = "Chan 4"
        '
        'picIO0_b
        '
        Me.picIO0_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO0_b.Location = New System.Drawing.Point(52, 240)
        Me.picIO0_b.Name = "picIO0_b"
        Me.picIO0_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO0_b.TabIndex = 151
        Me.picIO0_b.TabStop = False
        '
        'picIO1_b
        '
        Me.picIO1_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO1_b.Location = New System.Drawing.Point(52, 225)
        Me.picIO1_b.Name = "picIO1_b"
        Me.picIO1_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO1_b.TabIndex = 150
        Me.picIO1_b.TabStop = False
        '
        'picIO2_b
        '
        Me.picIO2_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO2_b.Location = New System.Drawing.Point(52, 210)
        Me.picIO2_b.Name = "picIO2_b"
        Me.picIO2_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO2_b.TabIndex = 149
        Me.picIO2_b.TabStop = False
        '
        'Label890
        '
        Me.Label890.AutoSize = True
        Me.Label890.Location = New System.Drawing.Point(3, 195)
        Me.Label890.Name = "Label890"
        Me.Label890.Size = New System.Drawing.Size(41, 13)
        Me.Label890.TabIndex = 148
        Me.Label890.Text = "Chan 3"
        '
        'Label891
        '
        Me.Label891.AutoSize = True
        Me.Label891.Location = New System.Drawing.Point(3, 180)
        Me.Label891.Name = "Label891"
        Me.Label891.Size = New System.Drawing.Size(41, 13)
        Me.Label891.TabIndex = 147
        Me.Label891.Text = "Chan 2"
        '
        'Label892
        '
        Me.Label892.AutoSize = True
        Me.Label892.Location = New System.Drawing.Point(3, 165)
        Me.Label892.Name = "Label892"
        Me.Label892.Size = New System.Drawing.Size(41, 13)
        Me.Label892.TabIndex = 146
        Me.Label892.Text = "Chan 1"
        '
        'Label893
        '
        Me.Label893.AutoSize = True
        Me.Label893.Location = New System.Drawing.Point(3, 150)
        Me.Label893.Name = "Label893"
        Me.Label893.Size = New System.Drawing.Size(41, 13)
        Me.Label893.TabIndex = 145
        Me.Label893.Text = "Chan 0"
        '
        'Label894
        '
        Me.Label894.AutoSize = True
        Me.Label894.Location = New System.Drawing.Point(3, 135)
        Me.Label894.Name = "Label894"
        Me.Label894.Size = New System.Drawing.Size(34, 13)
        Me.Label894.TabIndex = 144
        Me.Label894.Text = "E Det"
        '
        'Label895
        '
        Me.Label895.AutoSize = True
        Me.Label895.Location = New System.Drawing.Point(3, 120)
        Me.Label895.Name = "Label895"
        Me.Label895.Size = New System.Drawing.Size(35, 13)
        Me.Label895.TabIndex = 143
        Me.Label895.Text = "RVLC"
        '
        'Label896
        '
        Me.Label896.AutoSize = True
        Me.Label896.Location = New System.Drawing.Point(3, 105)
        Me.Label896.Name = "Label896"
        Me.Label896.Size = New System.Drawing.Size(37, 13)
        Me.Label896.TabIndex = 142
        Me.Label896.Text = "Site Al"
        '
        'Label897
        '
        Me.Label897.AutoSize = True
        Me.Label897.Location = New System.Drawing.Point(3, 90)
        Me.Label897.Name = "Label897"
        Me.Label897.Size = New System.Drawing.Size(43, 13)
        Me.Label897.TabIndex = 141
        Me.Label897.Text = "RX Syn"
        '
        'Label898
        '
        Me.Label898.AutoSize = True
        Me.Label898.Location = New System.Drawing.Point(3, 75)
        Me.Label898.Name = "Label898"
        Me.Label898.Size = New System.Drawing.Size(42, 13)
        Me.Label898.TabIndex = 140
        Me.Label898.Text = "TX Syn"
        '
        'Label899
        '
        Me.Label899.AutoSize = True
        Me.Label899.Location = New System.Drawing.Point(3, 60)
        Me.Label899.Name = "Label899"
        Me.Label899.Size = New System.Drawing.Size(45, 13)
        Me.Label899.TabIndex = 139
        Me.Label899.Text = "Mod Off"
        '
        'Label900
        '
        Me.Label900.AutoSize = True
        Me.Label900.Location = New System.Drawing.Point(3, 45)
        Me.Label900.Name = "Label900"
        Me.Label900.Size = New System.Drawing.Size(28, 13)
        Me.Label900.TabIndex = 138
        Me.Label900.Text = "Mon"
        '
        'Label901
        '
        Me.Label901.AutoSize = True
        Me.Label901.Location = New System.Drawing.Point(3, 30)
        Me.Label901.Name = "Label901"
        Me.Label901.Size = New System.Drawing.Size(21, 13)
        Me.Label901.TabIndex = 137
        Me.Label901.Text = "TT"
        '
        'Label902
        '
        Me.Label902.AutoSize = True
        Me.Label902.Location = New System.Drawing.Point(3, 15)
        Me.Label902.Name = "Label902"
        Me.Label902.Size = New System.Drawing.Size(28, 13)
        Me.Label902.TabIndex = 136
        Me.Label902.Text = "PTT"
        '
        'picIO3_b
        '
        Me.picIO3_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO3_b.Location = New System.Drawing.Point(52, 195)
        Me.picIO3_b.Name = "picIO3_b"
        Me.picIO3_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO3_b.TabIndex = 135
        Me.picIO3_b.TabStop = False
        '
        'picIO4_b
        '
        Me.picIO4_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO4_b.Location = New System.Drawing.Point(52, 180)
        Me.picIO4_b.Name = "picIO4_b"
        Me.picIO4_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO4_b.TabIndex = 134
        Me.picIO4_b.TabStop = False
        '
        'picIO5_b
        '
        Me.picIO5_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO5_b.Location = New System.Drawing.Point(52, 165)
        Me.picIO5_b.Name = "picIO5_b"
        Me.picIO5_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO5_b.TabIndex = 133
        Me.picIO5_b.TabStop = False
        '
        'picIO6_b
        '
        Me.picIO6_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO6_b.Location = New System.Drawing.Point(52, 150)
        Me.picIO6_b.Name = "picIO6_b"
        Me.picIO6_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO6_b.TabIndex = 132
        Me.picIO6_b.TabStop = False
        '
        'picIO7_b
        '
        Me.picIO7_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO7_b.Location = New System.Drawing.Point(52, 135)
        Me.picIO7_b.Name = "picIO7_b"
        Me.picIO7_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO7_b.TabIndex = 131
        Me.picIO7_b.TabStop = False
        '
        'picIO8_b
        '
        Me.picIO8_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO8_b.Location = New System.Drawing.Point(52, 120)
        Me.picIO8_b.Name = "picIO8_b"
        Me.picIO8_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO8_b.TabIndex = 130
        Me.picIO8_b.TabStop = False
        '
        'picIO9_b
        '
        Me.picIO9_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO9_b.Location = New System.Drawing.Point(52, 105)
        Me.picIO9_b.Name = "picIO9_b"
        Me.picIO9_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO9_b.TabIndex = 129
        Me.picIO9_b.TabStop = False
        '
        'picIO10_b
        '
        Me.picIO10_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO10_b.Location = New System.Drawing.Point(52, 90)
        Me.picIO10_b.Name = "picIO10_b"
        Me.picIO10_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO10_b.TabIndex = 128
        Me.picIO10_b.TabStop = False
        '
        'picIO11_b
        '
        Me.picIO11_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO11_b.Location = New System.Drawing.Point(52, 75)
        Me.picIO11_b.Name = "picIO11_b"
        Me.picIO11_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO11_b.TabIndex = 127
        Me.picIO11_b.TabStop = False
        '
        'picIO12_b
        '
        Me.picIO12_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO12_b.Location = New System.Drawing.Point(52, 60)
        Me.picIO12_b.Name = "picIO12_b"
        Me.picIO12_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO12_b.TabIndex = 126
        Me.picIO12_b.TabStop = False
        '
        'picIO13_b
        '
        Me.picIO13_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO13_b.Location = New System.Drawing.Point(52, 45)
        Me.picIO13_b.Name = "picIO13_b"
        Me.picIO13_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO13_b.TabIndex = 125
        Me.picIO13_b.TabStop = False
        '
        'picIO14_b
        '
        Me.picIO14_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO14_b.Location = New System.Drawing.Point(52, 30)
        Me.picIO14_b.Name = "picIO14_b"
        Me.picIO14_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO14_b.TabIndex = 124
        Me.picIO14_b.TabStop = False
        '
        'picIO15_b
        '
        Me.picIO15_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIO15_b.Location = New System.Drawing.Point(52, 15)
        Me.picIO15_b.Name = "picIO15_b"
        Me.picIO15_b.Size = New System.Drawing.Size(24, 13)
        Me.picIO15_b.TabIndex = 123
        Me.picIO15_b.TabStop = False
        '
        'gbAnalog_b
        '
        Me.gbAnalog_b.Controls.Add(Me.cmdReloadDefaults)
        Me.gbAnalog_b.Controls.Add(Me.udLev41_b)
        Me.gbAnalog_b.Controls.Add(Me.cmdUpdateAll_b)
        Me.gbAnalog_b.Controls.Add(Me.cmdWrite_b)
        Me.gbAnalog_b.Controls.Add(Me.cmdRead_b)
        Me.gbAnalog_b.Controls.Add(Me.Label903)
        Me.gbAnalog_b.Controls.Add(Me.Label904)
        Me.gbAnalog_b.Controls.Add(Me.Label905)
        Me.gbAnalog_b.Controls.Add(Me.Label906)
        Me.gbAnalog_b.Controls.Add(Me.Label907)
        Me.gbAnalog_b.Controls.Add(Me.Label908)
        Me.gbAnalog_b.Controls.Add(Me.cboSet1_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev13_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev9_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev5_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev1_b)
        Me.gbAnalog_b.Controls.Add(Me.cboSet0_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev12_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev8_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev4_b)
        Me.gbAnalog_b.Controls.Add(Me.chkLev0_b)
        Me.gbAnalog_b.Controls.Add(Me.udLev61_b)
        Me.gbAnalog_b.Controls.Add(Me.Label909)
        Me.gbAnalog_b.Controls.Add(Me.udLev57_b)
        Me.gbAnalog_b.Controls.Add(Me.Label910)
        Me.gbAnalog_b.Controls.Add(Me.udLev53_b)
        Me.gbAnalog_b.Controls.Add(Me.Label911)
        Me.gbAnalog_b.Controls.Add(Me.udLev52_b)
        Me.gbAnalog_b.Controls.Add(Me.Label912)
        Me.gbAnalog_b.Controls.Add(Me.udLev65_b)
        Me.gbAnalog_b.Controls.Add(Me.Label913)
        Me.gbAnalog_b.Controls.Add(Me.udLev64_b)
        Me.gbAnalog_b.Controls.Add(Me.Label914)
        Me.gbAnalog_b.Controls.Add(Me.udLev49_b)
        Me.gbAnalog_b.Controls.Add(Me.Label915)
        Me.gbAnalog_b.Controls.Add(Me.udLev45_b)
        Me.gbAnalog_b.Controls.Add(Me.Label916)
        Me.gbAnalog_b.Controls.Add(Me.udLev40_b)
        Me.gbAnalog_b.Controls.Add(Me.Label917)
        Me.gbAnalog_b.Controls.Add(Me.udLev37_b)
        Me.gbAnalog_b.Controls.Add(Me.Label918)
        Me.gbAnalog_b.Controls.Add(Me.udLev29_b)
        Me.gbAnalog_b.Controls.Add(Me.udLev28_b)
        Me.gbAnalog_b.Controls.Add(Me.Label919)
        Me.gbAnalog_b.Controls.Add(Me.cmdBandwidth_b)
        Me.gbAnalog_b.Controls.Add(Me.udLev24_b)
        Me.gbAnalog_b.Controls.Add(Me.Label920)
        Me.gbAnalog_b.Controls.Add(Me.udLev20_b)
        Me.gbAnalog_b.Controls.Add(Me.Label921)
        Me.gbAnalog_b.Controls.Add(Me.udLev17_b)
        Me.gbAnalog_b.Controls.Add(Me.Label922)
        Me.gbAnalog_b.Controls.Add(Me.udLev16_b)
        Me.gbAnalog_b.Controls.Add(Me.Label923)
        Me.gbAnalog_b.Controls.Add(Me.udLev5_b)
        Me.gbAnalog_b.Controls.Add(Me.udLev4_b)
        Me.gbAnalog_b.Controls.Add(Me.Label924)
        Me.gbAnalog_b.Controls.Add(Me.udLev1_b)
        Me.gbAnalog_b.Controls.Add(Me.udLev0_b)
        Me.gbAnalog_b.Controls.Add(Me.Label925)
        Me.gbAnalog_b.Location = New System.Drawing.Point(459, 4)
        Me.gbAnalog_b.Name = "gbAnalog_b"
        Me.gbAnalog_b.Size = New System.Drawing.Size(301, 467)
        Me.gbAnalog_b.TabIndex = 121
        Me.gbAnalog_b.TabStop = False
        Me.gbAnalog_b.Text = "CMX7141 Analog Settings"
        '
        'cmdReloadDefaults
        '
        Me.cmdReloadDefaults.Location = New System.Drawing.Point(164, 275)
        Me.cmdReloadDefaults.Name = "cmdReloadDefaults"
        Me.cmdReloadDefaults.Size = New System.Drawing.Size(114, 23)
        Me.cmdReloadDefaults.TabIndex = 176
        Me.cmdReloadDefaults.Text = "Reload Defaults"
        Me.cmdReloadDefaults.UseVisualStyleBackColor = True
        '
        'udLev41_b
        '
        Me.udLev41_b.Location = New System.Drawing.Point(164, 195)
        Me.udLev41_b.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udLev41_b.Name = "udLev41_b"
        Me.udLev41_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev41_b.TabIndex = 175
        Me.udLev41_b.Tag = "41"
        '
        'cmdUpdateAll_b
        '
        Me.cmdUpdateAll_b.Location = New System.Drawing.Point(224, 437)
        Me.cmdUpdateAll_b.Name = "cmdUpdateAll_b"
        Me.cmdUpdateAll_b.Size = New System.Drawing.Size(75, 23)
        Me.cmdUpdateAll_b.TabIndex = 174
        Me.cmdUpdateAll_b.Text = "Update All"
        Me.cmdUpdateAll_b.UseVisualStyleBackColor = True
        '
        'cmdWrite_b
        '
        Me.cmdWrite_b.Location = New System.Drawing.Point(224, 414)
        Me.cmdWrite_b.Name = "cmdWrite_b"
        Me.cmdWrite_b.Size = New System.Drawing.Size(75, 23)
        Me.cmdWrite_b.TabIndex = 173
        Me.cmdWrite_b.Text = "Write"
        Me.cmdWrite_b.UseVisualStyleBackColor = True
        '
        'cmdRead_b
        '
        Me.cmdRead_b.Location = New System.Drawing.Point(224, 390)
        Me.cmdRead_b.Name = "cmdRead_b"
        Me.cmdRead_b.Size = New System.Drawing.Size(75, 23)
        Me.cmdRead_b.TabIndex = 172
        Me.cmdRead_b.Text = "Read"
        Me.cmdRead_b.UseVisualStyleBackColor = True
        '
        'Label903
        '
        Me.Label903.AutoSize = True
        Me.Label903.Location = New System.Drawing.Point(100, 13)
        Me.Label903.Name = "Label903"
        Me.Label903.Size = New System.Drawing.Size(84, 13)
        Me.Label903.TabIndex = 171
        Me.Label903.Text = "TX                RX"
        '
        'Label904
        '
        Me.Label904.AutoSize = True
        Me.Label904.Location = New System.Drawing.Point(4, 447)
        Me.Label904.Name = "Label904"
        Me.Label904.Size = New System.Drawing.Size(89, 13)
        Me.Label904.TabIndex = 170
        Me.Label904.Text = "Filt Off/Nar/Wide"
        '
        'Label905
        '
        Me.Label905.AutoSize = True
        Me.Label905.Location = New System.Drawing.Point(4, 429)
        Me.Label905.Name = "Label905"
        Me.Label905.Size = New System.Drawing.Size(54, 13)
        Me.Label905.TabIndex = 169
        Me.Label905.Text = "Filt 300LP"
        '
        'Label906
        '
        Me.Label906.AutoSize = True
        Me.Label906.Location = New System.Drawing.Point(4, 416)
        Me.Label906.Name = "Label906"
        Me.Label906.Size = New System.Drawing.Size(72, 13)
        Me.Label906.TabIndex = 168
        Me.Label906.Text = "Pre/De-Emph"
        '
        'Label907
        '
        Me.Label907.AutoSize = True
        Me.Label907.Location = New System.Drawing.Point(4, 403)
        Me.Label907.Name = "Label907"
        Me.Label907.Size = New System.Drawing.Size(61, 13)
        Me.Label907.TabIndex = 167
        Me.Label907.Text = "Compander"
        '
        'Label908
        '
        Me.Label908.AutoSize = True
        Me.Label908.Location = New System.Drawing.Point(4, 389)
        Me.Label908.Name = "Label908"
        Me.Label908.Size = New System.Drawing.Size(54, 13)
        Me.Label908.TabIndex = 166
        Me.Label908.Text = "Scrambler"
        '
        'cboSet1_b
        '
        Me.cboSet1_b.FormattingEnabled = True
        Me.cboSet1_b.Items.AddRange(New Object() {"Off", "12.5", "25"})
        Me.cboSet1_b.Location = New System.Drawing.Point(164, 445)
        Me.cboSet1_b.Name = "cboSet1_b"
        Me.cboSet1_b.Size = New System.Drawing.Size(62, 21)
        Me.cboSet1_b.TabIndex = 165
        '
        'chkLev13_b
        '
        Me.chkLev13_b.AutoSize = True
        Me.chkLev13_b.Location = New System.Drawing.Point(164, 429)
        Me.chkLev13_b.Name = "chkLev13_b"
        Me.chkLev13_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev13_b.TabIndex = 164
        Me.chkLev13_b.Tag = "13"
        Me.chkLev13_b.UseVisualStyleBackColor = True
        '
        'chkLev9_b
        '
        Me.chkLev9_b.AutoSize = True
        Me.chkLev9_b.Location = New System.Drawing.Point(164, 416)
        Me.chkLev9_b.Name = "chkLev9_b"
        Me.chkLev9_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev9_b.TabIndex = 163
        Me.chkLev9_b.Tag = "9"
        Me.chkLev9_b.UseVisualStyleBackColor = True
        '
        'chkLev5_b
        '
        Me.chkLev5_b.AutoSize = True
        Me.chkLev5_b.Location = New System.Drawing.Point(164, 403)
        Me.chkLev5_b.Name = "chkLev5_b"
        Me.chkLev5_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev5_b.TabIndex = 162
        Me.chkLev5_b.Tag = "5"
        Me.chkLev5_b.UseVisualStyleBackColor = True
        '
        'chkLev1_b
        '
        Me.chkLev1_b.AutoSize = True
        Me.chkLev1_b.Location = New System.Drawing.Point(164, 390)
        Me.chkLev1_b.Name = "chkLev1_b"
        Me.chkLev1_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev1_b.TabIndex = 161
        Me.chkLev1_b.Tag = "1"
        Me.chkLev1_b.UseVisualStyleBackColor = True
        '
        'cboSet0_b
        '
        Me.cboSet0_b.FormattingEnabled = True
        Me.cboSet0_b.Items.AddRange(New Object() {"Off", "12.5", "25"})
        Me.cboSet0_b.Location = New System.Drawing.Point(96, 445)
        Me.cboSet0_b.Name = "cboSet0_b"
        Me.cboSet0_b.Size = New System.Drawing.Size(62, 21)
        Me.cboSet0_b.TabIndex = 160
        '
        'chkLev12_b
        '
        Me.chkLev12_b.AutoSize = True
        Me.chkLev12_b.Location = New System.Drawing.Point(96, 429)
        Me.chkLev12_b.Name = "chkLev12_b"
        Me.chkLev12_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev12_b.TabIndex = 159
        Me.chkLev12_b.Tag = "12"
        Me.chkLev12_b.UseVisualStyleBackColor = True
        '
        'chkLev8_b
        '
        Me.chkLev8_b.AutoSize = True
        Me.chkLev8_b.Location = New System.Drawing.Point(96, 415)
        Me.chkLev8_b.Name = "chkLev8_b"
        Me.chkLev8_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev8_b.TabIndex = 158
        Me.chkLev8_b.Tag = "8"
        Me.chkLev8_b.UseVisualStyleBackColor = True
        '
        'chkLev4_b
        '
        Me.chkLev4_b.AutoSize = True
        Me.chkLev4_b.Location = New System.Drawing.Point(96, 403)
        Me.chkLev4_b.Name = "chkLev4_b"
        Me.chkLev4_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev4_b.TabIndex = 157
        Me.chkLev4_b.Tag = "4"
        Me.chkLev4_b.UseVisualStyleBackColor = True
        '
        'chkLev0_b
        '
        Me.chkLev0_b.AutoSize = True
        Me.chkLev0_b.Location = New System.Drawing.Point(96, 390)
        Me.chkLev0_b.Name = "chkLev0_b"
        Me.chkLev0_b.Size = New System.Drawing.Size(15, 14)
        Me.chkLev0_b.TabIndex = 156
        Me.chkLev0_b.Tag = "0"
        Me.chkLev0_b.UseVisualStyleBackColor = True
        '
        'udLev61_b
        '
        Me.udLev61_b.Location = New System.Drawing.Point(164, 367)
        Me.udLev61_b.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udLev61_b.Name = "udLev61_b"
        Me.udLev61_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev61_b.TabIndex = 155
        Me.udLev61_b.Tag = "61"
        '
        'Label909
        '
        Me.Label909.AutoSize = True
        Me.Label909.Location = New System.Drawing.Point(4, 369)
        Me.Label909.Name = "Label909"
        Me.Label909.Size = New System.Drawing.Size(94, 13)
        Me.Label909.TabIndex = 154
        Me.Label909.Text = "CTCSS Drop Time"
        '
        'udLev57_b
        '
        Me.udLev57_b.Location = New System.Drawing.Point(164, 344)
        Me.udLev57_b.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udLev57_b.Name = "udLev57_b"
        Me.udLev57_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev57_b.TabIndex = 153
        Me.udLev57_b.Tag = "57"
        '
        'Label910
        '
        Me.Label910.AutoSize = True
        Me.Label910.Location = New System.Drawing.Point(4, 346)
        Me.Label910.Name = "Label910"
        Me.Label910.Size = New System.Drawing.Size(63, 13)
        Me.Label910.TabIndex = 152
        Me.Label910.Text = "CTCSS BW"
        '
        'udLev53_b
        '
        Me.udLev53_b.Location = New System.Drawing.Point(164, 321)
        Me.udLev53_b.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udLev53_b.Name = "udLev53_b"
        Me.udLev53_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev53_b.TabIndex = 151
        Me.udLev53_b.Tag = "53"
        '
        'Label911
        '
        Me.Label911.AutoSize = True
        Me.Label911.Location = New System.Drawing.Point(4, 323)
        Me.Label911.Name = "Label911"
        Me.Label911.Size = New System.Drawing.Size(85, 13)
        Me.Label911.TabIndex = 150
        Me.Label911.Text = "CTCSS Dec Det"
        '
        'udLev52_b
        '
        Me.udLev52_b.Location = New System.Drawing.Point(100, 301)
        Me.udLev52_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev52_b.Name = "udLev52_b"
        Me.udLev52_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev52_b.TabIndex = 148
        Me.udLev52_b.Tag = "52"
        '
        'Label912
        '
        Me.Label912.AutoSize = True
        Me.Label912.Location = New System.Drawing.Point(4, 303)
        Me.Label912.Name = "Label912"
        Me.Label912.Size = New System.Drawing.Size(98, 13)
        Me.Label912.TabIndex = 149
        Me.Label912.Text = "CTCSS/DCS Level"
        '
        'udLev65_b
        '
        Me.udLev65_b.Location = New System.Drawing.Point(100, 278)
        Me.udLev65_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev65_b.Name = "udLev65_b"
        Me.udLev65_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev65_b.TabIndex = 146
        Me.udLev65_b.Tag = "65"
        '
        'Label913
        '
        Me.Label913.AutoSize = True
        Me.Label913.Location = New System.Drawing.Point(4, 280)
        Me.Label913.Name = "Label913"
        Me.Label913.Size = New System.Drawing.Size(68, 13)
        Me.Label913.TabIndex = 147
        Me.Label913.Text = "TX Lim Wide"
        '
        'udLev64_b
        '
        Me.udLev64_b.Location = New System.Drawing.Point(100, 257)
        Me.udLev64_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev64_b.Name = "udLev64_b"
        Me.udLev64_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev64_b.TabIndex = 144
        Me.udLev64_b.Tag = "64"
        '
        'Label914
        '
        Me.Label914.AutoSize = True
        Me.Label914.Location = New System.Drawing.Point(4, 259)
        Me.Label914.Name = "Label914"
        Me.Label914.Size = New System.Drawing.Size(77, 13)
        Me.Label914.TabIndex = 145
        Me.Label914.Text = "TX Lim Narrow"
        '
        'udLev49_b
        '
        Me.udLev49_b.Location = New System.Drawing.Point(164, 235)
        Me.udLev49_b.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udLev49_b.Name = "udLev49_b"
        Me.udLev49_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev49_b.TabIndex = 143
        Me.udLev49_b.Tag = "49"
        '
        'Label915
        '
        Me.Label915.AutoSize = True
        Me.Label915.Location = New System.Drawing.Point(4, 217)
        Me.Label915.Name = "Label915"
        Me.Label915.Size = New System.Drawing.Size(76, 13)
        Me.Label915.TabIndex = 142
        Me.Label915.Text = "InBandDetBW"
        '
        'udLev45_b
        '
        Me.udLev45_b.Location = New System.Drawing.Point(164, 215)
        Me.udLev45_b.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udLev45_b.Name = "udLev45_b"
        Me.udLev45_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev45_b.TabIndex = 141
        Me.udLev45_b.Tag = "45"
        '
        'Label916
        '
        Me.Label916.AutoSize = True
        Me.Label916.Location = New System.Drawing.Point(4, 237)
        Me.Label916.Name = "Label916"
        Me.Label916.Size = New System.Drawing.Size(97, 13)
        Me.Label916.TabIndex = 140
        Me.Label916.Text = "Audio Band Detect"
        '
        'udLev40_b
        '
        Me.udLev40_b.Location = New System.Drawing.Point(100, 195)
        Me.udLev40_b.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.udLev40_b.Name = "udLev40_b"
        Me.udLev40_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev40_b.TabIndex = 138
        Me.udLev40_b.Tag = "40"
        '
        'Label917
        '
        Me.Label917.AutoSize = True
        Me.Label917.Location = New System.Drawing.Point(4, 197)
        Me.Label917.Name = "Label917"
        Me.Label917.Size = New System.Drawing.Size(91, 13)
        Me.Label917.TabIndex = 139
        Me.Label917.Text = "Voice Tone Level"
        '
        'udLev37_b
        '
        Me.udLev37_b.Location = New System.Drawing.Point(164, 176)
        Me.udLev37_b.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udLev37_b.Name = "udLev37_b"
        Me.udLev37_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev37_b.TabIndex = 137
        Me.udLev37_b.Tag = "37"
        '
        'Label918
        '
        Me.Label918.AutoSize = True
        Me.Label918.Location = New System.Drawing.Point(4, 178)
        Me.Label918.Name = "Label918"
        Me.Label918.Size = New System.Drawing.Size(62, 13)
        Me.Label918.TabIndex = 136
        Me.Label918.Text = "Audio Atten"
        '
        'udLev29_b
        '
        Me.udLev29_b.Location = New System.Drawing.Point(164, 156)
        Me.udLev29_b.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udLev29_b.Name = "udLev29_b"
        Me.udLev29_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev29_b.TabIndex = 135
        Me.udLev29_b.Tag = "29"
        '
        'udLev28_b
        '
        Me.udLev28_b.Location = New System.Drawing.Point(100, 156)
        Me.udLev28_b.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udLev28_b.Name = "udLev28_b"
        Me.udLev28_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev28_b.TabIndex = 133
        Me.udLev28_b.Tag = "28"
        '
        'Label919
        '
        Me.Label919.AutoSize = True
        Me.Label919.Location = New System.Drawing.Point(4, 158)
        Me.Label919.Name = "Label919"
        Me.Label919.Size = New System.Drawing.Size(22, 13)
        Me.Label919.TabIndex = 134
        Me.Label919.Text = "Inp"
        '
        'cmdBandwidth_b
        '
        Me.cmdBandwidth_b.Location = New System.Drawing.Point(164, 104)
        Me.cmdBandwidth_b.Name = "cmdBandwidth_b"
        Me.cmdBandwidth_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdBandwidth_b.TabIndex = 91
        Me.cmdBandwidth_b.Text = "Bandwidth"
        Me.cmdBandwidth_b.UseVisualStyleBackColor = True
        '
        'udLev24_b
        '
        Me.udLev24_b.Location = New System.Drawing.Point(100, 136)
        Me.udLev24_b.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udLev24_b.Name = "udLev24_b"
        Me.udLev24_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev24_b.TabIndex = 131
        Me.udLev24_b.Tag = "24"
        '
        'Label920
        '
        Me.Label920.AutoSize = True
        Me.Label920.Location = New System.Drawing.Point(4, 138)
        Me.Label920.Name = "Label920"
        Me.Label920.Size = New System.Drawing.Size(62, 13)
        Me.Label920.TabIndex = 132
        Me.Label920.Text = "Mod1 Wide"
        '
        'udLev20_b
        '
        Me.udLev20_b.Location = New System.Drawing.Point(100, 116)
        Me.udLev20_b.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udLev20_b.Name = "udLev20_b"
        Me.udLev20_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev20_b.TabIndex = 129
        Me.udLev20_b.Tag = "20"
        '
        'Label921
        '
        Me.Label921.AccessibleDescription = ""
        Me.Label921.AutoSize = True
        Me.Label921.Location = New System.Drawing.Point(4, 118)
        Me.Label921.Name = "Label921"
        Me.Label921.Size = New System.Drawing.Size(71, 13)
        Me.Label921.TabIndex = 130
        Me.Label921.Text = "Mod1 Narrow"
        '
        'udLev17_b
        '
        Me.udLev17_b.Location = New System.Drawing.Point(100, 96)
        Me.udLev17_b.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udLev17_b.Name = "udLev17_b"
        Me.udLev17_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev17_b.TabIndex = 127
        Me.udLev17_b.Tag = "17"
        '
        'Label922
        '
        Me.Label922.AutoSize = True
        Me.Label922.Location = New System.Drawing.Point(4, 98)
        Me.Label922.Name = "Label922"
        Me.Label922.Size = New System.Drawing.Size(85, 13)
        Me.Label922.TabIndex = 128
        Me.Label922.Text = "Mod1 Fine Wide"
        '
        'udLev16_b
        '
        Me.udLev16_b.Location = New System.Drawing.Point(100, 74)
        Me.udLev16_b.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udLev16_b.Name = "udLev16_b"
        Me.udLev16_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev16_b.TabIndex = 125
        Me.udLev16_b.Tag = "16"
        '
        'Label923
        '
        Me.Label923.AutoSize = True
        Me.Label923.Location = New System.Drawing.Point(4, 76)
        Me.Label923.Name = "Label923"
        Me.Label923.Size = New System.Drawing.Size(94, 13)
        Me.Label923.TabIndex = 126
        Me.Label923.Text = "Mod1 Fine Narrow"
        '
        'udLev5_b
        '
        Me.udLev5_b.Location = New System.Drawing.Point(164, 51)
        Me.udLev5_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev5_b.Name = "udLev5_b"
        Me.udLev5_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev5_b.TabIndex = 124
        Me.udLev5_b.Tag = "5"
        '
        'udLev4_b
        '
        Me.udLev4_b.Location = New System.Drawing.Point(100, 51)
        Me.udLev4_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev4_b.Name = "udLev4_b"
        Me.udLev4_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev4_b.TabIndex = 122
        Me.udLev4_b.Tag = "4"
        '
        'Label924
        '
        Me.Label924.AutoSize = True
        Me.Label924.Location = New System.Drawing.Point(4, 53)
        Me.Label924.Name = "Label924"
        Me.Label924.Size = New System.Drawing.Size(35, 13)
        Me.Label924.TabIndex = 123
        Me.Label924.Text = "DAC1"
        '
        'udLev1_b
        '
        Me.udLev1_b.Location = New System.Drawing.Point(164, 27)
        Me.udLev1_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev1_b.Name = "udLev1_b"
        Me.udLev1_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev1_b.TabIndex = 121
        Me.udLev1_b.Tag = "1"
        '
        'udLev0_b
        '
        Me.udLev0_b.Location = New System.Drawing.Point(100, 27)
        Me.udLev0_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udLev0_b.Name = "udLev0_b"
        Me.udLev0_b.Size = New System.Drawing.Size(58, 20)
        Me.udLev0_b.TabIndex = 119
        Me.udLev0_b.Tag = "0"
        '
        'Label925
        '
        Me.Label925.AutoSize = True
        Me.Label925.Location = New System.Drawing.Point(4, 29)
        Me.Label925.Name = "Label925"
        Me.Label925.Size = New System.Drawing.Size(35, 13)
        Me.Label925.TabIndex = 120
        Me.Label925.Text = "DAC0"
        '
        'GroupBox102
        '
        Me.GroupBox102.Controls.Add(Me.Label926)
        Me.GroupBox102.Controls.Add(Me.Label927)
        Me.GroupBox102.Controls.Add(Me.Label928)
        Me.GroupBox102.Controls.Add(Me.Label929)
        Me.GroupBox102.Controls.Add(Me.txtRX3_b)
        Me.GroupBox102.Controls.Add(Me.txtRX2_b)
        Me.GroupBox102.Controls.Add(Me.txtRX1_b)
        Me.GroupBox102.Controls.Add(Me.txtRX0_b)
        Me.GroupBox102.Controls.Add(Me.txtTX3_b)
        Me.GroupBox102.Controls.Add(Me.txtTX2_b)
        Me.GroupBox102.Controls.Add(Me.txtTX1_b)
        Me.GroupBox102.Controls.Add(Me.txtTX0_b)
        Me.GroupBox102.Controls.Add(Me.cmdSetTimings_b)
        Me.GroupBox102.Controls.Add(Me.Label930)
        Me.GroupBox102.Location = New System.Drawing.Point(350, 298)
        Me.GroupBox102.Name = "GroupBox102"
        Me.GroupBox102.Size = New System.Drawing.Size(107, 152)
        Me.GroupBox102.TabIndex = 118
        Me.GroupBox102.TabStop = False
        Me.GroupBox102.Text = "TX Timings"
        '
        'Label926
        '
        Me.Label926.AutoSize = True
        Me.Label926.Location = New System.Drawing.Point(6, 101)
        Me.Label926.Name = "Label926"
        Me.Label926.Size = New System.Drawing.Size(13, 13)
        Me.Label926.TabIndex = 13
        Me.Label926.Text = "3"
        '
        'Label927
        '
        Me.Label927.AutoSize = True
        Me.Label927.Location = New System.Drawing.Point(6, 78)
        Me.Label927.Name = "Label927"
        Me.Label927.Size = New System.Drawing.Size(13, 13)
        Me.Label927.TabIndex = 12
        Me.Label927.Text = "2"
        '
        'Label928
        '
        Me.Label928.AutoSize = True
        Me.Label928.Location = New System.Drawing.Point(6, 55)
        Me.Label928.Name = "Label928"
        Me.Label928.Size = New System.Drawing.Size(13, 13)
        Me.Label928.TabIndex = 11
        Me.Label928.Text = "1"
        '
        'Label929
        '
        Me.Label929.AutoSize = True
        Me.Label929.Location = New System.Drawing.Point(6, 32)
        Me.Label929.Name = "Label929"
        Me.Label929.Size = New System.Drawing.Size(13, 13)
        Me.Label929.TabIndex = 10
        Me.Label929.Text = "0"
        '
        'txtRX3_b
        '
        Me.txtRX3_b.Location = New System.Drawing.Point(62, 98)
        Me.txtRX3_b.Name = "txtRX3_b"
        Me.txtRX3_b.Size = New System.Drawing.Size(25, 20)
        Me.txtRX3_b.TabIndex = 9
        '
        'txtRX2_b
        '
        Me.txtRX2_b.Location = New System.Drawing.Point(62, 75)
        Me.txtRX2_b.Name = "txtRX2_b"
        Me.txtRX2_b.Size = New System.Drawing.Size(25, 20)
        Me.txtRX2_b.TabIndex = 8
        '
        'txtRX1_b
        '
        Me.txtRX1_b.Location = New System.Drawing.Point(62, 52)
        Me.txtRX1_b.Name = "txtRX1_b"
        Me.txtRX1_b.Size = New System.Drawing.Size(25, 20)
        Me.txtRX1_b.TabIndex = 7
        '
        'txtRX0_b
        '
        Me.txtRX0_b.Location = New System.Drawing.Point(62, 29)
        Me.txtRX0_b.Name = "txtRX0_b"
        Me.txtRX0_b.Size = New System.Drawing.Size(25, 20)
        Me.txtRX0_b.TabIndex = 6
        '
        'txtTX3_b
        '
        Me.txtTX3_b.Location = New System.Drawing.Point(25, 98)
        Me.txtTX3_b.Name = "txtTX3_b"
        Me.txtTX3_b.Size = New System.Drawing.Size(25, 20)
        Me.txtTX3_b.TabIndex = 5
        '
        'txtTX2_b
        '
        Me.txtTX2_b.Location = New System.Drawing.Point(25, 75)
        Me.txtTX2_b.Name = "txtTX2_b"
        Me.txtTX2_b.Size = New System.Drawing.Size(25, 20)
        Me.txtTX2_b.TabIndex = 4
        '
        'txtTX1_b
        '
        Me.txtTX1_b.Location = New System.Drawing.Point(25, 52)
        Me.txtTX1_b.Name = "txtTX1_b"
        Me.txtTX1_b.Size = New System.Drawing.Size(25, 20)
        Me.txtTX1_b.TabIndex = 3
        '
        'txtTX0_b
        '
        Me.txtTX0_b.Location = New System.Drawing.Point(25, 29)
        Me.txtTX0_b.Name = "txtTX0_b"
        Me.txtTX0_b.Size = New System.Drawing.Size(25, 20)
        Me.txtTX0_b.TabIndex = 2
        '
        'cmdSetTimings_b
        '
        Me.cmdSetTimings_b.Location = New System.Drawing.Point(8, 120)
        Me.cmdSetTimings_b.Name = "cmdSetTimings_b"
        Me.cmdSetTimings_b.Size = New System.Drawing.Size(93, 23)
        Me.cmdSetTimings_b.TabIndex = 1
        Me.cmdSetTimings_b.Text = "Set Timings"
        Me.cmdSetTimings_b.UseVisualStyleBackColor = True
        '
        'Label930
        '
        Me.Label930.AutoSize = True
        Me.Label930.Location = New System.Drawing.Point(21, 15)
        Me.Label930.Name = "Label930"
        Me.Label930.Size = New System.Drawing.Size(77, 13)
        Me.Label930.TabIndex = 0
        Me.Label930.Text = "To TX   To RX"
        '
        'chkUseRSSIMute_b
        '
        Me.chkUseRSSIMute_b.AutoSize = True
        Me.chkUseRSSIMute_b.Location = New System.Drawing.Point(350, 277)
        Me.chkUseRSSIMute_b.Name = "chkUseRSSIMute_b"
        Me.chkUseRSSIMute_b.Size = New System.Drawing.Size(78, 17)
        Me.chkUseRSSIMute_b.TabIndex = 117
        Me.chkUseRSSIMute_b.Text = "RSSI Mute"
        Me.chkUseRSSIMute_b.UseVisualStyleBackColor = True
        '
        'chkSetLow_b
        '
        Me.chkSetLow_b.AutoSize = True
        Me.chkSetLow_b.Location = New System.Drawing.Point(258, 214)
        Me.chkSetLow_b.Name = "chkSetLow_b"
        Me.chkSetLow_b.Size = New System.Drawing.Size(90, 17)
        Me.chkSetLow_b.TabIndex = 115
        Me.chkSetLow_b.Text = "Auto Rev Set"
        Me.chkSetLow_b.UseVisualStyleBackColor = True
        '
        'cmdReversePowerAlarm_b
        '
        Me.cmdReversePowerAlarm_b.Location = New System.Drawing.Point(258, 188)
        Me.cmdReversePowerAlarm_b.Name = "cmdReversePowerAlarm_b"
        Me.cmdReversePowerAlarm_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdReversePowerAlarm_b.TabIndex = 114
        Me.cmdReversePowerAlarm_b.Text = "Set TX Rev Alarm"
        Me.cmdReversePowerAlarm_b.UseVisualStyleBackColor = True
        '
        'cmdSetPowerAlarm_b
        '
        Me.cmdSetPowerAlarm_b.Location = New System.Drawing.Point(258, 165)
        Me.cmdSetPowerAlarm_b.Name = "cmdSetPowerAlarm_b"
        Me.cmdSetPowerAlarm_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdSetPowerAlarm_b.TabIndex = 113
        Me.cmdSetPowerAlarm_b.Text = "Set TX Low Alarm"
        Me.cmdSetPowerAlarm_b.UseVisualStyleBackColor = True
        '
        'picTXLow_b
        '
        Me.picTXLow_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTXLow_b.Location = New System.Drawing.Point(320, 150)
        Me.picTXLow_b.Name = "picTXLow_b"
        Me.picTXLow_b.Size = New System.Drawing.Size(24, 13)
        Me.picTXLow_b.TabIndex = 109
        Me.picTXLow_b.TabStop = False
        '
        'Label931
        '
        Me.Label931.AutoSize = True
        Me.Label931.Location = New System.Drawing.Point(263, 150)
        Me.Label931.Name = "Label931"
        Me.Label931.Size = New System.Drawing.Size(56, 13)
        Me.Label931.TabIndex = 112
        Me.Label931.Text = "Low Alarm"
        '
        'Label932
        '
        Me.Label932.AutoSize = True
        Me.Label932.Location = New System.Drawing.Point(263, 135)
        Me.Label932.Name = "Label932"
        Me.Label932.Size = New System.Drawing.Size(56, 13)
        Me.Label932.TabIndex = 111
        Me.Label932.Text = "Rev Alarm"
        '
        'Label933
        '
        Me.Label933.AutoSize = True
        Me.Label933.Location = New System.Drawing.Point(263, 120)
        Me.Label933.Name = "Label933"
        Me.Label933.Size = New System.Drawing.Size(49, 13)
        Me.Label933.TabIndex = 110
        Me.Label933.Text = "TX State"
        '
        'picTXReverse_b
        '
        Me.picTXReverse_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTXReverse_b.Location = New System.Drawing.Point(320, 135)
        Me.picTXReverse_b.Name = "picTXReverse_b"
        Me.picTXReverse_b.Size = New System.Drawing.Size(24, 13)
        Me.picTXReverse_b.TabIndex = 108
        Me.picTXReverse_b.TabStop = False
        '
        'picTX_b
        '
        Me.picTX_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTX_b.Location = New System.Drawing.Point(320, 120)
        Me.picTX_b.Name = "picTX_b"
        Me.picTX_b.Size = New System.Drawing.Size(24, 13)
        Me.picTX_b.TabIndex = 107
        Me.picTX_b.TabStop = False
        '
        'Label934
        '
        Me.Label934.AutoSize = True
        Me.Label934.Location = New System.Drawing.Point(263, 99)
        Me.Label934.Name = "Label934"
        Me.Label934.Size = New System.Drawing.Size(51, 13)
        Me.Label934.TabIndex = 106
        Me.Label934.Text = "Fwd Limit"
        '
        'Label935
        '
        Me.Label935.AutoSize = True
        Me.Label935.Location = New System.Drawing.Point(263, 77)
        Me.Label935.Name = "Label935"
        Me.Label935.Size = New System.Drawing.Size(57, 13)
        Me.Label935.TabIndex = 105
        Me.Label935.Text = "Fwd Value"
        '
        'Label936
        '
        Me.Label936.AutoSize = True
        Me.Label936.Location = New System.Drawing.Point(263, 55)
        Me.Label936.Name = "Label936"
        Me.Label936.Size = New System.Drawing.Size(51, 13)
        Me.Label936.TabIndex = 104
        Me.Label936.Text = "Rev Limit"
        '
        'Label937
        '
        Me.Label937.AutoSize = True
        Me.Label937.Location = New System.Drawing.Point(263, 33)
        Me.Label937.Name = "Label937"
        Me.Label937.Size = New System.Drawing.Size(57, 13)
        Me.Label937.TabIndex = 103
        Me.Label937.Text = "Rev Value"
        '
        'txtLowPower_b
        '
        Me.txtLowPower_b.Location = New System.Drawing.Point(320, 96)
        Me.txtLowPower_b.Name = "txtLowPower_b"
        Me.txtLowPower_b.Size = New System.Drawing.Size(41, 20)
        Me.txtLowPower_b.TabIndex = 102
        '
        'txtPower_b
        '
        Me.txtPower_b.Location = New System.Drawing.Point(320, 74)
        Me.txtPower_b.Name = "txtPower_b"
        Me.txtPower_b.Size = New System.Drawing.Size(41, 20)
        Me.txtPower_b.TabIndex = 101
        '
        'txtFault_b
        '
        Me.txtFault_b.Location = New System.Drawing.Point(320, 52)
        Me.txtFault_b.Name = "txtFault_b"
        Me.txtFault_b.Size = New System.Drawing.Size(41, 20)
        Me.txtFault_b.TabIndex = 100
        '
        'txtAlarm_b
        '
        Me.txtAlarm_b.Location = New System.Drawing.Point(320, 30)
        Me.txtAlarm_b.Name = "txtAlarm_b"
        Me.txtAlarm_b.Size = New System.Drawing.Size(41, 20)
        Me.txtAlarm_b.TabIndex = 52
        '
        'txtRSSI_b
        '
        Me.txtRSSI_b.Location = New System.Drawing.Point(286, 275)
        Me.txtRSSI_b.Name = "txtRSSI_b"
        Me.txtRSSI_b.Size = New System.Drawing.Size(58, 20)
        Me.txtRSSI_b.TabIndex = 99
        '
        'Label938
        '
        Me.Label938.AutoSize = True
        Me.Label938.Location = New System.Drawing.Point(222, 278)
        Me.Label938.Name = "Label938"
        Me.Label938.Size = New System.Drawing.Size(61, 13)
        Me.Label938.TabIndex = 98
        Me.Label938.Text = "RSSI Level"
        '
        'Label939
        '
        Me.Label939.AutoSize = True
        Me.Label939.Location = New System.Drawing.Point(191, 256)
        Me.Label939.Name = "Label939"
        Me.Label939.Size = New System.Drawing.Size(88, 13)
        Me.Label939.TabIndex = 97
        Me.Label939.Text = "RSSI Mute Close"
        '
        'Label940
        '
        Me.Label940.AutoSize = True
        Me.Label940.Location = New System.Drawing.Point(191, 232)
        Me.Label940.Name = "Label940"
        Me.Label940.Size = New System.Drawing.Size(88, 13)
        Me.Label940.TabIndex = 96
        Me.Label940.Text = "RSSI Mute Open"
        '
        'udMuteRSSIHigh_b
        '
        Me.udMuteRSSIHigh_b.Location = New System.Drawing.Point(286, 230)
        Me.udMuteRSSIHigh_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udMuteRSSIHigh_b.Name = "udMuteRSSIHigh_b"
        Me.udMuteRSSIHigh_b.Size = New System.Drawing.Size(58, 20)
        Me.udMuteRSSIHigh_b.TabIndex = 95
        '
        'udMuteRSSILow_b
        '
        Me.udMuteRSSILow_b.Location = New System.Drawing.Point(286, 254)
        Me.udMuteRSSILow_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udMuteRSSILow_b.Name = "udMuteRSSILow_b"
        Me.udMuteRSSILow_b.Size = New System.Drawing.Size(58, 20)
        Me.udMuteRSSILow_b.TabIndex = 94
        '
        'lblToneDecode_b
        '
        Me.lblToneDecode_b.AutoSize = True
        Me.lblToneDecode_b.ForeColor = System.Drawing.Color.Red
        Me.lblToneDecode_b.Location = New System.Drawing.Point(23, 282)
        Me.lblToneDecode_b.Name = "lblToneDecode_b"
        Me.lblToneDecode_b.Size = New System.Drawing.Size(79, 13)
        Me.lblToneDecode_b.TabIndex = 93
        Me.lblToneDecode_b.Text = "Tone Decoded"
        '
        'cboCTCSS_b
        '
        Me.cboCTCSS_b.FormattingEnabled = True
        Me.cboCTCSS_b.Items.AddRange(New Object() {"0", "67", "69.3", "71.9", "74.4", "77", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100", "103.5", "107.2", "110.9", "114.8", "118.8", "123", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "162.2", "167.9", "173.8", "179.9", "186.2", "192.8", "203.5", "210.7", "218.1", "225.7", "233.6", "241.8", "250.3", "254.1"})
        Me.cboCTCSS_b.Location = New System.Drawing.Point(124, 228)
        Me.cboCTCSS_b.Name = "cboCTCSS_b"
        Me.cboCTCSS_b.Size = New System.Drawing.Size(64, 21)
        Me.cboCTCSS_b.TabIndex = 92
        '
        'Label943
        '
        Me.Label943.AutoSize = True
        Me.Label943.Location = New System.Drawing.Point(126, 143)
        Me.Label943.Name = "Label943"
        Me.Label943.Size = New System.Drawing.Size(67, 13)
        Me.Label943.TabIndex = 87
        Me.Label943.Text = "TX High Pwr"
        '
        'Label946
        '
        Me.Label946.AutoSize = True
        Me.Label946.Location = New System.Drawing.Point(127, 121)
        Me.Label946.Name = "Label946"
        Me.Label946.Size = New System.Drawing.Size(49, 13)
        Me.Label946.TabIndex = 84
        Me.Label946.Text = "RX Mute"
        '
        'Label947
        '
        Me.Label947.AutoSize = True
        Me.Label947.Location = New System.Drawing.Point(126, 99)
        Me.Label947.Name = "Label947"
        Me.Label947.Size = New System.Drawing.Size(63, 13)
        Me.Label947.TabIndex = 83
        Me.Label947.Text = "Ext In Level"
        '
        'Label948
        '
        Me.Label948.AutoSize = True
        Me.Label948.Location = New System.Drawing.Point(127, 77)
        Me.Label948.Name = "Label948"
        Me.Label948.Size = New System.Drawing.Size(50, 13)
        Me.Label948.TabIndex = 82
        Me.Label948.Text = "TT Level"
        '
        'Label949
        '
        Me.Label949.AutoSize = True
        Me.Label949.Location = New System.Drawing.Point(127, 33)
        Me.Label949.Name = "Label949"
        Me.Label949.Size = New System.Drawing.Size(57, 13)
        Me.Label949.TabIndex = 81
        Me.Label949.Text = "RX Line In"
        '
        'Label950
        '
        Me.Label950.AutoSize = True
        Me.Label950.Location = New System.Drawing.Point(127, 55)
        Me.Label950.Name = "Label950"
        Me.Label950.Size = New System.Drawing.Size(64, 13)
        Me.Label950.TabIndex = 80
        Me.Label950.Text = "TX Line Out"
        '
        'udSet4_b
        '
        Me.udSet4_b.Location = New System.Drawing.Point(199, 140)
        Me.udSet4_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet4_b.Name = "udSet4_b"
        Me.udSet4_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet4_b.TabIndex = 78
        Me.udSet4_b.Tag = "4"
        '
        'udSet5_b
        '
        Me.udSet5_b.Location = New System.Drawing.Point(199, 118)
        Me.udSet5_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet5_b.Name = "udSet5_b"
        Me.udSet5_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet5_b.TabIndex = 75
        Me.udSet5_b.Tag = "5"
        '
        'udSet3_b
        '
        Me.udSet3_b.Location = New System.Drawing.Point(199, 96)
        Me.udSet3_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet3_b.Name = "udSet3_b"
        Me.udSet3_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet3_b.TabIndex = 74
        Me.udSet3_b.Tag = "3"
        '
        'udSet2_b
        '
        Me.udSet2_b.Location = New System.Drawing.Point(199, 74)
        Me.udSet2_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet2_b.Name = "udSet2_b"
        Me.udSet2_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet2_b.TabIndex = 73
        Me.udSet2_b.Tag = "2"
        '
        'udSet1_b
        '
        Me.udSet1_b.Location = New System.Drawing.Point(199, 52)
        Me.udSet1_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet1_b.Name = "udSet1_b"
        Me.udSet1_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet1_b.TabIndex = 72
        Me.udSet1_b.Tag = "1"
        '
        'udSet0_b
        '
        Me.udSet0_b.Location = New System.Drawing.Point(199, 30)
        Me.udSet0_b.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udSet0_b.Name = "udSet0_b"
        Me.udSet0_b.Size = New System.Drawing.Size(58, 20)
        Me.udSet0_b.TabIndex = 71
        Me.udSet0_b.Tag = "0"
        '
        'cmdRXLineAFEnable_b
        '
        Me.cmdRXLineAFEnable_b.Location = New System.Drawing.Point(6, 377)
        Me.cmdRXLineAFEnable_b.Name = "cmdRXLineAFEnable_b"
        Me.cmdRXLineAFEnable_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdRXLineAFEnable_b.TabIndex = 70
        Me.cmdRXLineAFEnable_b.Text = "RX Line AF"
        Me.cmdRXLineAFEnable_b.UseVisualStyleBackColor = True
        '
        'cmdAFLock_b
        '
        Me.cmdAFLock_b.Location = New System.Drawing.Point(6, 352)
        Me.cmdAFLock_b.Name = "cmdAFLock_b"
        Me.cmdAFLock_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdAFLock_b.TabIndex = 68
        Me.cmdAFLock_b.Text = "AF Lock"
        Me.cmdAFLock_b.UseVisualStyleBackColor = True
        '
        'cmdTT_b
        '
        Me.cmdTT_b.Location = New System.Drawing.Point(6, 327)
        Me.cmdTT_b.Name = "cmdTT_b"
        Me.cmdTT_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdTT_b.TabIndex = 67
        Me.cmdTT_b.Text = "Talk Through"
        Me.cmdTT_b.UseVisualStyleBackColor = True
        '
        'cmdModOff_b
        '
        Me.cmdModOff_b.Location = New System.Drawing.Point(6, 302)
        Me.cmdModOff_b.Name = "cmdModOff_b"
        Me.cmdModOff_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdModOff_b.TabIndex = 66
        Me.cmdModOff_b.Text = "Mod Off"
        Me.cmdModOff_b.UseVisualStyleBackColor = True
        '
        'udChannel_b
        '
        Me.udChannel_b.Location = New System.Drawing.Point(243, 3)
        Me.udChannel_b.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udChannel_b.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udChannel_b.Name = "udChannel_b"
        Me.udChannel_b.Size = New System.Drawing.Size(58, 20)
        Me.udChannel_b.TabIndex = 65
        Me.udChannel_b.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdSetChannel_b
        '
        Me.cmdSetChannel_b.Location = New System.Drawing.Point(126, 2)
        Me.cmdSetChannel_b.Name = "cmdSetChannel_b"
        Me.cmdSetChannel_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdSetChannel_b.TabIndex = 63
        Me.cmdSetChannel_b.Text = "Set Channel Number"
        Me.cmdSetChannel_b.UseVisualStyleBackColor = True
        '
        'cmdCTCSS_b
        '
        Me.cmdCTCSS_b.Location = New System.Drawing.Point(6, 227)
        Me.cmdCTCSS_b.Name = "cmdCTCSS_b"
        Me.cmdCTCSS_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdCTCSS_b.TabIndex = 61
        Me.cmdCTCSS_b.Text = "Send CTCSS"
        Me.cmdCTCSS_b.UseVisualStyleBackColor = True
        '
        'cmdTonesOff_b
        '
        Me.cmdTonesOff_b.Location = New System.Drawing.Point(6, 202)
        Me.cmdTonesOff_b.Name = "cmdTonesOff_b"
        Me.cmdTonesOff_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdTonesOff_b.TabIndex = 60
        Me.cmdTonesOff_b.Text = "Tones Off"
        Me.cmdTonesOff_b.UseVisualStyleBackColor = True
        '
        'cmdFFSK0_b
        '
        Me.cmdFFSK0_b.Location = New System.Drawing.Point(6, 177)
        Me.cmdFFSK0_b.Name = "cmdFFSK0_b"
        Me.cmdFFSK0_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdFFSK0_b.TabIndex = 59
        Me.cmdFFSK0_b.Text = "FFSK 0's"
        Me.cmdFFSK0_b.UseVisualStyleBackColor = True
        '
        'cmdFFSK1_b
        '
        Me.cmdFFSK1_b.Location = New System.Drawing.Point(6, 152)
        Me.cmdFFSK1_b.Name = "cmdFFSK1_b"
        Me.cmdFFSK1_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdFFSK1_b.TabIndex = 58
        Me.cmdFFSK1_b.Text = "FFSK 1's"
        Me.cmdFFSK1_b.UseVisualStyleBackColor = True
        '
        'cmdFFSKBr_b
        '
        Me.cmdFFSKBr_b.Location = New System.Drawing.Point(6, 127)
        Me.cmdFFSKBr_b.Name = "cmdFFSKBr_b"
        Me.cmdFFSKBr_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdFFSKBr_b.TabIndex = 57
        Me.cmdFFSKBr_b.Text = "FFSK Revs"
        Me.cmdFFSKBr_b.UseVisualStyleBackColor = True
        '
        'cmdFFSKOff_b
        '
        Me.cmdFFSKOff_b.Location = New System.Drawing.Point(6, 102)
        Me.cmdFFSKOff_b.Name = "cmdFFSKOff_b"
        Me.cmdFFSKOff_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdFFSKOff_b.TabIndex = 56
        Me.cmdFFSKOff_b.Text = "FFSK Off"
        Me.cmdFFSKOff_b.UseVisualStyleBackColor = True
        '
        'cmdTXOff_b
        '
        Me.cmdTXOff_b.Location = New System.Drawing.Point(6, 77)
        Me.cmdTXOff_b.Name = "cmdTXOff_b"
        Me.cmdTXOff_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdTXOff_b.TabIndex = 55
        Me.cmdTXOff_b.Text = "TX Off"
        Me.cmdTXOff_b.UseVisualStyleBackColor = True
        '
        'cmdTXOn_b
        '
        Me.cmdTXOn_b.Location = New System.Drawing.Point(6, 52)
        Me.cmdTXOn_b.Name = "cmdTXOn_b"
        Me.cmdTXOn_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdTXOn_b.TabIndex = 54
        Me.cmdTXOn_b.Text = "TX On"
        Me.cmdTXOn_b.UseVisualStyleBackColor = True
        '
        'cmdExitServiceMode_b
        '
        Me.cmdExitServiceMode_b.Location = New System.Drawing.Point(6, 27)
        Me.cmdExitServiceMode_b.Name = "cmdExitServiceMode_b"
        Me.cmdExitServiceMode_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdExitServiceMode_b.TabIndex = 53
        Me.cmdExitServiceMode_b.Text = "Exit Service Mode"
        Me.cmdExitServiceMode_b.UseVisualStyleBackColor = True
        '
        'cmdEnterService_b
        '
        Me.cmdEnterService_b.Location = New System.Drawing.Point(6, 2)
        Me.cmdEnterService_b.Name = "cmdEnterService_b"
        Me.cmdEnterService_b.Size = New System.Drawing.Size(114, 23)
        Me.cmdEnterService_b.TabIndex = 52
        Me.cmdEnterService_b.Text = "Enter Service Mode"
        Me.cmdEnterService_b.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdWriteTuneToDisk)
        Me.TabPage1.Controls.Add(Me.cmdReadTuneFromDisk)
        Me.TabPage1.Controls.Add(Me.cmdWriteTuneToRadio)
        Me.TabPage1.Controls.Add(Me.cmdReadTuneFromRadio)
        Me.TabPage1.Controls.Add(Me.udNow)
        Me.TabPage1.Controls.Add(Me.fl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(760, 474)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "RX Tune"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdWriteTuneToDisk
        '
        Me.cmdWriteTuneToDisk.Location = New System.Drawing.Point(284, 370)
        Me.cmdWriteTuneToDisk.Name = "cmdWriteTuneToDisk"
        Me.cmdWriteTuneToDisk.Size = New System.Drawing.Size(119, 23)
        Me.cmdWriteTuneToDisk.TabIndex = 14
        Me.cmdWriteTuneToDisk.Text = "Write to Disk"
        Me.cmdWriteTuneToDisk.UseVisualStyleBackColor = True
        '
        'cmdReadTuneFromDisk
        '
        Me.cmdReadTuneFromDisk.Location = New System.Drawing.Point(284, 341)
        Me.cmdReadTuneFromDisk.Name = "cmdReadTuneFromDisk"
        Me.cmdReadTuneFromDisk.Size = New System.Drawing.Size(119, 23)
        Me.cmdReadTuneFromDisk.TabIndex = 13
        Me.cmdReadTuneFromDisk.Text = "Read from Disk"
        Me.cmdReadTuneFromDisk.UseVisualStyleBackColor = True
        '
        'cmdWriteTuneToRadio
        '
        Me.cmdWriteTuneToRadio.Location = New System.Drawing.Point(143, 370)
        Me.cmdWriteTuneToRadio.Name = "cmdWriteTuneToRadio"
        Me.cmdWriteTuneToRadio.Size = New System.Drawing.Size(119, 23)
        Me.cmdWriteTuneToRadio.TabIndex = 12
        Me.cmdWriteTuneToRadio.Text = "Write to Radio"
        Me.cmdWriteTuneToRadio.UseVisualStyleBackColor = True
        '
        'cmdReadTuneFromRadio
        '
        Me.cmdReadTuneFromRadio.Location = New System.Drawing.Point(143, 341)
        Me.cmdReadTuneFromRadio.Name = "cmdReadTuneFromRadio"
        Me.cmdReadTuneFromRadio.Size = New System.Drawing.Size(119, 23)
        Me.cmdReadTuneFromRadio.TabIndex = 11
        Me.cmdReadTuneFromRadio.Text = "Read from radio"
        Me.cmdReadTuneFromRadio.UseVisualStyleBackColor = True
        '
        'udNow
        '
        Me.udNow.Location = New System.Drawing.Point(33, 341)
        Me.udNow.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udNow.Name = "udNow"
        Me.udNow.Size = New System.Drawing.Size(75, 20)
        Me.udNow.TabIndex = 10
        '
        'fl
        '
        Me.fl.AllowUserToAddRows = False
        Me.fl.AllowUserToDeleteRows = False
        Me.fl.AutoRedraw = True
        Me.fl.BackColorFrozen = System.Drawing.Color.Empty
        Me.fl.ColCount = 32
        Me.fl.CurrentColIndex = 3
        Me.fl.CurrentRowIndex = 1
        Me.fl.DefaultColWidth = 40
        Me.fl.EditSelectedText = Nothing
        Me.fl.EditSelectionLength = 0
        Me.fl.EditSelectionStart = 0
        Me.fl.EditText = Nothing
        Me.fl.FixedCols = 3
        Me.fl.ForeColorFixed = System.Drawing.Color.Empty
        Me.fl.ForeColorFrozen = System.Drawing.Color.Empty
        Me.fl.FormatProvider = New System.Globalization.CultureInfo("en-GB")
        Me.fl.LanguageConfig = Nothing
        Me.fl.LeftCol = 3
        Me.fl.LicenseKey = Nothing
        Me.fl.Location = New System.Drawing.Point(9, 12)
        Me.fl.Name = "fl"
        Me.fl.RowCount = 13
        Me.fl.ScrollBars = MstGrid.ScrollBars.Horizontal
        Me.fl.Size = New System.Drawing.Size(748, 296)
        Me.fl.TabIndex = 9
        Me.fl.ThemeCustomColorFrom = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.fl.ThemeCustomColorTo = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.fl.TopRow = 1
        '
        'frmAlignKF510_b
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.tc510BAlign)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlignKF510_b"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tc510BAlign.ResumeLayout(False)
        Me.TabPage40.ResumeLayout(False)
        Me.TabPage40.PerformLayout()
        CType(Me.udLowDev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udHiDev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet6_b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIO_b.ResumeLayout(False)
        Me.gbIO_b.PerformLayout()
        CType(Me.picIO0_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO1_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO2_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO3_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO4_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO5_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO6_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO7_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO8_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO9_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO10_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO11_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO12_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO13_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO14_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIO15_b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAnalog_b.ResumeLayout(False)
        Me.gbAnalog_b.PerformLayout()
        CType(Me.udLev41_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev61_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev57_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev53_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev52_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev65_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev64_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev49_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev45_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev40_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev37_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev29_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev28_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev24_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev20_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev17_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev16_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev5_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev4_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev1_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udLev0_b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox102.ResumeLayout(False)
        Me.GroupBox102.PerformLayout()
        CType(Me.picTXLow_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTXReverse_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTX_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMuteRSSIHigh_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMuteRSSILow_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet4_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet5_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet3_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet2_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet1_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSet0_b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udChannel_b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.udNow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
