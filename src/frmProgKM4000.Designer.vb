<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgKM4000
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
        Me.tcKM4000 = New System.Windows.Forms.TabControl()
        Me.PMR = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboExternalPower = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkCTCSSDefeat = New System.Windows.Forms.CheckBox()
        Me.txtDivider_4000 = New System.Windows.Forms.TextBox()
        Me.txtRef_4000 = New System.Windows.Forms.TextBox()
        Me.cboBand4000 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblPMRMuteLevel = New System.Windows.Forms.Label()
        Me.cmdMuteDec = New System.Windows.Forms.Button()
        Me.cmdMuteInc = New System.Windows.Forms.Button()
        Me.cmdSaveMute = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboToneChannelChange = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboToneTXExpiry = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboToneStopScan = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboToneStartScan = New System.Windows.Forms.ComboBox()
        Me.gbRSSI = New System.Windows.Forms.GroupBox()
        Me.chkButtonSwap = New System.Windows.Forms.CheckBox()
        Me.cmdCopyToKM3000 = New System.Windows.Forms.Button()
        Me.cmdImportKM4000 = New System.Windows.Forms.Button()
        Me.txtRSSI9 = New System.Windows.Forms.TextBox()
        Me.txtRSSI8 = New System.Windows.Forms.TextBox()
        Me.txtRSSI7 = New System.Windows.Forms.TextBox()
        Me.txtRSSI6 = New System.Windows.Forms.TextBox()
        Me.txtRSSI5 = New System.Windows.Forms.TextBox()
        Me.txtRSSI4 = New System.Windows.Forms.TextBox()
        Me.txtRSSI3 = New System.Windows.Forms.TextBox()
        Me.txtRSSI2 = New System.Windows.Forms.TextBox()
        Me.txtRSSI1 = New System.Windows.Forms.TextBox()
        Me.txtRSSI0 = New System.Windows.Forms.TextBox()
        Me.chk23Digit = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPowerup = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboPMR2 = New System.Windows.Forms.ComboBox()
        Me.cboPMR1 = New System.Windows.Forms.ComboBox()
        Me.cboPMR0 = New System.Windows.Forms.ComboBox()
        Me.flPMR = New MstGrid.grdView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tcKM4000.SuspendLayout()
        Me.PMR.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbRSSI.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcKM4000
        '
        Me.tcKM4000.Controls.Add(Me.PMR)
        Me.tcKM4000.Location = New System.Drawing.Point(0, 0)
        Me.tcKM4000.Name = "tcKM4000"
        Me.tcKM4000.SelectedIndex = 0
        Me.tcKM4000.Size = New System.Drawing.Size(768, 500)
        Me.tcKM4000.TabIndex = 55
        '
        'PMR
        '
        Me.PMR.Controls.Add(Me.GroupBox1)
        Me.PMR.Controls.Add(Me.GroupBox6)
        Me.PMR.Controls.Add(Me.GroupBox4)
        Me.PMR.Controls.Add(Me.GroupBox5)
        Me.PMR.Controls.Add(Me.gbRSSI)
        Me.PMR.Controls.Add(Me.GroupBox2)
        Me.PMR.Controls.Add(Me.flPMR)
        Me.PMR.Location = New System.Drawing.Point(4, 22)
        Me.PMR.Name = "PMR"
        Me.PMR.Size = New System.Drawing.Size(760, 474)
        Me.PMR.TabIndex = 17
        Me.PMR.Text = "PMR"
        Me.PMR.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboExternalPower)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 420)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 51)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "External Power"
        '
        'cboExternalPower
        '
        Me.cboExternalPower.FormattingEnabled = True
        Me.cboExternalPower.ItemHeight = 13
        Me.cboExternalPower.Items.AddRange(New Object() {"Off", "Always On", "Follows Power Switch"})
        Me.cboExternalPower.Location = New System.Drawing.Point(18, 16)
        Me.cboExternalPower.Name = "cboExternalPower"
        Me.cboExternalPower.Size = New System.Drawing.Size(142, 21)
        Me.cboExternalPower.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkCTCSSDefeat)
        Me.GroupBox6.Controls.Add(Me.txtDivider_4000)
        Me.GroupBox6.Controls.Add(Me.txtRef_4000)
        Me.GroupBox6.Controls.Add(Me.cboBand4000)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Location = New System.Drawing.Point(572, 312)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(100, 159)
        Me.GroupBox6.TabIndex = 61
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Synth"
        '
        'chkCTCSSDefeat
        '
        Me.chkCTCSSDefeat.AutoSize = True
        Me.chkCTCSSDefeat.Location = New System.Drawing.Point(4, 138)
        Me.chkCTCSSDefeat.Name = "chkCTCSSDefeat"
        Me.chkCTCSSDefeat.Size = New System.Drawing.Size(96, 17)
        Me.chkCTCSSDefeat.TabIndex = 20
        Me.chkCTCSSDefeat.Text = "CTCSS Defeat"
        Me.chkCTCSSDefeat.UseVisualStyleBackColor = True
        '
        'txtDivider_4000
        '
        Me.txtDivider_4000.Location = New System.Drawing.Point(5, 112)
        Me.txtDivider_4000.Name = "txtDivider_4000"
        Me.txtDivider_4000.Size = New System.Drawing.Size(83, 20)
        Me.txtDivider_4000.TabIndex = 23
        Me.txtDivider_4000.Text = "32"
        '
        'txtRef_4000
        '
        Me.txtRef_4000.Location = New System.Drawing.Point(5, 67)
        Me.txtRef_4000.Name = "txtRef_4000"
        Me.txtRef_4000.Size = New System.Drawing.Size(83, 20)
        Me.txtRef_4000.TabIndex = 22
        Me.txtRef_4000.Text = "1024"
        Me.txtRef_4000.Visible = False
        '
        'cboBand4000
        '
        Me.cboBand4000.FormattingEnabled = True
        Me.cboBand4000.Location = New System.Drawing.Point(5, 27)
        Me.cboBand4000.Name = "cboBand4000"
        Me.cboBand4000.Size = New System.Drawing.Size(83, 21)
        Me.cboBand4000.TabIndex = 21
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 93)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Divider"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Reference"
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "Band"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblPMRMuteLevel)
        Me.GroupBox4.Controls.Add(Me.cmdMuteDec)
        Me.GroupBox4.Controls.Add(Me.cmdMuteInc)
        Me.GroupBox4.Controls.Add(Me.cmdSaveMute)
        Me.GroupBox4.Location = New System.Drawing.Point(678, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(78, 159)
        Me.GroupBox4.TabIndex = 60
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mute Level"
        '
        'lblPMRMuteLevel
        '
        Me.lblPMRMuteLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPMRMuteLevel.Location = New System.Drawing.Point(6, 51)
        Me.lblPMRMuteLevel.Name = "lblPMRMuteLevel"
        Me.lblPMRMuteLevel.Size = New System.Drawing.Size(58, 18)
        Me.lblPMRMuteLevel.TabIndex = 19
        Me.lblPMRMuteLevel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdMuteDec
        '
        Me.cmdMuteDec.Location = New System.Drawing.Point(6, 73)
        Me.cmdMuteDec.Name = "cmdMuteDec"
        Me.cmdMuteDec.Size = New System.Drawing.Size(58, 23)
        Me.cmdMuteDec.TabIndex = 18
        Me.cmdMuteDec.Text = "Dec"
        Me.cmdMuteDec.UseVisualStyleBackColor = True
        '
        'cmdMuteInc
        '
        Me.cmdMuteInc.Location = New System.Drawing.Point(6, 23)
        Me.cmdMuteInc.Name = "cmdMuteInc"
        Me.cmdMuteInc.Size = New System.Drawing.Size(58, 23)
        Me.cmdMuteInc.TabIndex = 17
        Me.cmdMuteInc.Text = "Inc"
        Me.cmdMuteInc.UseVisualStyleBackColor = True
        '
        'cmdSaveMute
        '
        Me.cmdSaveMute.Location = New System.Drawing.Point(6, 102)
        Me.cmdSaveMute.Name = "cmdSaveMute"
        Me.cmdSaveMute.Size = New System.Drawing.Size(58, 23)
        Me.cmdSaveMute.TabIndex = 16
        Me.cmdSaveMute.Text = "Save"
        Me.cmdSaveMute.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.cboToneChannelChange)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.cboToneTXExpiry)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.cboToneStopScan)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.cboToneStartScan)
        Me.GroupBox5.Location = New System.Drawing.Point(187, 404)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(379, 67)
        Me.GroupBox5.TabIndex = 59
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tones"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(267, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Channel Change"
        '
        'cboToneChannelChange
        '
        Me.cboToneChannelChange.FormattingEnabled = True
        Me.cboToneChannelChange.Items.AddRange(New Object() {"Stop Tone", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ringing", "Queued", "Diverted", "Bad Personality", "Imminent Call Termination", "No Service", "Service Mode", "Power Up", "Alarm", "Open Channel", "Manual ACKB Set", "CSUIP In", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboToneChannelChange.Location = New System.Drawing.Point(270, 32)
        Me.cboToneChannelChange.Name = "cboToneChannelChange"
        Me.cboToneChannelChange.Size = New System.Drawing.Size(80, 21)
        Me.cboToneChannelChange.TabIndex = 6
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(181, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "TX Expiry"
        '
        'cboToneTXExpiry
        '
        Me.cboToneTXExpiry.FormattingEnabled = True
        Me.cboToneTXExpiry.Items.AddRange(New Object() {"Stop Tone", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ringing", "Queued", "Diverted", "Bad Personality", "Imminent Call Termination", "No Service", "Service Mode", "Power Up", "Alarm", "Open Channel", "Manual ACKB Set", "CSUIP In", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboToneTXExpiry.Location = New System.Drawing.Point(184, 32)
        Me.cboToneTXExpiry.Name = "cboToneTXExpiry"
        Me.cboToneTXExpiry.Size = New System.Drawing.Size(80, 21)
        Me.cboToneTXExpiry.TabIndex = 4
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(95, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Stop Scan"
        '
        'cboToneStopScan
        '
        Me.cboToneStopScan.FormattingEnabled = True
        Me.cboToneStopScan.Items.AddRange(New Object() {"Stop Tone", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ringing", "Queued", "Diverted", "Bad Personality", "Imminent Call Termination", "No Service", "Service Mode", "Power Up", "Alarm", "Open Channel", "Manual ACKB Set", "CSUIP In", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboToneStopScan.Location = New System.Drawing.Point(98, 32)
        Me.cboToneStopScan.Name = "cboToneStopScan"
        Me.cboToneStopScan.Size = New System.Drawing.Size(80, 21)
        Me.cboToneStopScan.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(9, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Start Scan"
        '
        'cboToneStartScan
        '
        Me.cboToneStartScan.FormattingEnabled = True
        Me.cboToneStartScan.Items.AddRange(New Object() {"Stop Tone", "Blip", "Bloop", "CSUIP", "Unobtainable", "Unavailable", "Busy", "System Busy", "Alert", "GTC", "Transaction Confirmed", "Call Cleared", "Ringing", "Queued", "Diverted", "Bad Personality", "Imminent Call Termination", "No Service", "Service Mode", "Power Up", "Alarm", "Open Channel", "Manual ACKB Set", "CSUIP In", "Regrouped", "Data Received", "Interrogated", "Call Back", "Long Blip", "GTC Encrypted", "Dead Battery", "GTC2", "PTT On", "PTT Off"})
        Me.cboToneStartScan.Location = New System.Drawing.Point(12, 32)
        Me.cboToneStartScan.Name = "cboToneStartScan"
        Me.cboToneStartScan.Size = New System.Drawing.Size(80, 21)
        Me.cboToneStartScan.TabIndex = 0
        '
        'gbRSSI
        '
        Me.gbRSSI.Controls.Add(Me.chkButtonSwap)
        Me.gbRSSI.Controls.Add(Me.cmdCopyToKM3000)
        Me.gbRSSI.Controls.Add(Me.cmdImportKM4000)
        Me.gbRSSI.Controls.Add(Me.txtRSSI9)
        Me.gbRSSI.Controls.Add(Me.txtRSSI8)
        Me.gbRSSI.Controls.Add(Me.txtRSSI7)
        Me.gbRSSI.Controls.Add(Me.txtRSSI6)
        Me.gbRSSI.Controls.Add(Me.txtRSSI5)
        Me.gbRSSI.Controls.Add(Me.txtRSSI4)
        Me.gbRSSI.Controls.Add(Me.txtRSSI3)
        Me.gbRSSI.Controls.Add(Me.txtRSSI2)
        Me.gbRSSI.Controls.Add(Me.txtRSSI1)
        Me.gbRSSI.Controls.Add(Me.txtRSSI0)
        Me.gbRSSI.Controls.Add(Me.chk23Digit)
        Me.gbRSSI.Controls.Add(Me.Label30)
        Me.gbRSSI.Controls.Add(Me.txtPowerup)
        Me.gbRSSI.Location = New System.Drawing.Point(187, 312)
        Me.gbRSSI.Name = "gbRSSI"
        Me.gbRSSI.Size = New System.Drawing.Size(379, 86)
        Me.gbRSSI.TabIndex = 58
        Me.gbRSSI.TabStop = False
        Me.gbRSSI.Text = "RSSI Meter"
        '
        'chkButtonSwap
        '
        Me.chkButtonSwap.AutoSize = True
        Me.chkButtonSwap.Location = New System.Drawing.Point(312, 36)
        Me.chkButtonSwap.Name = "chkButtonSwap"
        Me.chkButtonSwap.Size = New System.Drawing.Size(69, 17)
        Me.chkButtonSwap.TabIndex = 56
        Me.chkButtonSwap.Text = "ButSwap"
        Me.chkButtonSwap.UseVisualStyleBackColor = True
        '
        'cmdCopyToKM3000
        '
        Me.cmdCopyToKM3000.Location = New System.Drawing.Point(225, 54)
        Me.cmdCopyToKM3000.Name = "cmdCopyToKM3000"
        Me.cmdCopyToKM3000.Size = New System.Drawing.Size(139, 23)
        Me.cmdCopyToKM3000.TabIndex = 16
        Me.cmdCopyToKM3000.Text = "Copy to KM3000"
        Me.cmdCopyToKM3000.UseVisualStyleBackColor = True
        '
        'cmdImportKM4000
        '
        Me.cmdImportKM4000.Location = New System.Drawing.Point(234, 53)
        Me.cmdImportKM4000.Name = "cmdImportKM4000"
        Me.cmdImportKM4000.Size = New System.Drawing.Size(139, 23)
        Me.cmdImportKM4000.TabIndex = 17
        Me.cmdImportKM4000.Text = "Import KM4000"
        Me.cmdImportKM4000.UseVisualStyleBackColor = True
        Me.cmdImportKM4000.Visible = False
        '
        'txtRSSI9
        '
        Me.txtRSSI9.Location = New System.Drawing.Point(285, 17)
        Me.txtRSSI9.Name = "txtRSSI9"
        Me.txtRSSI9.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI9.TabIndex = 15
        '
        'txtRSSI8
        '
        Me.txtRSSI8.Location = New System.Drawing.Point(255, 17)
        Me.txtRSSI8.Name = "txtRSSI8"
        Me.txtRSSI8.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI8.TabIndex = 14
        '
        'txtRSSI7
        '
        Me.txtRSSI7.Location = New System.Drawing.Point(225, 17)
        Me.txtRSSI7.Name = "txtRSSI7"
        Me.txtRSSI7.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI7.TabIndex = 13
        '
        'txtRSSI6
        '
        Me.txtRSSI6.Location = New System.Drawing.Point(195, 17)
        Me.txtRSSI6.Name = "txtRSSI6"
        Me.txtRSSI6.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI6.TabIndex = 12
        '
        'txtRSSI5
        '
        Me.txtRSSI5.Location = New System.Drawing.Point(165, 17)
        Me.txtRSSI5.Name = "txtRSSI5"
        Me.txtRSSI5.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI5.TabIndex = 11
        '
        'txtRSSI4
        '
        Me.txtRSSI4.Location = New System.Drawing.Point(135, 17)
        Me.txtRSSI4.Name = "txtRSSI4"
        Me.txtRSSI4.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI4.TabIndex = 10
        '
        'txtRSSI3
        '
        Me.txtRSSI3.Location = New System.Drawing.Point(105, 17)
        Me.txtRSSI3.Name = "txtRSSI3"
        Me.txtRSSI3.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI3.TabIndex = 9
        '
        'txtRSSI2
        '
        Me.txtRSSI2.Location = New System.Drawing.Point(75, 17)
        Me.txtRSSI2.Name = "txtRSSI2"
        Me.txtRSSI2.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI2.TabIndex = 8
        '
        'txtRSSI1
        '
        Me.txtRSSI1.Location = New System.Drawing.Point(45, 17)
        Me.txtRSSI1.Name = "txtRSSI1"
        Me.txtRSSI1.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI1.TabIndex = 7
        '
        'txtRSSI0
        '
        Me.txtRSSI0.Location = New System.Drawing.Point(15, 17)
        Me.txtRSSI0.Name = "txtRSSI0"
        Me.txtRSSI0.Size = New System.Drawing.Size(24, 20)
        Me.txtRSSI0.TabIndex = 6
        '
        'chk23Digit
        '
        Me.chk23Digit.AutoSize = True
        Me.chk23Digit.Location = New System.Drawing.Point(312, 19)
        Me.chk23Digit.Name = "chk23Digit"
        Me.chk23Digit.Size = New System.Drawing.Size(67, 17)
        Me.chk23Digit.TabIndex = 5
        Me.chk23Digit.Text = "2/3 Digit"
        Me.chk23Digit.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Power Up Display"
        '
        'txtPowerup
        '
        Me.txtPowerup.Location = New System.Drawing.Point(14, 56)
        Me.txtPowerup.Name = "txtPowerup"
        Me.txtPowerup.Size = New System.Drawing.Size(193, 20)
        Me.txtPowerup.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.cboPMR2)
        Me.GroupBox2.Controls.Add(Me.cboPMR1)
        Me.GroupBox2.Controls.Add(Me.cboPMR0)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 106)
        Me.GroupBox2.TabIndex = 57
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Scanning"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(105, 76)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Drop Time"
        Me.Label25.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(105, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Dwell Time"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(106, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Drop Time"
        '
        'cboPMR2
        '
        Me.cboPMR2.FormattingEnabled = True
        Me.cboPMR2.Location = New System.Drawing.Point(18, 73)
        Me.cboPMR2.Name = "cboPMR2"
        Me.cboPMR2.Size = New System.Drawing.Size(81, 21)
        Me.cboPMR2.TabIndex = 2
        Me.cboPMR2.Visible = False
        '
        'cboPMR1
        '
        Me.cboPMR1.FormattingEnabled = True
        Me.cboPMR1.Location = New System.Drawing.Point(18, 45)
        Me.cboPMR1.Name = "cboPMR1"
        Me.cboPMR1.Size = New System.Drawing.Size(81, 21)
        Me.cboPMR1.TabIndex = 1
        '
        'cboPMR0
        '
        Me.cboPMR0.FormattingEnabled = True
        Me.cboPMR0.Location = New System.Drawing.Point(18, 17)
        Me.cboPMR0.Name = "cboPMR0"
        Me.cboPMR0.Size = New System.Drawing.Size(81, 21)
        Me.cboPMR0.TabIndex = 0
        '
        'flPMR
        '
        Me.flPMR.AllowUserToAddRows = False
        Me.flPMR.AllowUserToDeleteRows = False
        Me.flPMR.AutoRedraw = True
        Me.flPMR.BackColorFrozen = System.Drawing.Color.Empty
        Me.flPMR.ColCount = 2
        Me.flPMR.CurrentColIndex = 1
        Me.flPMR.CurrentRowIndex = 1
        Me.flPMR.EditSelectedText = Nothing
        Me.flPMR.EditSelectionLength = 0
        Me.flPMR.EditSelectionStart = 0
        Me.flPMR.EditText = Nothing
        Me.flPMR.ForeColorFixed = System.Drawing.Color.Empty
        Me.flPMR.ForeColorFrozen = System.Drawing.Color.Empty
        Me.flPMR.FormatProvider = New System.Globalization.CultureInfo("en-GB")
        Me.flPMR.LanguageConfig = Nothing
        Me.flPMR.LeftCol = 1
        Me.flPMR.LicenseKey = ""
        Me.flPMR.Location = New System.Drawing.Point(8, 12)
        Me.flPMR.Name = "flPMR"
        Me.flPMR.RowCount = 101
        Me.flPMR.ScrollBars = MstGrid.ScrollBars.Vertical
        Me.flPMR.Size = New System.Drawing.Size(748, 298)
        Me.flPMR.TabIndex = 1
        Me.flPMR.ThemeCustomColorFrom = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.flPMR.ThemeCustomColorTo = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.flPMR.TopRow = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmProgKM4000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcKM4000)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgKM4000"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tcKM4000.ResumeLayout(False)
        Me.PMR.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gbRSSI.ResumeLayout(False)
        Me.gbRSSI.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcKM4000 As System.Windows.Forms.TabControl
    Friend WithEvents PMR As System.Windows.Forms.TabPage
    Friend WithEvents flPMR As MstGrid.grdView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboPMR2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPMR1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPMR0 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboToneChannelChange As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cboToneTXExpiry As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboToneStopScan As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboToneStartScan As System.Windows.Forms.ComboBox
    Friend WithEvents gbRSSI As System.Windows.Forms.GroupBox
    Friend WithEvents txtPowerup As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents chk23Digit As System.Windows.Forms.CheckBox
    Friend WithEvents txtRSSI9 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI8 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI7 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI6 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI5 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRSSI0 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveMute As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdMuteDec As System.Windows.Forms.Button
    Friend WithEvents cmdMuteInc As System.Windows.Forms.Button
    Friend WithEvents lblPMRMuteLevel As System.Windows.Forms.Label
    Friend WithEvents cmdCopyToKM3000 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDivider_4000 As System.Windows.Forms.TextBox
    Friend WithEvents txtRef_4000 As System.Windows.Forms.TextBox
    Friend WithEvents cboBand4000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmdImportKM4000 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboExternalPower As System.Windows.Forms.ComboBox
    Friend WithEvents chkCTCSSDefeat As System.Windows.Forms.CheckBox
    Friend WithEvents chkButtonSwap As System.Windows.Forms.CheckBox
End Class
