<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblRetryCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtRetryCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSerial = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtSerial = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.txtProg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtOut = New System.Windows.Forms.TextBox()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.txtIn = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.tmrTiming = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReset = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.flashTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRSSI = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTXTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTimerCount_4 = New System.Windows.Forms.Timer(Me.components)
        Me.lblLastFile = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.RadioTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KF510ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KF510BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KM4000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KM3000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.cboSerialPort = New System.Windows.Forms.ToolStripComboBox()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DespatcherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdESN = New System.Windows.Forms.Button()
        Me.cmdVersion = New System.Windows.Forms.Button()
        Me.cmdSaveFile = New System.Windows.Forms.Button()
        Me.cmdLoadFile = New System.Windows.Forms.Button()
        Me.cmdRead = New System.Windows.Forms.Button()
        Me.cmdProgram = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MSComm = New SCommLib.SComm()
        Me.cbLog = New System.Windows.Forms.CheckBox()
        Me.tmrRFType = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRetryCount, Me.txtRetryCount, Me.lblSerial, Me.txtSerial, Me.ProgressBar1, Me.txtProg, Me.lblVersion, Me.txtVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 551)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblRetryCount
        '
        Me.lblRetryCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.lblRetryCount.Name = "lblRetryCount"
        Me.lblRetryCount.Size = New System.Drawing.Size(66, 17)
        Me.lblRetryCount.Text = "Retry Count"
        Me.lblRetryCount.Visible = False
        '
        'txtRetryCount
        '
        Me.txtRetryCount.Name = "txtRetryCount"
        Me.txtRetryCount.Size = New System.Drawing.Size(13, 17)
        Me.txtRetryCount.Text = "0"
        Me.txtRetryCount.Visible = False
        '
        'lblSerial
        '
        Me.lblSerial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(73, 17)
        Me.lblSerial.Text = "Serial Number"
        Me.lblSerial.Visible = False
        '
        'txtSerial
        '
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(0, 17)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'txtProg
        '
        Me.txtProg.Name = "txtProg"
        Me.txtProg.Size = New System.Drawing.Size(0, 17)
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 17)
        Me.lblVersion.Text = "Version"
        Me.lblVersion.Visible = False
        '
        'txtVersion
        '
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(0, 17)
        '
        'txtOut
        '
        Me.txtOut.Location = New System.Drawing.Point(342, 551)
        Me.txtOut.Name = "txtOut"
        Me.txtOut.Size = New System.Drawing.Size(439, 20)
        Me.txtOut.TabIndex = 29
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 529)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 30
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(260, 534)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(38, 13)
        Me.lblSpeed.TabIndex = 54
        Me.lblSpeed.Text = "Speed"
        '
        'txtIn
        '
        Me.txtIn.Location = New System.Drawing.Point(341, 529)
        Me.txtIn.Name = "txtIn"
        Me.txtIn.Size = New System.Drawing.Size(439, 20)
        Me.txtIn.TabIndex = 53
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Black.ICO")
        Me.ImageList1.Images.SetKeyName(1, "Blue.ico")
        Me.ImageList1.Images.SetKeyName(2, "Brown.ico")
        Me.ImageList1.Images.SetKeyName(3, "DarkBlue.ICO")
        Me.ImageList1.Images.SetKeyName(4, "Green.ico")
        Me.ImageList1.Images.SetKeyName(5, "Orange.ico")
        Me.ImageList1.Images.SetKeyName(6, "Purple.ico")
        Me.ImageList1.Images.SetKeyName(7, "Red.ICO")
        Me.ImageList1.Images.SetKeyName(8, "Turq.ICO")
        Me.ImageList1.Images.SetKeyName(9, "white.ICO")
        Me.ImageList1.Images.SetKeyName(10, "Yellow.ico")
        Me.ImageList1.Images.SetKeyName(11, "MOON01.ICO")
        Me.ImageList1.Images.SetKeyName(12, "MOON02.ICO")
        Me.ImageList1.Images.SetKeyName(13, "MOON03.ICO")
        Me.ImageList1.Images.SetKeyName(14, "MOON04.ICO")
        Me.ImageList1.Images.SetKeyName(15, "MOON05.ICO")
        Me.ImageList1.Images.SetKeyName(16, "MOON06.ICO")
        Me.ImageList1.Images.SetKeyName(17, "MOON07.ICO")
        Me.ImageList1.Images.SetKeyName(18, "MOON08.ICO")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tmrTiming
        '
        Me.tmrTiming.Interval = 10
        '
        'tmrReset
        '
        Me.tmrReset.Interval = 2000
        '
        'flashTimer1
        '
        Me.flashTimer1.Interval = 1000
        '
        'tmrRSSI
        '
        Me.tmrRSSI.Interval = 1000
        '
        'tmrTXTimer
        '
        Me.tmrTXTimer.Interval = 1000
        '
        'tmrTimerCount_4
        '
        Me.tmrTimerCount_4.Interval = 1000
        '
        'lblLastFile
        '
        Me.lblLastFile.AutoSize = True
        Me.lblLastFile.Location = New System.Drawing.Point(2, 534)
        Me.lblLastFile.Name = "lblLastFile"
        Me.lblLastFile.Size = New System.Drawing.Size(0, 13)
        Me.lblLastFile.TabIndex = 58
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RadioTypeToolStripMenuItem, Me.ToolStripTextBox1, Me.cboSerialPort, Me.ModeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 27)
        Me.MenuStrip1.TabIndex = 59
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'RadioTypeToolStripMenuItem
        '
        Me.RadioTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KF510ToolStripMenuItem, Me.KF510BToolStripMenuItem, Me.KM4000ToolStripMenuItem, Me.KM3000ToolStripMenuItem})
        Me.RadioTypeToolStripMenuItem.Name = "RadioTypeToolStripMenuItem"
        Me.RadioTypeToolStripMenuItem.Size = New System.Drawing.Size(76, 23)
        Me.RadioTypeToolStripMenuItem.Text = "Radio Type"
        '
        'KF510ToolStripMenuItem
        '
        Me.KF510ToolStripMenuItem.Name = "KF510ToolStripMenuItem"
        Me.KF510ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.KF510ToolStripMenuItem.Text = "KF510"
        '
        'KF510BToolStripMenuItem
        '
        Me.KF510BToolStripMenuItem.Name = "KF510BToolStripMenuItem"
        Me.KF510BToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.KF510BToolStripMenuItem.Text = "KF510X"
        '
        'KM4000ToolStripMenuItem
        '
        Me.KM4000ToolStripMenuItem.Name = "KM4000ToolStripMenuItem"
        Me.KM4000ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.KM4000ToolStripMenuItem.Text = "KM4000"
        '
        'KM3000ToolStripMenuItem
        '
        Me.KM3000ToolStripMenuItem.Name = "KM3000ToolStripMenuItem"
        Me.KM3000ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.KM3000ToolStripMenuItem.Text = "KM3000"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(80, 23)
        Me.ToolStripTextBox1.Text = "Comm Port - "
        '
        'cboSerialPort
        '
        Me.cboSerialPort.Name = "cboSerialPort"
        Me.cboSerialPort.Size = New System.Drawing.Size(90, 23)
        Me.cboSerialPort.ToolTipText = "Right-click to refresh serial ports"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.AlignToolStripMenuItem, Me.FlashToolStripMenuItem, Me.DespatcherToolStripMenuItem, Me.InformationToolStripMenuItem})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(84, 23)
        Me.ModeToolStripMenuItem.Text = "Select Mode"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'AlignToolStripMenuItem
        '
        Me.AlignToolStripMenuItem.Name = "AlignToolStripMenuItem"
        Me.AlignToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.AlignToolStripMenuItem.Text = "Align"
        '
        'FlashToolStripMenuItem
        '
        Me.FlashToolStripMenuItem.Name = "FlashToolStripMenuItem"
        Me.FlashToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.FlashToolStripMenuItem.Text = "Flash"
        '
        'DespatcherToolStripMenuItem
        '
        Me.DespatcherToolStripMenuItem.Name = "DespatcherToolStripMenuItem"
        Me.DespatcherToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DespatcherToolStripMenuItem.Text = "Despatcher"
        Me.DespatcherToolStripMenuItem.Visible = False
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.InformationToolStripMenuItem.Text = "Information"
        '
        'cmdESN
        '
        Me.cmdESN.Location = New System.Drawing.Point(492, 0)
        Me.cmdESN.Name = "cmdESN"
        Me.cmdESN.Size = New System.Drawing.Size(70, 25)
        Me.cmdESN.TabIndex = 65
        Me.cmdESN.Text = "ESN"
        Me.cmdESN.UseVisualStyleBackColor = True
        '
        'cmdVersion
        '
        Me.cmdVersion.Location = New System.Drawing.Point(569, 0)
        Me.cmdVersion.Name = "cmdVersion"
        Me.cmdVersion.Size = New System.Drawing.Size(70, 25)
        Me.cmdVersion.TabIndex = 64
        Me.cmdVersion.Text = "Version"
        Me.cmdVersion.UseVisualStyleBackColor = True
        '
        'cmdSaveFile
        '
        Me.cmdSaveFile.Location = New System.Drawing.Point(720, 0)
        Me.cmdSaveFile.Name = "cmdSaveFile"
        Me.cmdSaveFile.Size = New System.Drawing.Size(70, 25)
        Me.cmdSaveFile.TabIndex = 63
        Me.cmdSaveFile.Text = "Save File"
        Me.cmdSaveFile.UseVisualStyleBackColor = True
        '
        'cmdLoadFile
        '
        Me.cmdLoadFile.Location = New System.Drawing.Point(644, 0)
        Me.cmdLoadFile.Name = "cmdLoadFile"
        Me.cmdLoadFile.Size = New System.Drawing.Size(70, 25)
        Me.cmdLoadFile.TabIndex = 62
        Me.cmdLoadFile.Text = "Load File"
        Me.cmdLoadFile.UseVisualStyleBackColor = True
        '
        'cmdRead
        '
        Me.cmdRead.Location = New System.Drawing.Point(415, 0)
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.Size = New System.Drawing.Size(70, 25)
        Me.cmdRead.TabIndex = 61
        Me.cmdRead.Text = "Read"
        Me.cmdRead.UseVisualStyleBackColor = True
        '
        'cmdProgram
        '
        Me.cmdProgram.Location = New System.Drawing.Point(339, 0)
        Me.cmdProgram.Name = "cmdProgram"
        Me.cmdProgram.Size = New System.Drawing.Size(70, 25)
        Me.cmdProgram.TabIndex = 60
        Me.cmdProgram.Text = "Program"
        Me.cmdProgram.UseVisualStyleBackColor = True
        '
        'MSComm
        '
        Me.MSComm.CommPort = CType(1, Short)
        Me.MSComm.DTREnable = True
        Me.MSComm.EOFChar = CType(26, Byte)
        Me.MSComm.EOFEnable = False
        Me.MSComm.Handshaking = SCommLib.HandshakeConstants.comNone
        Me.MSComm.InBufferSize = CType(4096, Short)
        Me.MSComm.InputLen = CType(0, Short)
        Me.MSComm.InputMode = SCommLib.InputModeConstants.comInputModeBinary
        Me.MSComm.NullDiscard = False
        Me.MSComm.OutBufferSize = CType(4096, Short)
        Me.MSComm.ParentForm = Me
        Me.MSComm.ParityReplace = "?"
        Me.MSComm.RThreshold = CType(1, Short)
        Me.MSComm.RTSEnable = True
        Me.MSComm.Settings = "9600,n,8,1"
        Me.MSComm.SThreshold = CType(0, Short)
        '
        'cbLog
        '
        Me.cbLog.AutoSize = True
        Me.cbLog.Location = New System.Drawing.Point(181, 533)
        Me.cbLog.Name = "cbLog"
        Me.cbLog.Size = New System.Drawing.Size(73, 17)
        Me.cbLog.TabIndex = 66
        Me.cbLog.Text = "Log Serial"
        Me.cbLog.UseVisualStyleBackColor = True
        '
        'tmrRFType
        '
        Me.tmrRFType.Interval = 2000
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.cbLog)
        Me.Controls.Add(Me.cmdESN)
        Me.Controls.Add(Me.cmdVersion)
        Me.Controls.Add(Me.cmdSaveFile)
        Me.Controls.Add(Me.cmdLoadFile)
        Me.Controls.Add(Me.cmdRead)
        Me.Controls.Add(Me.cmdProgram)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblLastFile)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.txtIn)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.txtOut)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MDIParent1"
        Me.ShowIcon = False
        Me.Text = "Key Programmer"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblRetryCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtRetryCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSerial As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtSerial As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents txtProg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtOut As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents txtIn As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tmrTiming As System.Windows.Forms.Timer
    Friend WithEvents tmrReset As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents flashTimer1 As System.Windows.Forms.Timer
    Friend WithEvents tmrRSSI As System.Windows.Forms.Timer
    Friend WithEvents tmrTXTimer As System.Windows.Forms.Timer
    Friend WithEvents tmrTimerCount_4 As System.Windows.Forms.Timer
    Friend WithEvents lblLastFile As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents RadioTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KF510ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KF510BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KM4000ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cboSerialPort As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DespatcherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdESN As System.Windows.Forms.Button
    Friend WithEvents cmdVersion As System.Windows.Forms.Button
    Friend WithEvents cmdSaveFile As System.Windows.Forms.Button
    Friend WithEvents cmdLoadFile As System.Windows.Forms.Button
    Friend WithEvents cmdRead As System.Windows.Forms.Button
    Friend WithEvents cmdProgram As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MSComm As SCommLib.SComm
    Friend WithEvents cbLog As System.Windows.Forms.CheckBox
    Friend WithEvents KM3000ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents tmrRFType As System.Windows.Forms.Timer
    Friend WithEvents InformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
