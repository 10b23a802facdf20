<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlignKF510_n
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Friend WithEvents tc510Align As System.Windows.Forms.TabControl
	Friend WithEvents TabPage29 As System.Windows.Forms.TabPage
	Friend WithEvents lblRssiMuteclose_n As System.Windows.Forms.Label
	Friend WithEvents udMuteRSSILow_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblRssiMuteOpen_n As System.Windows.Forms.Label
	Friend WithEvents udMuteRSSIHigh_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label944 As System.Windows.Forms.Label
	Friend WithEvents udTXPower_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents cmdBandwidth_n As System.Windows.Forms.Button
	Friend WithEvents cmdSetSer_n As System.Windows.Forms.Button
	Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
	Friend WithEvents Label941 As System.Windows.Forms.Label
	Friend WithEvents cboSelcall_n As System.Windows.Forms.ComboBox
	Friend WithEvents cboDCS_n As System.Windows.Forms.ComboBox
	Friend WithEvents cmdSelcall_n As System.Windows.Forms.Button
	Friend WithEvents cmdDCS_n As System.Windows.Forms.Button
	Friend WithEvents GroupBox101 As System.Windows.Forms.GroupBox
	Friend WithEvents Label969 As System.Windows.Forms.Label
	Friend WithEvents Label970 As System.Windows.Forms.Label
	Friend WithEvents Label971 As System.Windows.Forms.Label
	Friend WithEvents Label972 As System.Windows.Forms.Label
	Friend WithEvents txtRX3_n As System.Windows.Forms.TextBox
	Friend WithEvents txtRX2_n As System.Windows.Forms.TextBox
	Friend WithEvents txtRX1_n As System.Windows.Forms.TextBox
	Friend WithEvents txtRX0_n As System.Windows.Forms.TextBox
	Friend WithEvents txtTX3_n As System.Windows.Forms.TextBox
	Friend WithEvents txtTX2_n As System.Windows.Forms.TextBox
	Friend WithEvents txtTX1_n As System.Windows.Forms.TextBox
	Friend WithEvents txtTX0_n As System.Windows.Forms.TextBox
	Friend WithEvents cmdSetTimings_n As System.Windows.Forms.Button
	Friend WithEvents Label973 As System.Windows.Forms.Label
	Friend WithEvents chkUseRSSIMute_n As System.Windows.Forms.CheckBox
	Friend WithEvents chkSetLow_n As System.Windows.Forms.CheckBox
	Friend WithEvents cmdReversePowerAlarm_n As System.Windows.Forms.Button
	Friend WithEvents cmdSetPowerAlarm_n As System.Windows.Forms.Button
	Friend WithEvents picAlarm2_n As System.Windows.Forms.PictureBox
	Friend WithEvents Label974 As System.Windows.Forms.Label
	Friend WithEvents Label975 As System.Windows.Forms.Label
	Friend WithEvents Label976 As System.Windows.Forms.Label
	Friend WithEvents picAlarm1_n As System.Windows.Forms.PictureBox
	Friend WithEvents picAlarm0_n As System.Windows.Forms.PictureBox
	Friend WithEvents Label977 As System.Windows.Forms.Label
	Friend WithEvents Label978 As System.Windows.Forms.Label
	Friend WithEvents Label979 As System.Windows.Forms.Label
	Friend WithEvents Label980 As System.Windows.Forms.Label
	Friend WithEvents txtLowPower_n As System.Windows.Forms.TextBox
	Friend WithEvents txtPower_n As System.Windows.Forms.TextBox
	Friend WithEvents txtFault_n As System.Windows.Forms.TextBox
	Friend WithEvents txtAlarm_n As System.Windows.Forms.TextBox
	Friend WithEvents txtRSSI_n As System.Windows.Forms.TextBox
	Friend WithEvents Label981 As System.Windows.Forms.Label
	Friend WithEvents lblDecode_n As System.Windows.Forms.Label
	Friend WithEvents cboCTCSS_n As System.Windows.Forms.ComboBox
	Friend WithEvents Label986 As System.Windows.Forms.Label
	Friend WithEvents Label988 As System.Windows.Forms.Label
	Friend WithEvents Label990 As System.Windows.Forms.Label
	Friend WithEvents udSqPot_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents udVol2_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents udVol1_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents cmdRing_n As System.Windows.Forms.Button
	Friend WithEvents cmdAFLock_n As System.Windows.Forms.Button
	Friend WithEvents cmdTT_n As System.Windows.Forms.Button
	Friend WithEvents cmdModOff_n As System.Windows.Forms.Button
	Friend WithEvents udChannel_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents cmdB_n As System.Windows.Forms.Button
	Friend WithEvents cmdCTCSS_n As System.Windows.Forms.Button
	Friend WithEvents cmdTonesOff_n As System.Windows.Forms.Button
	Friend WithEvents cmdFFSK0_n As System.Windows.Forms.Button
	Friend WithEvents cmdFFSK1_n As System.Windows.Forms.Button
	Friend WithEvents cmdFFSKBr_n As System.Windows.Forms.Button
	Friend WithEvents cmdFFSKOff_n As System.Windows.Forms.Button
	Friend WithEvents cmdTXOff_n As System.Windows.Forms.Button
	Friend WithEvents cmdTXOn_n As System.Windows.Forms.Button
	Friend WithEvents cmdExitServiceMode_n As System.Windows.Forms.Button
	Friend WithEvents cmdEnterService_n As System.Windows.Forms.Button
	Friend WithEvents udTONEMODHigh_n As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblTXDev_n As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdBeacon1 As System.Windows.Forms.Button
	Friend WithEvents cmdStopTones As System.Windows.Forms.Button
	Friend WithEvents cmdBeacon0 As System.Windows.Forms.Button
	Friend WithEvents chkLowLevelTones As System.Windows.Forms.CheckBox
	Friend WithEvents cmdEOT As System.Windows.Forms.Button
	Friend WithEvents cmdTest As System.Windows.Forms.Button
	Friend WithEvents lb As System.Windows.Forms.ListBox
	Friend WithEvents udTONEMODLow_n As System.Windows.Forms.NumericUpDown
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.tc510Align = New System.Windows.Forms.TabControl
		Me.TabPage29 = New System.Windows.Forms.TabPage
		Me.udTONEMODLow_n = New System.Windows.Forms.NumericUpDown
		Me.lb = New System.Windows.Forms.ListBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.cmdBeacon1 = New System.Windows.Forms.Button
		Me.cmdStopTones = New System.Windows.Forms.Button
		Me.cmdBeacon0 = New System.Windows.Forms.Button
		Me.chkLowLevelTones = New System.Windows.Forms.CheckBox
		Me.cmdEOT = New System.Windows.Forms.Button
		Me.cmdTest = New System.Windows.Forms.Button
		Me.lblRssiMuteclose_n = New System.Windows.Forms.Label
		Me.udMuteRSSILow_n = New System.Windows.Forms.NumericUpDown
		Me.lblRssiMuteOpen_n = New System.Windows.Forms.Label
		Me.udMuteRSSIHigh_n = New System.Windows.Forms.NumericUpDown
		Me.Label944 = New System.Windows.Forms.Label
		Me.udTXPower_n = New System.Windows.Forms.NumericUpDown
		Me.cmdBandwidth_n = New System.Windows.Forms.Button
		Me.cmdSetSer_n = New System.Windows.Forms.Button
		Me.TextBox19 = New System.Windows.Forms.TextBox
		Me.Label941 = New System.Windows.Forms.Label
		Me.cboSelcall_n = New System.Windows.Forms.ComboBox
		Me.cboDCS_n = New System.Windows.Forms.ComboBox
		Me.cmdSelcall_n = New System.Windows.Forms.Button
		Me.cmdDCS_n = New System.Windows.Forms.Button
		Me.GroupBox101 = New System.Windows.Forms.GroupBox
		Me.Label969 = New System.Windows.Forms.Label
		Me.Label970 = New System.Windows.Forms.Label
		Me.Label971 = New System.Windows.Forms.Label
		Me.Label972 = New System.Windows.Forms.Label
		Me.txtRX3_n = New System.Windows.Forms.TextBox
		Me.txtRX2_n = New System.Windows.Forms.TextBox
		Me.txtRX1_n = New System.Windows.Forms.TextBox
		Me.txtRX0_n = New System.Windows.Forms.TextBox
		Me.txtTX3_n = New System.Windows.Forms.TextBox
		Me.txtTX2_n = New System.Windows.Forms.TextBox
		Me.txtTX1_n = New System.Windows.Forms.TextBox
		Me.txtTX0_n = New System.Windows.Forms.TextBox
		Me.cmdSetTimings_n = New System.Windows.Forms.Button
		Me.Label973 = New System.Windows.Forms.Label
		Me.chkUseRSSIMute_n = New System.Windows.Forms.CheckBox
		Me.chkSetLow_n = New System.Windows.Forms.CheckBox
		Me.cmdReversePowerAlarm_n = New System.Windows.Forms.Button
		Me.cmdSetPowerAlarm_n = New System.Windows.Forms.Button
		Me.picAlarm2_n = New System.Windows.Forms.PictureBox
		Me.Label974 = New System.Windows.Forms.Label
		Me.Label975 = New System.Windows.Forms.Label
		Me.Label976 = New System.Windows.Forms.Label
		Me.picAlarm1_n = New System.Windows.Forms.PictureBox
		Me.picAlarm0_n = New System.Windows.Forms.PictureBox
		Me.Label977 = New System.Windows.Forms.Label
		Me.Label978 = New System.Windows.Forms.Label
		Me.Label979 = New System.Windows.Forms.Label
		Me.Label980 = New System.Windows.Forms.Label
		Me.txtLowPower_n = New System.Windows.Forms.TextBox
		Me.txtPower_n = New System.Windows.Forms.TextBox
		Me.txtFault_n = New System.Windows.Forms.TextBox
		Me.txtAlarm_n = New System.Windows.Forms.TextBox
		Me.txtRSSI_n = New System.Windows.Forms.TextBox
		Me.Label981 = New System.Windows.Forms.Label
		Me.lblDecode_n = New System.Windows.Forms.Label
		Me.cboCTCSS_n = New System.Windows.Forms.ComboBox
		Me.Label986 = New System.Windows.Forms.Label
		Me.Label988 = New System.Windows.Forms.Label
		Me.Label990 = New System.Windows.Forms.Label
		Me.udSqPot_n = New System.Windows.Forms.NumericUpDown
		Me.udVol2_n = New System.Windows.Forms.NumericUpDown
		Me.udVol1_n = New System.Windows.Forms.NumericUpDown
		Me.cmdRing_n = New System.Windows.Forms.Button
		Me.cmdAFLock_n = New System.Windows.Forms.Button
		Me.cmdTT_n = New System.Windows.Forms.Button
		Me.cmdModOff_n = New System.Windows.Forms.Button
		Me.udChannel_n = New System.Windows.Forms.NumericUpDown
		Me.cmdB_n = New System.Windows.Forms.Button
		Me.cmdCTCSS_n = New System.Windows.Forms.Button
		Me.cmdTonesOff_n = New System.Windows.Forms.Button
		Me.cmdFFSK0_n = New System.Windows.Forms.Button
		Me.cmdFFSK1_n = New System.Windows.Forms.Button
		Me.cmdFFSKBr_n = New System.Windows.Forms.Button
		Me.cmdFFSKOff_n = New System.Windows.Forms.Button
		Me.cmdTXOff_n = New System.Windows.Forms.Button
		Me.cmdTXOn_n = New System.Windows.Forms.Button
		Me.cmdExitServiceMode_n = New System.Windows.Forms.Button
		Me.cmdEnterService_n = New System.Windows.Forms.Button
		Me.lblTXDev_n = New System.Windows.Forms.Label
		Me.udTONEMODHigh_n = New System.Windows.Forms.NumericUpDown
		Me.tc510Align.SuspendLayout()
		Me.TabPage29.SuspendLayout()
		CType(Me.udTONEMODLow_n, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.udMuteRSSILow_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udMuteRSSIHigh_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udTXPower_n, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox101.SuspendLayout()
		CType(Me.picAlarm2_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picAlarm1_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picAlarm0_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udSqPot_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udVol2_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udVol1_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udChannel_n, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udTONEMODHigh_n, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tc510Align
		'
		Me.tc510Align.Controls.Add(Me.TabPage29)
		Me.tc510Align.Location = New System.Drawing.Point(0, 0)
		Me.tc510Align.Name = "tc510Align"
		Me.tc510Align.SelectedIndex = 0
		Me.tc510Align.Size = New System.Drawing.Size(768, 500)
		Me.tc510Align.TabIndex = 60
		'
		'TabPage29
		'
		Me.TabPage29.Controls.Add(Me.udTONEMODLow_n)
		Me.TabPage29.Controls.Add(Me.lb)
		Me.TabPage29.Controls.Add(Me.GroupBox1)
		Me.TabPage29.Controls.Add(Me.lblRssiMuteclose_n)
		Me.TabPage29.Controls.Add(Me.udMuteRSSILow_n)
		Me.TabPage29.Controls.Add(Me.lblRssiMuteOpen_n)
		Me.TabPage29.Controls.Add(Me.udMuteRSSIHigh_n)
		Me.TabPage29.Controls.Add(Me.Label944)
		Me.TabPage29.Controls.Add(Me.udTXPower_n)
		Me.TabPage29.Controls.Add(Me.cmdBandwidth_n)
		Me.TabPage29.Controls.Add(Me.cmdSetSer_n)
		Me.TabPage29.Controls.Add(Me.TextBox19)
		Me.TabPage29.Controls.Add(Me.Label941)
		Me.TabPage29.Controls.Add(Me.cboSelcall_n)
		Me.TabPage29.Controls.Add(Me.cboDCS_n)
		Me.TabPage29.Controls.Add(Me.cmdSelcall_n)
		Me.TabPage29.Controls.Add(Me.cmdDCS_n)
		Me.TabPage29.Controls.Add(Me.GroupBox101)
		Me.TabPage29.Controls.Add(Me.chkUseRSSIMute_n)
		Me.TabPage29.Controls.Add(Me.chkSetLow_n)
		Me.TabPage29.Controls.Add(Me.cmdReversePowerAlarm_n)
		Me.TabPage29.Controls.Add(Me.cmdSetPowerAlarm_n)
		Me.TabPage29.Controls.Add(Me.picAlarm2_n)
		Me.TabPage29.Controls.Add(Me.Label974)
		Me.TabPage29.Controls.Add(Me.Label975)
		Me.TabPage29.Controls.Add(Me.Label976)
		Me.TabPage29.Controls.Add(Me.picAlarm1_n)
		Me.TabPage29.Controls.Add(Me.picAlarm0_n)
		Me.TabPage29.Controls.Add(Me.Label977)
		Me.TabPage29.Controls.Add(Me.Label978)
		Me.TabPage29.Controls.Add(Me.Label979)
		Me.TabPage29.Controls.Add(Me.Label980)
		Me.TabPage29.Controls.Add(Me.txtLowPower_n)
		Me.TabPage29.Controls.Add(Me.txtPower_n)
		Me.TabPage29.Controls.Add(Me.txtFault_n)
		Me.TabPage29.Controls.Add(Me.txtAlarm_n)
		Me.TabPage29.Controls.Add(Me.txtRSSI_n)
		Me.TabPage29.Controls.Add(Me.Label981)
		Me.TabPage29.Controls.Add(Me.lblDecode_n)
		Me.TabPage29.Controls.Add(Me.cboCTCSS_n)
		Me.TabPage29.Controls.Add(Me.Label986)
		Me.TabPage29.Controls.Add(Me.Label988)
		Me.TabPage29.Controls.Add(Me.Label990)
		Me.TabPage29.Controls.Add(Me.udSqPot_n)
		Me.TabPage29.Controls.Add(Me.udVol2_n)
		Me.TabPage29.Controls.Add(Me.udVol1_n)
		Me.TabPage29.Controls.Add(Me.cmdRing_n)
		Me.TabPage29.Controls.Add(Me.cmdAFLock_n)
		Me.TabPage29.Controls.Add(Me.cmdTT_n)
		Me.TabPage29.Controls.Add(Me.cmdModOff_n)
		Me.TabPage29.Controls.Add(Me.udChannel_n)
		Me.TabPage29.Controls.Add(Me.cmdB_n)
		Me.TabPage29.Controls.Add(Me.cmdCTCSS_n)
		Me.TabPage29.Controls.Add(Me.cmdTonesOff_n)
		Me.TabPage29.Controls.Add(Me.cmdFFSK0_n)
		Me.TabPage29.Controls.Add(Me.cmdFFSK1_n)
		Me.TabPage29.Controls.Add(Me.cmdFFSKBr_n)
		Me.TabPage29.Controls.Add(Me.cmdFFSKOff_n)
		Me.TabPage29.Controls.Add(Me.cmdTXOff_n)
		Me.TabPage29.Controls.Add(Me.cmdTXOn_n)
		Me.TabPage29.Controls.Add(Me.cmdExitServiceMode_n)
		Me.TabPage29.Controls.Add(Me.cmdEnterService_n)
		Me.TabPage29.Controls.Add(Me.lblTXDev_n)
		Me.TabPage29.Controls.Add(Me.udTONEMODHigh_n)
		Me.TabPage29.Location = New System.Drawing.Point(4, 22)
		Me.TabPage29.Name = "TabPage29"
		Me.TabPage29.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage29.Size = New System.Drawing.Size(760, 474)
		Me.TabPage29.TabIndex = 0
		Me.TabPage29.Text = "KF510 Align"
		Me.TabPage29.UseVisualStyleBackColor = True
		'
		'udTONEMODLow_n
		'
		Me.udTONEMODLow_n.Location = New System.Drawing.Point(196, 31)
		Me.udTONEMODLow_n.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
		Me.udTONEMODLow_n.Name = "udTONEMODLow_n"
		Me.udTONEMODLow_n.Size = New System.Drawing.Size(58, 20)
		Me.udTONEMODLow_n.TabIndex = 246
		Me.udTONEMODLow_n.Tag = "0"
		'
		'lb
		'
		Me.lb.FormattingEnabled = True
		Me.lb.Location = New System.Drawing.Point(464, 238)
		Me.lb.Name = "lb"
		Me.lb.Size = New System.Drawing.Size(245, 225)
		Me.lb.TabIndex = 245
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.cmdBeacon1)
		Me.GroupBox1.Controls.Add(Me.cmdStopTones)
		Me.GroupBox1.Controls.Add(Me.cmdBeacon0)
		Me.GroupBox1.Controls.Add(Me.chkLowLevelTones)
		Me.GroupBox1.Controls.Add(Me.cmdEOT)
		Me.GroupBox1.Controls.Add(Me.cmdTest)
		Me.GroupBox1.Location = New System.Drawing.Point(464, 89)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(245, 143)
		Me.GroupBox1.TabIndex = 244
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Beacon Tone Test"
		'
		'cmdBeacon1
		'
		Me.cmdBeacon1.Location = New System.Drawing.Point(6, 52)
		Me.cmdBeacon1.Name = "cmdBeacon1"
		Me.cmdBeacon1.Size = New System.Drawing.Size(114, 23)
		Me.cmdBeacon1.TabIndex = 239
		Me.cmdBeacon1.Text = "Beacon1"
		Me.cmdBeacon1.UseVisualStyleBackColor = True
		'
		'cmdStopTones
		'
		Me.cmdStopTones.Location = New System.Drawing.Point(121, 27)
		Me.cmdStopTones.Name = "cmdStopTones"
		Me.cmdStopTones.Size = New System.Drawing.Size(114, 23)
		Me.cmdStopTones.TabIndex = 243
		Me.cmdStopTones.Text = "Stop Tones"
		Me.cmdStopTones.UseVisualStyleBackColor = True
		'
		'cmdBeacon0
		'
		Me.cmdBeacon0.Location = New System.Drawing.Point(6, 27)
		Me.cmdBeacon0.Name = "cmdBeacon0"
		Me.cmdBeacon0.Size = New System.Drawing.Size(114, 23)
		Me.cmdBeacon0.TabIndex = 238
		Me.cmdBeacon0.Text = "Beacon0"
		Me.cmdBeacon0.UseVisualStyleBackColor = True
		'
		'chkLowLevelTones
		'
		Me.chkLowLevelTones.AutoSize = True
		Me.chkLowLevelTones.Location = New System.Drawing.Point(126, 106)
		Me.chkLowLevelTones.Name = "chkLowLevelTones"
		Me.chkLowLevelTones.Size = New System.Drawing.Size(108, 17)
		Me.chkLowLevelTones.TabIndex = 242
		Me.chkLowLevelTones.Text = "Low Level Tones"
		Me.chkLowLevelTones.UseVisualStyleBackColor = True
		'
		'cmdEOT
		'
		Me.cmdEOT.Location = New System.Drawing.Point(6, 77)
		Me.cmdEOT.Name = "cmdEOT"
		Me.cmdEOT.Size = New System.Drawing.Size(114, 23)
		Me.cmdEOT.TabIndex = 240
		Me.cmdEOT.Text = "EOT"
		Me.cmdEOT.UseVisualStyleBackColor = True
		'
		'cmdTest
		'
		Me.cmdTest.Location = New System.Drawing.Point(6, 102)
		Me.cmdTest.Name = "cmdTest"
		Me.cmdTest.Size = New System.Drawing.Size(114, 23)
		Me.cmdTest.TabIndex = 241
		Me.cmdTest.Text = "Test"
		Me.cmdTest.UseVisualStyleBackColor = True
		'
		'lblRssiMuteclose_n
		'
		Me.lblRssiMuteclose_n.AutoSize = True
		Me.lblRssiMuteclose_n.Location = New System.Drawing.Point(155, 380)
		Me.lblRssiMuteclose_n.Name = "lblRssiMuteclose_n"
		Me.lblRssiMuteclose_n.Size = New System.Drawing.Size(60, 13)
		Me.lblRssiMuteclose_n.TabIndex = 237
		Me.lblRssiMuteclose_n.Text = "Mute Close"
		'
		'udMuteRSSILow_n
		'
		Me.udMuteRSSILow_n.Location = New System.Drawing.Point(219, 377)
		Me.udMuteRSSILow_n.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me.udMuteRSSILow_n.Name = "udMuteRSSILow_n"
		Me.udMuteRSSILow_n.Size = New System.Drawing.Size(58, 20)
		Me.udMuteRSSILow_n.TabIndex = 236
		Me.udMuteRSSILow_n.Tag = "5"
		'
		'lblRssiMuteOpen_n
		'
		Me.lblRssiMuteOpen_n.AutoSize = True
		Me.lblRssiMuteOpen_n.Location = New System.Drawing.Point(155, 359)
		Me.lblRssiMuteOpen_n.Name = "lblRssiMuteOpen_n"
		Me.lblRssiMuteOpen_n.Size = New System.Drawing.Size(60, 13)
		Me.lblRssiMuteOpen_n.TabIndex = 235
		Me.lblRssiMuteOpen_n.Text = "Mute Open"
		'
		'udMuteRSSIHigh_n
		'
		Me.udMuteRSSIHigh_n.Location = New System.Drawing.Point(219, 356)
		Me.udMuteRSSIHigh_n.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me.udMuteRSSIHigh_n.Name = "udMuteRSSIHigh_n"
		Me.udMuteRSSIHigh_n.Size = New System.Drawing.Size(58, 20)
		Me.udMuteRSSIHigh_n.TabIndex = 234
		Me.udMuteRSSIHigh_n.Tag = "5"
		'
		'Label944
		'
		Me.Label944.AutoSize = True
		Me.Label944.Location = New System.Drawing.Point(124, 143)
		Me.Label944.Name = "Label944"
		Me.Label944.Size = New System.Drawing.Size(50, 13)
		Me.Label944.TabIndex = 233
		Me.Label944.Text = "TX PWR"
		'
		'udTXPower_n
		'
		Me.udTXPower_n.Location = New System.Drawing.Point(196, 140)
		Me.udTXPower_n.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me.udTXPower_n.Name = "udTXPower_n"
		Me.udTXPower_n.Size = New System.Drawing.Size(58, 20)
		Me.udTXPower_n.TabIndex = 232
		Me.udTXPower_n.Tag = "5"
		'
		'cmdBandwidth_n
		'
		Me.cmdBandwidth_n.Location = New System.Drawing.Point(373, 3)
		Me.cmdBandwidth_n.Name = "cmdBandwidth_n"
		Me.cmdBandwidth_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdBandwidth_n.TabIndex = 229
		Me.cmdBandwidth_n.Text = "Bandwidth"
		Me.cmdBandwidth_n.UseVisualStyleBackColor = True
		'
		'cmdSetSer_n
		'
		Me.cmdSetSer_n.Location = New System.Drawing.Point(207, 279)
		Me.cmdSetSer_n.Name = "cmdSetSer_n"
		Me.cmdSetSer_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdSetSer_n.TabIndex = 228
		Me.cmdSetSer_n.Text = "Set Serial Rate"
		Me.cmdSetSer_n.UseVisualStyleBackColor = True
		'
		'TextBox19
		'
		Me.TextBox19.Location = New System.Drawing.Point(121, 451)
		Me.TextBox19.Name = "TextBox19"
		Me.TextBox19.Size = New System.Drawing.Size(334, 20)
		Me.TextBox19.TabIndex = 227
		'
		'Label941
		'
		Me.Label941.AutoSize = True
		Me.Label941.Location = New System.Drawing.Point(124, 435)
		Me.Label941.Name = "Label941"
		Me.Label941.Size = New System.Drawing.Size(51, 13)
		Me.Label941.TabIndex = 226
		Me.Label941.Text = "Version :-"
		'
		'cboSelcall_n
		'
		Me.cboSelcall_n.FormattingEnabled = True
		Me.cboSelcall_n.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E"})
		Me.cboSelcall_n.Location = New System.Drawing.Point(121, 279)
		Me.cboSelcall_n.Name = "cboSelcall_n"
		Me.cboSelcall_n.Size = New System.Drawing.Size(64, 21)
		Me.cboSelcall_n.TabIndex = 218
		'
		'cboDCS_n
		'
		Me.cboDCS_n.FormattingEnabled = True
		Me.cboDCS_n.Items.AddRange(New Object() {"023", "025", "026", "031", "032", "043", "047", "051", "054", "065"})
		Me.cboDCS_n.Location = New System.Drawing.Point(121, 254)
		Me.cboDCS_n.Name = "cboDCS_n"
		Me.cboDCS_n.Size = New System.Drawing.Size(64, 21)
		Me.cboDCS_n.TabIndex = 217
		'
		'cmdSelcall_n
		'
		Me.cmdSelcall_n.Location = New System.Drawing.Point(3, 278)
		Me.cmdSelcall_n.Name = "cmdSelcall_n"
		Me.cmdSelcall_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdSelcall_n.TabIndex = 216
		Me.cmdSelcall_n.Text = "Send Selcall Tone"
		Me.cmdSelcall_n.UseVisualStyleBackColor = True
		'
		'cmdDCS_n
		'
		Me.cmdDCS_n.Location = New System.Drawing.Point(3, 253)
		Me.cmdDCS_n.Name = "cmdDCS_n"
		Me.cmdDCS_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdDCS_n.TabIndex = 215
		Me.cmdDCS_n.Text = "Send DCS"
		Me.cmdDCS_n.UseVisualStyleBackColor = True
		'
		'GroupBox101
		'
		Me.GroupBox101.Controls.Add(Me.Label969)
		Me.GroupBox101.Controls.Add(Me.Label970)
		Me.GroupBox101.Controls.Add(Me.Label971)
		Me.GroupBox101.Controls.Add(Me.Label972)
		Me.GroupBox101.Controls.Add(Me.txtRX3_n)
		Me.GroupBox101.Controls.Add(Me.txtRX2_n)
		Me.GroupBox101.Controls.Add(Me.txtRX1_n)
		Me.GroupBox101.Controls.Add(Me.txtRX0_n)
		Me.GroupBox101.Controls.Add(Me.txtTX3_n)
		Me.GroupBox101.Controls.Add(Me.txtTX2_n)
		Me.GroupBox101.Controls.Add(Me.txtTX1_n)
		Me.GroupBox101.Controls.Add(Me.txtTX0_n)
		Me.GroupBox101.Controls.Add(Me.cmdSetTimings_n)
		Me.GroupBox101.Controls.Add(Me.Label973)
		Me.GroupBox101.Location = New System.Drawing.Point(349, 271)
		Me.GroupBox101.Name = "GroupBox101"
		Me.GroupBox101.Size = New System.Drawing.Size(107, 152)
		Me.GroupBox101.TabIndex = 213
		Me.GroupBox101.TabStop = False
		Me.GroupBox101.Text = "TX Timings"
		'
		'Label969
		'
		Me.Label969.AutoSize = True
		Me.Label969.Location = New System.Drawing.Point(6, 101)
		Me.Label969.Name = "Label969"
		Me.Label969.Size = New System.Drawing.Size(13, 13)
		Me.Label969.TabIndex = 13
		Me.Label969.Text = "3"
		'
		'Label970
		'
		Me.Label970.AutoSize = True
		Me.Label970.Location = New System.Drawing.Point(6, 78)
		Me.Label970.Name = "Label970"
		Me.Label970.Size = New System.Drawing.Size(13, 13)
		Me.Label970.TabIndex = 12
		Me.Label970.Text = "2"
		'
		'Label971
		'
		Me.Label971.AutoSize = True
		Me.Label971.Location = New System.Drawing.Point(6, 55)
		Me.Label971.Name = "Label971"
		Me.Label971.Size = New System.Drawing.Size(13, 13)
		Me.Label971.TabIndex = 11
		Me.Label971.Text = "1"
		'
		'Label972
		'
		Me.Label972.AutoSize = True
		Me.Label972.Location = New System.Drawing.Point(6, 32)
		Me.Label972.Name = "Label972"
		Me.Label972.Size = New System.Drawing.Size(13, 13)
		Me.Label972.TabIndex = 10
		Me.Label972.Text = "0"
		'
		'txtRX3_n
		'
		Me.txtRX3_n.Location = New System.Drawing.Point(62, 98)
		Me.txtRX3_n.Name = "txtRX3_n"
		Me.txtRX3_n.Size = New System.Drawing.Size(25, 20)
		Me.txtRX3_n.TabIndex = 9
		'
		'txtRX2_n
		'
		Me.txtRX2_n.Location = New System.Drawing.Point(62, 75)
		Me.txtRX2_n.Name = "txtRX2_n"
		Me.txtRX2_n.Size = New System.Drawing.Size(25, 20)
		Me.txtRX2_n.TabIndex = 8
		'
		'txtRX1_n
		'
		Me.txtRX1_n.Location = New System.Drawing.Point(62, 52)
		Me.txtRX1_n.Name = "txtRX1_n"
		Me.txtRX1_n.Size = New System.Drawing.Size(25, 20)
		Me.txtRX1_n.TabIndex = 7
		'
		'txtRX0_n
		'
		Me.txtRX0_n.Location = New System.Drawing.Point(62, 29)
		Me.txtRX0_n.Name = "txtRX0_n"
		Me.txtRX0_n.Size = New System.Drawing.Size(25, 20)
		Me.txtRX0_n.TabIndex = 6
		'
		'txtTX3_n
		'
		Me.txtTX3_n.Location = New System.Drawing.Point(25, 98)
		Me.txtTX3_n.Name = "txtTX3_n"
		Me.txtTX3_n.Size = New System.Drawing.Size(25, 20)
		Me.txtTX3_n.TabIndex = 5
		'
		'txtTX2_n
		'
		Me.txtTX2_n.Location = New System.Drawing.Point(25, 75)
		Me.txtTX2_n.Name = "txtTX2_n"
		Me.txtTX2_n.Size = New System.Drawing.Size(25, 20)
		Me.txtTX2_n.TabIndex = 4
		'
		'txtTX1_n
		'
		Me.txtTX1_n.Location = New System.Drawing.Point(25, 52)
		Me.txtTX1_n.Name = "txtTX1_n"
		Me.txtTX1_n.Size = New System.Drawing.Size(25, 20)
		Me.txtTX1_n.TabIndex = 3
		'
		'txtTX0_n
		'
		Me.txtTX0_n.Location = New System.Drawing.Point(25, 29)
		Me.txtTX0_n.Name = "txtTX0_n"
		Me.txtTX0_n.Size = New System.Drawing.Size(25, 20)
		Me.txtTX0_n.TabIndex = 2
		'
		'cmdSetTimings_n
		'
		Me.cmdSetTimings_n.Location = New System.Drawing.Point(8, 120)
		Me.cmdSetTimings_n.Name = "cmdSetTimings_n"
		Me.cmdSetTimings_n.Size = New System.Drawing.Size(93, 23)
		Me.cmdSetTimings_n.TabIndex = 1
		Me.cmdSetTimings_n.Text = "Set Timings"
		Me.cmdSetTimings_n.UseVisualStyleBackColor = True
		'
		'Label973
		'
		Me.Label973.AutoSize = True
		Me.Label973.Location = New System.Drawing.Point(21, 15)
		Me.Label973.Name = "Label973"
		Me.Label973.Size = New System.Drawing.Size(77, 13)
		Me.Label973.TabIndex = 0
		Me.Label973.Text = "To TX   To RX"
		'
		'chkUseRSSIMute_n
		'
		Me.chkUseRSSIMute_n.AutoSize = True
		Me.chkUseRSSIMute_n.Location = New System.Drawing.Point(220, 329)
		Me.chkUseRSSIMute_n.Name = "chkUseRSSIMute_n"
		Me.chkUseRSSIMute_n.Size = New System.Drawing.Size(100, 17)
		Me.chkUseRSSIMute_n.TabIndex = 212
		Me.chkUseRSSIMute_n.Text = "Use RSSI Mute"
		Me.chkUseRSSIMute_n.UseVisualStyleBackColor = True
		'
		'chkSetLow_n
		'
		Me.chkSetLow_n.AutoSize = True
		Me.chkSetLow_n.Location = New System.Drawing.Point(255, 215)
		Me.chkSetLow_n.Name = "chkSetLow_n"
		Me.chkSetLow_n.Size = New System.Drawing.Size(90, 17)
		Me.chkSetLow_n.TabIndex = 211
		Me.chkSetLow_n.Text = "Auto Rev Set"
		Me.chkSetLow_n.UseVisualStyleBackColor = True
		'
		'cmdReversePowerAlarm_n
		'
		Me.cmdReversePowerAlarm_n.Location = New System.Drawing.Point(255, 189)
		Me.cmdReversePowerAlarm_n.Name = "cmdReversePowerAlarm_n"
		Me.cmdReversePowerAlarm_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdReversePowerAlarm_n.TabIndex = 210
		Me.cmdReversePowerAlarm_n.Text = "Set TX Rev Alarm"
		Me.cmdReversePowerAlarm_n.UseVisualStyleBackColor = True
		'
		'cmdSetPowerAlarm_n
		'
		Me.cmdSetPowerAlarm_n.Location = New System.Drawing.Point(255, 166)
		Me.cmdSetPowerAlarm_n.Name = "cmdSetPowerAlarm_n"
		Me.cmdSetPowerAlarm_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdSetPowerAlarm_n.TabIndex = 209
		Me.cmdSetPowerAlarm_n.Text = "Set TX Low Alarm"
		Me.cmdSetPowerAlarm_n.UseVisualStyleBackColor = True
		'
		'picAlarm2_n
		'
		Me.picAlarm2_n.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picAlarm2_n.Location = New System.Drawing.Point(317, 151)
		Me.picAlarm2_n.Name = "picAlarm2_n"
		Me.picAlarm2_n.Size = New System.Drawing.Size(24, 13)
		Me.picAlarm2_n.TabIndex = 205
		Me.picAlarm2_n.TabStop = False
		'
		'Label974
		'
		Me.Label974.AutoSize = True
		Me.Label974.Location = New System.Drawing.Point(260, 151)
		Me.Label974.Name = "Label974"
		Me.Label974.Size = New System.Drawing.Size(56, 13)
		Me.Label974.TabIndex = 208
		Me.Label974.Text = "Low Alarm"
		'
		'Label975
		'
		Me.Label975.AutoSize = True
		Me.Label975.Location = New System.Drawing.Point(260, 136)
		Me.Label975.Name = "Label975"
		Me.Label975.Size = New System.Drawing.Size(56, 13)
		Me.Label975.TabIndex = 207
		Me.Label975.Text = "Rev Alarm"
		'
		'Label976
		'
		Me.Label976.AutoSize = True
		Me.Label976.Location = New System.Drawing.Point(260, 121)
		Me.Label976.Name = "Label976"
		Me.Label976.Size = New System.Drawing.Size(49, 13)
		Me.Label976.TabIndex = 206
		Me.Label976.Text = "TX State"
		'
		'picAlarm1_n
		'
		Me.picAlarm1_n.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picAlarm1_n.Location = New System.Drawing.Point(317, 136)
		Me.picAlarm1_n.Name = "picAlarm1_n"
		Me.picAlarm1_n.Size = New System.Drawing.Size(24, 13)
		Me.picAlarm1_n.TabIndex = 204
		Me.picAlarm1_n.TabStop = False
		'
		'picAlarm0_n
		'
		Me.picAlarm0_n.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picAlarm0_n.Location = New System.Drawing.Point(317, 121)
		Me.picAlarm0_n.Name = "picAlarm0_n"
		Me.picAlarm0_n.Size = New System.Drawing.Size(24, 13)
		Me.picAlarm0_n.TabIndex = 203
		Me.picAlarm0_n.TabStop = False
		'
		'Label977
		'
		Me.Label977.AutoSize = True
		Me.Label977.Location = New System.Drawing.Point(260, 100)
		Me.Label977.Name = "Label977"
		Me.Label977.Size = New System.Drawing.Size(51, 13)
		Me.Label977.TabIndex = 202
		Me.Label977.Text = "Fwd Limit"
		'
		'Label978
		'
		Me.Label978.AutoSize = True
		Me.Label978.Location = New System.Drawing.Point(260, 78)
		Me.Label978.Name = "Label978"
		Me.Label978.Size = New System.Drawing.Size(57, 13)
		Me.Label978.TabIndex = 201
		Me.Label978.Text = "Fwd Value"
		'
		'Label979
		'
		Me.Label979.AutoSize = True
		Me.Label979.Location = New System.Drawing.Point(260, 56)
		Me.Label979.Name = "Label979"
		Me.Label979.Size = New System.Drawing.Size(51, 13)
		Me.Label979.TabIndex = 200
		Me.Label979.Text = "Rev Limit"
		'
		'Label980
		'
		Me.Label980.AutoSize = True
		Me.Label980.Location = New System.Drawing.Point(260, 34)
		Me.Label980.Name = "Label980"
		Me.Label980.Size = New System.Drawing.Size(57, 13)
		Me.Label980.TabIndex = 199
		Me.Label980.Text = "Rev Value"
		'
		'txtLowPower_n
		'
		Me.txtLowPower_n.Location = New System.Drawing.Point(317, 97)
		Me.txtLowPower_n.Name = "txtLowPower_n"
		Me.txtLowPower_n.Size = New System.Drawing.Size(41, 20)
		Me.txtLowPower_n.TabIndex = 198
		'
		'txtPower_n
		'
		Me.txtPower_n.Location = New System.Drawing.Point(317, 75)
		Me.txtPower_n.Name = "txtPower_n"
		Me.txtPower_n.Size = New System.Drawing.Size(41, 20)
		Me.txtPower_n.TabIndex = 197
		'
		'txtFault_n
		'
		Me.txtFault_n.Location = New System.Drawing.Point(317, 53)
		Me.txtFault_n.Name = "txtFault_n"
		Me.txtFault_n.Size = New System.Drawing.Size(41, 20)
		Me.txtFault_n.TabIndex = 196
		'
		'txtAlarm_n
		'
		Me.txtAlarm_n.Location = New System.Drawing.Point(317, 31)
		Me.txtAlarm_n.Name = "txtAlarm_n"
		Me.txtAlarm_n.Size = New System.Drawing.Size(41, 20)
		Me.txtAlarm_n.TabIndex = 158
		'
		'txtRSSI_n
		'
		Me.txtRSSI_n.Location = New System.Drawing.Point(219, 399)
		Me.txtRSSI_n.Name = "txtRSSI_n"
		Me.txtRSSI_n.Size = New System.Drawing.Size(58, 20)
		Me.txtRSSI_n.TabIndex = 195
		'
		'Label981
		'
		Me.Label981.AutoSize = True
		Me.Label981.Location = New System.Drawing.Point(155, 402)
		Me.Label981.Name = "Label981"
		Me.Label981.Size = New System.Drawing.Size(61, 13)
		Me.Label981.TabIndex = 194
		Me.Label981.Text = "RSSI Level"
		'
		'lblDecode_n
		'
		Me.lblDecode_n.AutoSize = True
		Me.lblDecode_n.ForeColor = System.Drawing.Color.Red
		Me.lblDecode_n.Location = New System.Drawing.Point(121, 307)
		Me.lblDecode_n.Name = "lblDecode_n"
		Me.lblDecode_n.Size = New System.Drawing.Size(79, 13)
		Me.lblDecode_n.TabIndex = 189
		Me.lblDecode_n.Text = "Tone Decoded"
		'
		'cboCTCSS_n
		'
		Me.cboCTCSS_n.FormattingEnabled = True
		Me.cboCTCSS_n.Items.AddRange(New Object() {"0", "67", "69.3", "71.9", "74.4", "77", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100", "103.5", "107.2", "110.9", "114.8", "118.8", "123", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "162.2", "167.9", "173.8", "179.9", "186.2", "192.8", "203.5", "210.7", "218.1", "225.7", "233.6", "241.8", "250.3", "254.1"})
		Me.cboCTCSS_n.Location = New System.Drawing.Point(121, 229)
		Me.cboCTCSS_n.Name = "cboCTCSS_n"
		Me.cboCTCSS_n.Size = New System.Drawing.Size(64, 21)
		Me.cboCTCSS_n.TabIndex = 188
		'
		'Label986
		'
		Me.Label986.AutoSize = True
		Me.Label986.Location = New System.Drawing.Point(124, 122)
		Me.Label986.Name = "Label986"
		Me.Label986.Size = New System.Drawing.Size(49, 13)
		Me.Label986.TabIndex = 186
		Me.Label986.Text = "RX Mute"
		'
		'Label988
		'
		Me.Label988.AutoSize = True
		Me.Label988.Location = New System.Drawing.Point(124, 78)
		Me.Label988.Name = "Label988"
		Me.Label988.Size = New System.Drawing.Size(50, 13)
		Me.Label988.TabIndex = 184
		Me.Label988.Text = "TT Level"
		'
		'Label990
		'
		Me.Label990.AutoSize = True
		Me.Label990.Location = New System.Drawing.Point(124, 56)
		Me.Label990.Name = "Label990"
		Me.Label990.Size = New System.Drawing.Size(65, 13)
		Me.Label990.TabIndex = 182
		Me.Label990.Text = "RX Line Out"
		'
		'udSqPot_n
		'
		Me.udSqPot_n.Location = New System.Drawing.Point(196, 119)
		Me.udSqPot_n.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me.udSqPot_n.Name = "udSqPot_n"
		Me.udSqPot_n.Size = New System.Drawing.Size(58, 20)
		Me.udSqPot_n.TabIndex = 180
		Me.udSqPot_n.Tag = "5"
		'
		'udVol2_n
		'
		Me.udVol2_n.Location = New System.Drawing.Point(196, 75)
		Me.udVol2_n.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
		Me.udVol2_n.Name = "udVol2_n"
		Me.udVol2_n.Size = New System.Drawing.Size(58, 20)
		Me.udVol2_n.TabIndex = 178
		Me.udVol2_n.Tag = "2"
		'
		'udVol1_n
		'
		Me.udVol1_n.Location = New System.Drawing.Point(196, 53)
		Me.udVol1_n.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
		Me.udVol1_n.Name = "udVol1_n"
		Me.udVol1_n.Size = New System.Drawing.Size(58, 20)
		Me.udVol1_n.TabIndex = 177
		Me.udVol1_n.Tag = "1"
		'
		'cmdRing_n
		'
		Me.cmdRing_n.Location = New System.Drawing.Point(207, 253)
		Me.cmdRing_n.Name = "cmdRing_n"
		Me.cmdRing_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdRing_n.TabIndex = 174
		Me.cmdRing_n.Text = "Ring / Lamp Test" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.cmdRing_n.UseVisualStyleBackColor = True
		'
		'cmdAFLock_n
		'
		Me.cmdAFLock_n.Location = New System.Drawing.Point(3, 353)
		Me.cmdAFLock_n.Name = "cmdAFLock_n"
		Me.cmdAFLock_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdAFLock_n.TabIndex = 173
		Me.cmdAFLock_n.Text = "AF Lock"
		Me.cmdAFLock_n.UseVisualStyleBackColor = True
		'
		'cmdTT_n
		'
		Me.cmdTT_n.Location = New System.Drawing.Point(3, 328)
		Me.cmdTT_n.Name = "cmdTT_n"
		Me.cmdTT_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdTT_n.TabIndex = 172
		Me.cmdTT_n.Text = "Talk Through"
		Me.cmdTT_n.UseVisualStyleBackColor = True
		'
		'cmdModOff_n
		'
		Me.cmdModOff_n.Location = New System.Drawing.Point(3, 303)
		Me.cmdModOff_n.Name = "cmdModOff_n"
		Me.cmdModOff_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdModOff_n.TabIndex = 171
		Me.cmdModOff_n.Text = "Mod Off"
		Me.cmdModOff_n.UseVisualStyleBackColor = True
		'
		'udChannel_n
		'
		Me.udChannel_n.Location = New System.Drawing.Point(240, 4)
		Me.udChannel_n.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.udChannel_n.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udChannel_n.Name = "udChannel_n"
		Me.udChannel_n.Size = New System.Drawing.Size(58, 20)
		Me.udChannel_n.TabIndex = 170
		Me.udChannel_n.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'cmdB_n
		'
		Me.cmdB_n.Location = New System.Drawing.Point(123, 3)
		Me.cmdB_n.Name = "cmdB_n"
		Me.cmdB_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdB_n.TabIndex = 169
		Me.cmdB_n.Text = "Set Channel Number"
		Me.cmdB_n.UseVisualStyleBackColor = True
		'
		'cmdCTCSS_n
		'
		Me.cmdCTCSS_n.Location = New System.Drawing.Point(3, 228)
		Me.cmdCTCSS_n.Name = "cmdCTCSS_n"
		Me.cmdCTCSS_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdCTCSS_n.TabIndex = 168
		Me.cmdCTCSS_n.Text = "Send CTCSS"
		Me.cmdCTCSS_n.UseVisualStyleBackColor = True
		'
		'cmdTonesOff_n
		'
		Me.cmdTonesOff_n.Location = New System.Drawing.Point(3, 203)
		Me.cmdTonesOff_n.Name = "cmdTonesOff_n"
		Me.cmdTonesOff_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdTonesOff_n.TabIndex = 167
		Me.cmdTonesOff_n.Text = "Tones Off"
		Me.cmdTonesOff_n.UseVisualStyleBackColor = True
		'
		'cmdFFSK0_n
		'
		Me.cmdFFSK0_n.Location = New System.Drawing.Point(3, 178)
		Me.cmdFFSK0_n.Name = "cmdFFSK0_n"
		Me.cmdFFSK0_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdFFSK0_n.TabIndex = 166
		Me.cmdFFSK0_n.Text = "FFSK 0's"
		Me.cmdFFSK0_n.UseVisualStyleBackColor = True
		'
		'cmdFFSK1_n
		'
		Me.cmdFFSK1_n.Location = New System.Drawing.Point(3, 153)
		Me.cmdFFSK1_n.Name = "cmdFFSK1_n"
		Me.cmdFFSK1_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdFFSK1_n.TabIndex = 165
		Me.cmdFFSK1_n.Text = "FFSK 1's"
		Me.cmdFFSK1_n.UseVisualStyleBackColor = True
		'
		'cmdFFSKBr_n
		'
		Me.cmdFFSKBr_n.Location = New System.Drawing.Point(3, 128)
		Me.cmdFFSKBr_n.Name = "cmdFFSKBr_n"
		Me.cmdFFSKBr_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdFFSKBr_n.TabIndex = 164
		Me.cmdFFSKBr_n.Text = "FFSK Revs"
		Me.cmdFFSKBr_n.UseVisualStyleBackColor = True
		'
		'cmdFFSKOff_n
		'
		Me.cmdFFSKOff_n.Location = New System.Drawing.Point(3, 103)
		Me.cmdFFSKOff_n.Name = "cmdFFSKOff_n"
		Me.cmdFFSKOff_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdFFSKOff_n.TabIndex = 163
		Me.cmdFFSKOff_n.Text = "FFSK Off"
		Me.cmdFFSKOff_n.UseVisualStyleBackColor = True
		'
		'cmdTXOff_n
		'
		Me.cmdTXOff_n.Location = New System.Drawing.Point(3, 78)
		Me.cmdTXOff_n.Name = "cmdTXOff_n"
		Me.cmdTXOff_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdTXOff_n.TabIndex = 162
		Me.cmdTXOff_n.Text = "TX Off"
		Me.cmdTXOff_n.UseVisualStyleBackColor = True
		'
		'cmdTXOn_n
		'
		Me.cmdTXOn_n.Location = New System.Drawing.Point(3, 53)
		Me.cmdTXOn_n.Name = "cmdTXOn_n"
		Me.cmdTXOn_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdTXOn_n.TabIndex = 161
		Me.cmdTXOn_n.Text = "TX On"
		Me.cmdTXOn_n.UseVisualStyleBackColor = True
		'
		'cmdExitServiceMode_n
		'
		Me.cmdExitServiceMode_n.Location = New System.Drawing.Point(3, 28)
		Me.cmdExitServiceMode_n.Name = "cmdExitServiceMode_n"
		Me.cmdExitServiceMode_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdExitServiceMode_n.TabIndex = 160
		Me.cmdExitServiceMode_n.Text = "Exit Service Mode"
		Me.cmdExitServiceMode_n.UseVisualStyleBackColor = True
		'
		'cmdEnterService_n
		'
		Me.cmdEnterService_n.Location = New System.Drawing.Point(3, 3)
		Me.cmdEnterService_n.Name = "cmdEnterService_n"
		Me.cmdEnterService_n.Size = New System.Drawing.Size(114, 23)
		Me.cmdEnterService_n.TabIndex = 159
		Me.cmdEnterService_n.Text = "Enter Service Mode"
		Me.cmdEnterService_n.UseVisualStyleBackColor = True
		'
		'lblTXDev_n
		'
		Me.lblTXDev_n.AutoSize = True
		Me.lblTXDev_n.Location = New System.Drawing.Point(124, 34)
		Me.lblTXDev_n.Name = "lblTXDev_n"
		Me.lblTXDev_n.Size = New System.Drawing.Size(44, 13)
		Me.lblTXDev_n.TabIndex = 231
		Me.lblTXDev_n.Text = "TX Dev"
		'
		'udTONEMODHigh_n
		'
		Me.udTONEMODHigh_n.Location = New System.Drawing.Point(196, 31)
		Me.udTONEMODHigh_n.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
		Me.udTONEMODHigh_n.Name = "udTONEMODHigh_n"
		Me.udTONEMODHigh_n.Size = New System.Drawing.Size(58, 20)
		Me.udTONEMODHigh_n.TabIndex = 176
		Me.udTONEMODHigh_n.Tag = "0"
		'
		'frmAlignKF510_n
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(772, 523)
		Me.ControlBox = False
		Me.Controls.Add(Me.tc510Align)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAlignKF510_n"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.tc510Align.ResumeLayout(False)
		Me.TabPage29.ResumeLayout(False)
		Me.TabPage29.PerformLayout()
		CType(Me.udTONEMODLow_n, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.udMuteRSSILow_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udMuteRSSIHigh_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udTXPower_n, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox101.ResumeLayout(False)
		Me.GroupBox101.PerformLayout()
		CType(Me.picAlarm2_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picAlarm1_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picAlarm0_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udSqPot_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udVol2_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udVol1_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udChannel_n, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udTONEMODHigh_n, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
