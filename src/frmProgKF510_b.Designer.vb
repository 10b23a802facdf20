<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgKF510_b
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
        Me.tc510B = New System.Windows.Forms.TabControl
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkRemoteControl = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkCompander = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtRXFreq1_b = New System.Windows.Forms.TextBox
        Me.cboRXTone1_b = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label678 = New System.Windows.Forms.Label
        Me.txtTXFreq1_b = New System.Windows.Forms.TextBox
        Me.cboTXTone1_b = New System.Windows.Forms.ComboBox
        Me.Label679 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkRXBPF2 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cboRXTone0_b = New System.Windows.Forms.ComboBox
        Me.txtRXFreq0_b = New System.Windows.Forms.TextBox
        Me.Label673 = New System.Windows.Forms.Label
        Me.txtTXFreq0_b = New System.Windows.Forms.TextBox
        Me.Label672 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboTXTone0_b = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboDivider = New System.Windows.Forms.ComboBox
        Me.Label677 = New System.Windows.Forms.Label
        Me.cboBand_b = New System.Windows.Forms.ComboBox
        Me.Label674 = New System.Windows.Forms.Label
        Me.Label680 = New System.Windows.Forms.Label
        Me.cboChanBW_b = New System.Windows.Forms.ComboBox
        Me.Label681 = New System.Windows.Forms.Label
        Me.cboRefBW_b = New System.Windows.Forms.ComboBox
        Me.cboTX_DELAY_TIME_b = New System.Windows.Forms.ComboBox
        Me.Label654 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtChannelDisplay1_b = New System.Windows.Forms.TextBox
        Me.txtChannelDisplay_b = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkBeaconCTCSS = New System.Windows.Forms.CheckBox
        Me.chkKeydownText = New System.Windows.Forms.CheckBox
        Me.txtToneDur2 = New System.Windows.Forms.TextBox
        Me.chkReduceLevel = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBeacon1 = New System.Windows.Forms.TextBox
        Me.txtToneDur1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBeacon0 = New System.Windows.Forms.TextBox
        Me.txtCharRXClose = New System.Windows.Forms.TextBox
        Me.txtToneDur0 = New System.Windows.Forms.TextBox
        Me.chkCharRXClose = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtToneFreq_b = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboCALLSIGN_INHIBIT_TIME_b = New System.Windows.Forms.ComboBox
        Me.cboDROP_CTCSS_TIME_b = New System.Windows.Forms.ComboBox
        Me.Label655 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboTX_TIMEOUT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboINACT_TIME = New System.Windows.Forms.ComboBox
        Me.cboBEACON_TIME = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox75 = New System.Windows.Forms.GroupBox
        Me.txtDCS_MAX_b = New System.Windows.Forms.TextBox
        Me.txtDCS_OPEN_b = New System.Windows.Forms.TextBox
        Me.Label642 = New System.Windows.Forms.Label
        Me.Label643 = New System.Windows.Forms.Label
        Me.tc510B.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox75.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc510B
        '
        Me.tc510B.Controls.Add(Me.TabPage27)
        Me.tc510B.Location = New System.Drawing.Point(0, 0)
        Me.tc510B.Name = "tc510B"
        Me.tc510B.SelectedIndex = 0
        Me.tc510B.Size = New System.Drawing.Size(768, 500)
        Me.tc510B.TabIndex = 58
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.GroupBox7)
        Me.TabPage27.Controls.Add(Me.GroupBox4)
        Me.TabPage27.Controls.Add(Me.cboTX_DELAY_TIME_b)
        Me.TabPage27.Controls.Add(Me.Label654)
        Me.TabPage27.Controls.Add(Me.GroupBox3)
        Me.TabPage27.Controls.Add(Me.GroupBox2)
        Me.TabPage27.Controls.Add(Me.GroupBox1)
        Me.TabPage27.Controls.Add(Me.GroupBox75)
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(760, 474)
        Me.TabPage27.TabIndex = 1
        Me.TabPage27.Text = "Settings"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkRemoteControl)
        Me.GroupBox7.Location = New System.Drawing.Point(19, 260)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(164, 43)
        Me.GroupBox7.TabIndex = 85
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Remote Control"
        '
        'chkRemoteControl
        '
        Me.chkRemoteControl.AutoSize = True
        Me.chkRemoteControl.Location = New System.Drawing.Point(9, 16)
        Me.chkRemoteControl.Name = "chkRemoteControl"
        Me.chkRemoteControl.Size = New System.Drawing.Size(99, 17)
        Me.chkRemoteControl.TabIndex = 0
        Me.chkRemoteControl.Text = "Remote Control"
        Me.chkRemoteControl.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkCompander)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.chkRXBPF2)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.cboDivider)
        Me.GroupBox4.Controls.Add(Me.Label677)
        Me.GroupBox4.Controls.Add(Me.cboBand_b)
        Me.GroupBox4.Controls.Add(Me.Label674)
        Me.GroupBox4.Controls.Add(Me.Label680)
        Me.GroupBox4.Controls.Add(Me.cboChanBW_b)
        Me.GroupBox4.Controls.Add(Me.Label681)
        Me.GroupBox4.Controls.Add(Me.cboRefBW_b)
        Me.GroupBox4.Location = New System.Drawing.Point(509, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(236, 367)
        Me.GroupBox4.TabIndex = 84
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Frequency Settings"
        '
        'chkCompander
        '
        Me.chkCompander.AutoSize = True
        Me.chkCompander.Location = New System.Drawing.Point(112, 334)
        Me.chkCompander.Name = "chkCompander"
        Me.chkCompander.Size = New System.Drawing.Size(102, 17)
        Me.chkCompander.TabIndex = 31
        Me.chkCompander.Text = "Use Compander"
        Me.chkCompander.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtRXFreq1_b)
        Me.GroupBox6.Controls.Add(Me.cboRXTone1_b)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label678)
        Me.GroupBox6.Controls.Add(Me.txtTXFreq1_b)
        Me.GroupBox6.Controls.Add(Me.cboTXTone1_b)
        Me.GroupBox6.Controls.Add(Me.Label679)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 133)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(217, 104)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Channel 1"
        '
        'txtRXFreq1_b
        '
        Me.txtRXFreq1_b.Location = New System.Drawing.Point(103, 34)
        Me.txtRXFreq1_b.Name = "txtRXFreq1_b"
        Me.txtRXFreq1_b.Size = New System.Drawing.Size(72, 20)
        Me.txtRXFreq1_b.TabIndex = 36
        '
        'cboRXTone1_b
        '
        Me.cboRXTone1_b.FormattingEnabled = True
        Me.cboRXTone1_b.Location = New System.Drawing.Point(103, 72)
        Me.cboRXTone1_b.Name = "cboRXTone1_b"
        Me.cboRXTone1_b.Size = New System.Drawing.Size(72, 21)
        Me.cboRXTone1_b.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(104, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "RX 2"
        '
        'Label678
        '
        Me.Label678.AutoSize = True
        Me.Label678.Location = New System.Drawing.Point(103, 58)
        Me.Label678.Name = "Label678"
        Me.Label678.Size = New System.Drawing.Size(50, 13)
        Me.Label678.TabIndex = 13
        Me.Label678.Text = "RX Tone"
        '
        'txtTXFreq1_b
        '
        Me.txtTXFreq1_b.Location = New System.Drawing.Point(15, 34)
        Me.txtTXFreq1_b.Name = "txtTXFreq1_b"
        Me.txtTXFreq1_b.Size = New System.Drawing.Size(72, 20)
        Me.txtTXFreq1_b.TabIndex = 34
        '
        'cboTXTone1_b
        '
        Me.cboTXTone1_b.FormattingEnabled = True
        Me.cboTXTone1_b.Location = New System.Drawing.Point(15, 73)
        Me.cboTXTone1_b.Name = "cboTXTone1_b"
        Me.cboTXTone1_b.Size = New System.Drawing.Size(72, 21)
        Me.cboTXTone1_b.TabIndex = 10
        '
        'Label679
        '
        Me.Label679.AutoSize = True
        Me.Label679.Location = New System.Drawing.Point(12, 58)
        Me.Label679.Name = "Label679"
        Me.Label679.Size = New System.Drawing.Size(49, 13)
        Me.Label679.TabIndex = 11
        Me.Label679.Text = "TX Tone"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "TX 2"
        '
        'chkRXBPF2
        '
        Me.chkRXBPF2.AutoSize = True
        Me.chkRXBPF2.Location = New System.Drawing.Point(24, 334)
        Me.chkRXBPF2.Name = "chkRXBPF2"
        Me.chkRXBPF2.Size = New System.Drawing.Size(73, 17)
        Me.chkRXBPF2.TabIndex = 29
        Me.chkRXBPF2.Text = "RX BPF 2"
        Me.chkRXBPF2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboRXTone0_b)
        Me.GroupBox5.Controls.Add(Me.txtRXFreq0_b)
        Me.GroupBox5.Controls.Add(Me.Label673)
        Me.GroupBox5.Controls.Add(Me.txtTXFreq0_b)
        Me.GroupBox5.Controls.Add(Me.Label672)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.cboTXTone0_b)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(217, 104)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Channel 1"
        '
        'cboRXTone0_b
        '
        Me.cboRXTone0_b.FormattingEnabled = True
        Me.cboRXTone0_b.Location = New System.Drawing.Point(103, 73)
        Me.cboRXTone0_b.Name = "cboRXTone0_b"
        Me.cboRXTone0_b.Size = New System.Drawing.Size(72, 21)
        Me.cboRXTone0_b.TabIndex = 39
        '
        'txtRXFreq0_b
        '
        Me.txtRXFreq0_b.Location = New System.Drawing.Point(103, 33)
        Me.txtRXFreq0_b.Name = "txtRXFreq0_b"
        Me.txtRXFreq0_b.Size = New System.Drawing.Size(72, 20)
        Me.txtRXFreq0_b.TabIndex = 28
        '
        'Label673
        '
        Me.Label673.AutoSize = True
        Me.Label673.Location = New System.Drawing.Point(12, 19)
        Me.Label673.Name = "Label673"
        Me.Label673.Size = New System.Drawing.Size(30, 13)
        Me.Label673.TabIndex = 25
        Me.Label673.Text = "TX 1"
        '
        'txtTXFreq0_b
        '
        Me.txtTXFreq0_b.Location = New System.Drawing.Point(15, 33)
        Me.txtTXFreq0_b.Name = "txtTXFreq0_b"
        Me.txtTXFreq0_b.Size = New System.Drawing.Size(72, 20)
        Me.txtTXFreq0_b.TabIndex = 26
        '
        'Label672
        '
        Me.Label672.AutoSize = True
        Me.Label672.Location = New System.Drawing.Point(103, 18)
        Me.Label672.Name = "Label672"
        Me.Label672.Size = New System.Drawing.Size(31, 13)
        Me.Label672.TabIndex = 27
        Me.Label672.Text = "RX 1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(103, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "RX Tone"
        '
        'cboTXTone0_b
        '
        Me.cboTXTone0_b.FormattingEnabled = True
        Me.cboTXTone0_b.Location = New System.Drawing.Point(15, 73)
        Me.cboTXTone0_b.Name = "cboTXTone0_b"
        Me.cboTXTone0_b.Size = New System.Drawing.Size(72, 21)
        Me.cboTXTone0_b.TabIndex = 37
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "TX Tone"
        '
        'cboDivider
        '
        Me.cboDivider.FormattingEnabled = True
        Me.cboDivider.Items.AddRange(New Object() {"64", "128"})
        Me.cboDivider.Location = New System.Drawing.Point(24, 265)
        Me.cboDivider.Name = "cboDivider"
        Me.cboDivider.Size = New System.Drawing.Size(72, 21)
        Me.cboDivider.TabIndex = 32
        '
        'Label677
        '
        Me.Label677.AutoSize = True
        Me.Label677.Location = New System.Drawing.Point(113, 249)
        Me.Label677.Name = "Label677"
        Me.Label677.Size = New System.Drawing.Size(32, 13)
        Me.Label677.TabIndex = 2
        Me.Label677.Text = "Band"
        '
        'cboBand_b
        '
        Me.cboBand_b.FormattingEnabled = True
        Me.cboBand_b.Location = New System.Drawing.Point(112, 265)
        Me.cboBand_b.Name = "cboBand_b"
        Me.cboBand_b.Size = New System.Drawing.Size(72, 21)
        Me.cboBand_b.TabIndex = 1
        '
        'Label674
        '
        Me.Label674.AutoSize = True
        Me.Label674.Location = New System.Drawing.Point(21, 251)
        Me.Label674.Name = "Label674"
        Me.Label674.Size = New System.Drawing.Size(40, 13)
        Me.Label674.TabIndex = 24
        Me.Label674.Text = "Divider"
        '
        'Label680
        '
        Me.Label680.AutoSize = True
        Me.Label680.Location = New System.Drawing.Point(113, 291)
        Me.Label680.Name = "Label680"
        Me.Label680.Size = New System.Drawing.Size(53, 13)
        Me.Label680.TabIndex = 9
        Me.Label680.Text = "Chan BW"
        '
        'cboChanBW_b
        '
        Me.cboChanBW_b.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cboChanBW_b.FormattingEnabled = True
        Me.cboChanBW_b.Items.AddRange(New Object() {"25kHz", "12.5kHz"})
        Me.cboChanBW_b.Location = New System.Drawing.Point(112, 307)
        Me.cboChanBW_b.Name = "cboChanBW_b"
        Me.cboChanBW_b.Size = New System.Drawing.Size(72, 21)
        Me.cboChanBW_b.TabIndex = 8
        '
        'Label681
        '
        Me.Label681.AutoSize = True
        Me.Label681.Location = New System.Drawing.Point(21, 289)
        Me.Label681.Name = "Label681"
        Me.Label681.Size = New System.Drawing.Size(45, 13)
        Me.Label681.TabIndex = 4
        Me.Label681.Text = "Ref BW"
        '
        'cboRefBW_b
        '
        Me.cboRefBW_b.FormattingEnabled = True
        Me.cboRefBW_b.Items.AddRange(New Object() {"5kHz", "6.25kHz", "10kHz", "12.5kHz"})
        Me.cboRefBW_b.Location = New System.Drawing.Point(24, 306)
        Me.cboRefBW_b.Name = "cboRefBW_b"
        Me.cboRefBW_b.Size = New System.Drawing.Size(72, 21)
        Me.cboRefBW_b.TabIndex = 3
        '
        'cboTX_DELAY_TIME_b
        '
        Me.cboTX_DELAY_TIME_b.FormattingEnabled = True
        Me.cboTX_DELAY_TIME_b.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cboTX_DELAY_TIME_b.Location = New System.Drawing.Point(8, 428)
        Me.cboTX_DELAY_TIME_b.Name = "cboTX_DELAY_TIME_b"
        Me.cboTX_DELAY_TIME_b.Size = New System.Drawing.Size(51, 21)
        Me.cboTX_DELAY_TIME_b.TabIndex = 58
        Me.cboTX_DELAY_TIME_b.Visible = False
        '
        'Label654
        '
        Me.Label654.AutoSize = True
        Me.Label654.Location = New System.Drawing.Point(5, 413)
        Me.Label654.Name = "Label654"
        Me.Label654.Size = New System.Drawing.Size(94, 13)
        Me.Label654.TabIndex = 59
        Me.Label654.Text = "TX TT Drop Delay"
        Me.Label654.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtChannelDisplay1_b)
        Me.GroupBox3.Controls.Add(Me.txtChannelDisplay_b)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(192, 260)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(311, 125)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Front Panel Display"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Line 2"
        '
        'txtChannelDisplay1_b
        '
        Me.txtChannelDisplay1_b.Location = New System.Drawing.Point(6, 73)
        Me.txtChannelDisplay1_b.Name = "txtChannelDisplay1_b"
        Me.txtChannelDisplay1_b.Size = New System.Drawing.Size(139, 20)
        Me.txtChannelDisplay1_b.TabIndex = 35
        '
        'txtChannelDisplay_b
        '
        Me.txtChannelDisplay_b.Location = New System.Drawing.Point(6, 33)
        Me.txtChannelDisplay_b.Name = "txtChannelDisplay_b"
        Me.txtChannelDisplay_b.Size = New System.Drawing.Size(139, 20)
        Me.txtChannelDisplay_b.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Line 1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkBeaconCTCSS)
        Me.GroupBox2.Controls.Add(Me.chkKeydownText)
        Me.GroupBox2.Controls.Add(Me.txtToneDur2)
        Me.GroupBox2.Controls.Add(Me.chkReduceLevel)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtBeacon1)
        Me.GroupBox2.Controls.Add(Me.txtToneDur1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtBeacon0)
        Me.GroupBox2.Controls.Add(Me.txtCharRXClose)
        Me.GroupBox2.Controls.Add(Me.txtToneDur0)
        Me.GroupBox2.Controls.Add(Me.chkCharRXClose)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtToneFreq_b)
        Me.GroupBox2.Location = New System.Drawing.Point(192, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(311, 237)
        Me.GroupBox2.TabIndex = 82
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Beacon"
        '
        'chkBeaconCTCSS
        '
        Me.chkBeaconCTCSS.AutoSize = True
        Me.chkBeaconCTCSS.Location = New System.Drawing.Point(9, 207)
        Me.chkBeaconCTCSS.Name = "chkBeaconCTCSS"
        Me.chkBeaconCTCSS.Size = New System.Drawing.Size(134, 17)
        Me.chkBeaconCTCSS.TabIndex = 88
        Me.chkBeaconCTCSS.Text = "Beacon Sends CTCSS"
        Me.chkBeaconCTCSS.UseVisualStyleBackColor = True
        '
        'chkKeydownText
        '
        Me.chkKeydownText.AutoSize = True
        Me.chkKeydownText.Location = New System.Drawing.Point(9, 184)
        Me.chkKeydownText.Name = "chkKeydownText"
        Me.chkKeydownText.Size = New System.Drawing.Size(122, 17)
        Me.chkKeydownText.TabIndex = 87
        Me.chkKeydownText.Text = "Send Keydown Text"
        Me.chkKeydownText.UseVisualStyleBackColor = True
        '
        'txtToneDur2
        '
        Me.txtToneDur2.Location = New System.Drawing.Point(156, 108)
        Me.txtToneDur2.Name = "txtToneDur2"
        Me.txtToneDur2.Size = New System.Drawing.Size(56, 20)
        Me.txtToneDur2.TabIndex = 86
        Me.txtToneDur2.Text = "50"
        '
        'chkReduceLevel
        '
        Me.chkReduceLevel.AutoSize = True
        Me.chkReduceLevel.Location = New System.Drawing.Point(9, 161)
        Me.chkReduceLevel.Name = "chkReduceLevel"
        Me.chkReduceLevel.Size = New System.Drawing.Size(148, 17)
        Me.chkReduceLevel.TabIndex = 85
        Me.chkReduceLevel.Text = "Reduce Level if RX Open"
        Me.chkReduceLevel.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 13)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "Carrier Loss Character"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Keydown Text Text"
        '
        'txtBeacon1
        '
        Me.txtBeacon1.Location = New System.Drawing.Point(6, 73)
        Me.txtBeacon1.Name = "txtBeacon1"
        Me.txtBeacon1.Size = New System.Drawing.Size(139, 20)
        Me.txtBeacon1.TabIndex = 81
        '
        'txtToneDur1
        '
        Me.txtToneDur1.Location = New System.Drawing.Point(156, 73)
        Me.txtToneDur1.Name = "txtToneDur1"
        Me.txtToneDur1.Size = New System.Drawing.Size(56, 20)
        Me.txtToneDur1.TabIndex = 82
        Me.txtToneDur1.Text = "50"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Beacon Text"
        '
        'txtBeacon0
        '
        Me.txtBeacon0.Location = New System.Drawing.Point(6, 37)
        Me.txtBeacon0.Name = "txtBeacon0"
        Me.txtBeacon0.Size = New System.Drawing.Size(139, 20)
        Me.txtBeacon0.TabIndex = 73
        '
        'txtCharRXClose
        '
        Me.txtCharRXClose.Location = New System.Drawing.Point(6, 108)
        Me.txtCharRXClose.Name = "txtCharRXClose"
        Me.txtCharRXClose.Size = New System.Drawing.Size(25, 20)
        Me.txtCharRXClose.TabIndex = 80
        '
        'txtToneDur0
        '
        Me.txtToneDur0.Location = New System.Drawing.Point(156, 37)
        Me.txtToneDur0.Name = "txtToneDur0"
        Me.txtToneDur0.Size = New System.Drawing.Size(56, 20)
        Me.txtToneDur0.TabIndex = 75
        Me.txtToneDur0.Text = "50"
        '
        'chkCharRXClose
        '
        Me.chkCharRXClose.AutoSize = True
        Me.chkCharRXClose.Location = New System.Drawing.Point(9, 138)
        Me.chkCharRXClose.Name = "chkCharRXClose"
        Me.chkCharRXClose.Size = New System.Drawing.Size(137, 17)
        Me.chkCharRXClose.TabIndex = 79
        Me.chkCharRXClose.Text = "Send Char on RX close"
        Me.chkCharRXClose.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(153, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Dot Duration mS"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(249, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Tone Freq"
        '
        'txtToneFreq_b
        '
        Me.txtToneFreq_b.Location = New System.Drawing.Point(252, 37)
        Me.txtToneFreq_b.Name = "txtToneFreq_b"
        Me.txtToneFreq_b.Size = New System.Drawing.Size(53, 20)
        Me.txtToneFreq_b.TabIndex = 77
        Me.txtToneFreq_b.Text = "800"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboCALLSIGN_INHIBIT_TIME_b)
        Me.GroupBox1.Controls.Add(Me.cboDROP_CTCSS_TIME_b)
        Me.GroupBox1.Controls.Add(Me.Label655)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboTX_TIMEOUT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboINACT_TIME)
        Me.GroupBox1.Controls.Add(Me.cboBEACON_TIME)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(164, 237)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Timings"
        '
        'cboCALLSIGN_INHIBIT_TIME_b
        '
        Me.cboCALLSIGN_INHIBIT_TIME_b.FormattingEnabled = True
        Me.cboCALLSIGN_INHIBIT_TIME_b.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cboCALLSIGN_INHIBIT_TIME_b.Location = New System.Drawing.Point(9, 78)
        Me.cboCALLSIGN_INHIBIT_TIME_b.Name = "cboCALLSIGN_INHIBIT_TIME_b"
        Me.cboCALLSIGN_INHIBIT_TIME_b.Size = New System.Drawing.Size(51, 21)
        Me.cboCALLSIGN_INHIBIT_TIME_b.TabIndex = 63
        '
        'cboDROP_CTCSS_TIME_b
        '
        Me.cboDROP_CTCSS_TIME_b.FormattingEnabled = True
        Me.cboDROP_CTCSS_TIME_b.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cboDROP_CTCSS_TIME_b.Location = New System.Drawing.Point(9, 37)
        Me.cboDROP_CTCSS_TIME_b.Name = "cboDROP_CTCSS_TIME_b"
        Me.cboDROP_CTCSS_TIME_b.Size = New System.Drawing.Size(51, 21)
        Me.cboDROP_CTCSS_TIME_b.TabIndex = 60
        '
        'Label655
        '
        Me.Label655.AutoSize = True
        Me.Label655.Location = New System.Drawing.Point(6, 22)
        Me.Label655.Name = "Label655"
        Me.Label655.Size = New System.Drawing.Size(155, 13)
        Me.Label655.TabIndex = 61
        Me.Label655.Text = "TX CTCSS Drop Time 100's ms"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "TX Char Inhibit secs secs"
        '
        'cboTX_TIMEOUT
        '
        Me.cboTX_TIMEOUT.FormattingEnabled = True
        Me.cboTX_TIMEOUT.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60"})
        Me.cboTX_TIMEOUT.Location = New System.Drawing.Point(9, 119)
        Me.cboTX_TIMEOUT.Name = "cboTX_TIMEOUT"
        Me.cboTX_TIMEOUT.Size = New System.Drawing.Size(51, 21)
        Me.cboTX_TIMEOUT.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "TX Max mins"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Beacon Time mins - 0 to inhibit"
        '
        'cboINACT_TIME
        '
        Me.cboINACT_TIME.FormattingEnabled = True
        Me.cboINACT_TIME.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cboINACT_TIME.Location = New System.Drawing.Point(9, 160)
        Me.cboINACT_TIME.Name = "cboINACT_TIME"
        Me.cboINACT_TIME.Size = New System.Drawing.Size(51, 21)
        Me.cboINACT_TIME.TabIndex = 69
        '
        'cboBEACON_TIME
        '
        Me.cboBEACON_TIME.FormattingEnabled = True
        Me.cboBEACON_TIME.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboBEACON_TIME.Location = New System.Drawing.Point(9, 201)
        Me.cboBEACON_TIME.Name = "cboBEACON_TIME"
        Me.cboBEACON_TIME.Size = New System.Drawing.Size(51, 21)
        Me.cboBEACON_TIME.TabIndex = 71
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Inactivity Time secs"
        '
        'GroupBox75
        '
        Me.GroupBox75.Controls.Add(Me.txtDCS_MAX_b)
        Me.GroupBox75.Controls.Add(Me.txtDCS_OPEN_b)
        Me.GroupBox75.Controls.Add(Me.Label642)
        Me.GroupBox75.Controls.Add(Me.Label643)
        Me.GroupBox75.Location = New System.Drawing.Point(19, 310)
        Me.GroupBox75.Name = "GroupBox75"
        Me.GroupBox75.Size = New System.Drawing.Size(164, 75)
        Me.GroupBox75.TabIndex = 37
        Me.GroupBox75.TabStop = False
        Me.GroupBox75.Text = "CTCSS Decode Settings"
        '
        'txtDCS_MAX_b
        '
        Me.txtDCS_MAX_b.Location = New System.Drawing.Point(72, 39)
        Me.txtDCS_MAX_b.Name = "txtDCS_MAX_b"
        Me.txtDCS_MAX_b.Size = New System.Drawing.Size(49, 20)
        Me.txtDCS_MAX_b.TabIndex = 41
        '
        'txtDCS_OPEN_b
        '
        Me.txtDCS_OPEN_b.Location = New System.Drawing.Point(9, 39)
        Me.txtDCS_OPEN_b.Name = "txtDCS_OPEN_b"
        Me.txtDCS_OPEN_b.Size = New System.Drawing.Size(49, 20)
        Me.txtDCS_OPEN_b.TabIndex = 40
        '
        'Label642
        '
        Me.Label642.AutoSize = True
        Me.Label642.Location = New System.Drawing.Point(71, 23)
        Me.Label642.Name = "Label642"
        Me.Label642.Size = New System.Drawing.Size(27, 13)
        Me.Label642.TabIndex = 15
        Me.Label642.Text = "Max"
        '
        'Label643
        '
        Me.Label643.AutoSize = True
        Me.Label643.Location = New System.Drawing.Point(9, 23)
        Me.Label643.Name = "Label643"
        Me.Label643.Size = New System.Drawing.Size(46, 13)
        Me.Label643.TabIndex = 14
        Me.Label643.Text = "Open At"
        '
        'frmProgKF510_b
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.tc510B)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgKF510_b"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tc510B.ResumeLayout(False)
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage27.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox75.ResumeLayout(False)
        Me.GroupBox75.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tc510B As System.Windows.Forms.TabControl
    Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
    Friend WithEvents Label655 As System.Windows.Forms.Label
    Friend WithEvents cboDROP_CTCSS_TIME_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label654 As System.Windows.Forms.Label
    Friend WithEvents cboTX_DELAY_TIME_b As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox75 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDCS_MAX_b As System.Windows.Forms.TextBox
    Friend WithEvents txtDCS_OPEN_b As System.Windows.Forms.TextBox
    Friend WithEvents Label642 As System.Windows.Forms.Label
    Friend WithEvents Label643 As System.Windows.Forms.Label
    Friend WithEvents cboDivider As System.Windows.Forms.ComboBox
    Friend WithEvents chkCompander As System.Windows.Forms.CheckBox
    Friend WithEvents chkRXBPF2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtRXFreq0_b As System.Windows.Forms.TextBox
    Friend WithEvents Label672 As System.Windows.Forms.Label
    Friend WithEvents txtTXFreq0_b As System.Windows.Forms.TextBox
    Friend WithEvents Label673 As System.Windows.Forms.Label
    Friend WithEvents Label674 As System.Windows.Forms.Label
    Friend WithEvents Label677 As System.Windows.Forms.Label
    Friend WithEvents cboBand_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label678 As System.Windows.Forms.Label
    Friend WithEvents cboRXTone1_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label679 As System.Windows.Forms.Label
    Friend WithEvents cboTXTone1_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label680 As System.Windows.Forms.Label
    Friend WithEvents cboChanBW_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label681 As System.Windows.Forms.Label
    Friend WithEvents cboRefBW_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCALLSIGN_INHIBIT_TIME_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTX_TIMEOUT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBEACON_TIME As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboINACT_TIME As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtChannelDisplay_b As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtToneFreq_b As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCharRXClose As System.Windows.Forms.TextBox
    Friend WithEvents chkCharRXClose As System.Windows.Forms.CheckBox
    Friend WithEvents txtChannelDisplay1_b As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBeacon1 As System.Windows.Forms.TextBox
    Friend WithEvents txtToneDur1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeacon0 As System.Windows.Forms.TextBox
    Friend WithEvents txtToneDur0 As System.Windows.Forms.TextBox
    Friend WithEvents chkReduceLevel As System.Windows.Forms.CheckBox
    Friend WithEvents txtToneDur2 As System.Windows.Forms.TextBox
    Friend WithEvents chkKeydownText As System.Windows.Forms.CheckBox
    Friend WithEvents chkBeaconCTCSS As System.Windows.Forms.CheckBox
    Friend WithEvents txtRXFreq1_b As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTXFreq1_b As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboRXTone0_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboTXTone0_b As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRemoteControl As System.Windows.Forms.CheckBox
End Class
