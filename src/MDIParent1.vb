' Hosts the main window of a serial programming tool for four product types. It picks a COM port,
' selects the product and mode, embeds the per-mode child forms inside itself, and runs read,
' write, version and ESN transfers over the MSComm control. Shared state lives in vars: the
' selected product and mode, the current port number and speed string, and the Intel* fields that
' describe the next request SendIntel sends. A transfer starts in DoRead, DoWrite or
' DoWriteKM3000, which fill those fields, open the port at 4800 baud, optionally raise the speed
' and send the first block. MSComm_OnComm passes incoming text to ReceivedData, and Timer1 and
' flashTimer1 resend on silence until their retry counts run out. Load restores the last port,
' product and mode, and FormClosing writes them to config.dat.
Imports System.Text
Imports System.IO
Imports System.IO.Ports

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports SCommLib
Imports System.Reflection

Public Class MDIParent1
    ''' <summary>
    ''' Set by the first KeyDown and cleared by any KeyUp, so key auto-repeat does not resend the
    ''' despatcher "C" command while space is held down.
    ''' </summary>
    Private keyHolding As Boolean = False
    ''' <summary>
    ''' Hooked to AppDomain.UnhandledException in Load. It only writes the message to the console;
    ''' an unhandled exception still ends the process after this runs.
    ''' </summary>
    Public Sub OnUnhandledException(ByVal sender As System.Object, ByVal args As UnhandledExceptionEventArgs)
        Dim e As Exception = CType(args.ExceptionObject, Exception)
        Console.WriteLine("MyHandler caught : " + e.Message)
    End Sub 'OnUnhandledException
    Public Function VersionInfo() As String
        Dim fvi As FileVersionInfo
        fvi = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        VersionInfo = fvi.FileMajorPart & "." & fvi.FileMinorPart & "." & fvi.FileBuildPart & "." & fvi.FilePrivatePart
    End Function
    ''' <summary>
    ''' Reads the link time from a PE image. The first 2048 bytes are read; the 32-bit value at
    ''' offset &amp;H3C says where the PE header starts, and the timestamp sits 8 bytes past that,
    ''' after the 4-byte signature and the machine and section-count fields. For example a header at
    ''' &amp;H80 puts the timestamp at &amp;H88. The header has to fall inside the 2048 bytes read,
    ''' or BitConverter throws.
    ''' </summary>
    Public Function RetrieveLinkerTimestamp(ByVal filePath As String) As DateTime
        Dim peHeader(2047) As Byte
        Dim s As Stream = Nothing

        Try
            s = New FileStream(filePath, FileMode.Open, FileAccess.Read)
            s.Read(peHeader, 0, 2048)
        Finally
            If (s IsNot Nothing) Then
                s.Close()
            End If
        End Try
        Dim peOffset As Integer = System.BitConverter.ToInt32(peHeader, &H3C)
        Dim SecondsSince1970 As Integer = System.BitConverter.ToInt32(peHeader, (peOffset + 8))
        Dim dt As DateTime = New DateTime(1970, 1, 1, 0, 0, 0)
        dt = dt.AddSeconds(SecondsSince1970)
        ' The timestamp counts seconds since 1970 in UTC; the local offset is added, minutes
        ' included.
        dt = dt.AddHours(TimeZone.CurrentTimeZone.GetUtcOffset(dt).TotalHours)
        Return dt
    End Function

    ''' <summary>
    ''' Runs once at start-up, and its order matters. Handlers are hooked first, settings and tones
    ''' are prepared while InhibitPot is set, the child forms are embedded and some are pushed
    ''' through their Load, LoadAll fills their data, the port list is built, and only then is the
    ''' last product and mode replayed through the same menu handlers a user would click. Any
    ''' exception stops the rest of the sequence and goes to GetExceptionInfo.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim LastPortIs As Integer
        Dim portName As String
        Dim ComNames() As String
        Try
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException
            ' The rescan handler goes on the inner ComboBox of the tool-strip combo, whose
            ' MouseDown reports which button was pressed; a right click rebuilds the port list.
            AddHandler cboSerialPort.ComboBox.MouseDown, AddressOf cboSerialPort_MouseDown
            LastPortIs = -1
            Me.Text = Me.Text & " " & VersionInfo()
            ' The per-user roaming application data folder; the Key Programmer subfolder under it
            ' is created when missing, and CreateDirectory also makes any missing parent folders.
            vars.appData = Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
            If Not Directory.Exists(vars.appData & "\Key Programmer\") Then
                Directory.CreateDirectory(vars.appData & "\Key Programmer\")
            End If

            ' InhibitPot stays True from here until LoadAll has run, and is cleared straight after
            ' it.
            vars.InhibitPot = True
            DoInits()
            IndexTones()
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 1000
            ToolTip1.ReshowDelay = 500
            ToolTip1.ShowAlways = True

            ' The KG510 and KG510B menu entries appear only when the KF510 and KF510_B flags are
            ' already set at this point; FormClosing writes the same flags back to config.dat as
            ' "KF510" and "KF510-B" lines.
            If vars.KF510 = True Then
                KF510ToolStripMenuItem.Visible = True
            Else
                KF510ToolStripMenuItem.Visible = False
            End If

            If vars.KF510_B = True Then
                KF510BToolStripMenuItem.Visible = True
            Else
                KF510BToolStripMenuItem.Visible = False
            End If

            ' A form must be non-top-level before it can be added to another control's Controls.
            ' Each child is embedded this way so it draws inside this window's client area; it
            ' starts hidden and is shown later through ShowChildForm.
            With frmAlignKF510_b
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmAlignKF510_b)

            With frmAlignKF510_n
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmAlignKF510_n)

            With frmAlignKM4000
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmAlignKM4000)

            With frmAlignKM3000
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmAlignKM3000)

            With frmDesp
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmDesp)

            With frmFlashOld
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmFlashOld)

            With frmProgKF510_b
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmProgKF510_b)


            With frmProgKF510_n
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmProgKF510_n)

            With frmProgKM4000
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmProgKM4000)
            ' The first Show of a form raises its Load event, so this Show and Hide pair runs the
            ' KM4000 program form's Load now, before LoadAll, without leaving the form on screen.
            frmProgKM4000.Visible = False
            frmProgKM4000.Show()
            frmProgKM4000.Hide()
            frmProgKM4000.Visible = True

            With frmProgKM3000
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmProgKM3000)
            ' Same Load-forcing step for the KM3000 program form.
            frmProgKM3000.Visible = False
            frmProgKM3000.Show()
            frmProgKM3000.Hide()
            frmProgKM3000.Visible = True

            With frmInfo
                .TopLevel = False
                .Visible = False
            End With

            Me.Controls.Add(frmInfo)
            ' Same Load-forcing step for the info form.
            frmInfo.Visible = False
            frmInfo.Show()
            frmInfo.Hide()
            frmInfo.Visible = True

            ' The last images go in after the program forms' Load, which resets their grids, and
            ' after IndexTones, which the KM3000 tones are unpacked with.
            LoadAll()
            vars.InhibitPot = False
            ' The main window is shown while its own Load is still running, so the port prompt and
            ' the replayed menu handlers below act on a visible window.
            Me.Show()
            ' Every transfer button and both trace boxes start hidden; each mode handler shows
            ' only the ones it needs.
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False

            txtIn.Visible = False
            txtOut.Visible = False
            lblVersion.Visible = False
            txtVersion.Visible = False

            ' The Mode menu stays disabled until a product handler enables it, so no mode can be
            ' picked before a product.
            ModeToolStripMenuItem.Enabled = False

            ProgressBar1.Visible = False
            ' GetPortNames returns an empty array when no port exists; the loop then adds nothing
            ' and LastPortIs stays -1.
            ComNames = SerialPort.GetPortNames
            For Each portName In ComNames
                cboSerialPort.Items.Add(portName)
                ' Takes the name's trailing number, so "COM12" or "/dev/ttyUSB12" gives "12". ComArray is filled
                ' in the same order as the combo items, so a combo index is also a ComArray index.
                ' i starts at 0 because a local Integer begins at zero.
                vars.ComArray(i) = Val(System.Text.RegularExpressions.Regex.Match(portName, "\d+$").Value)
                ' If two names end in the same number as LastPort, the later one wins, since
                ' LastPortIs is overwritten.
                If vars.ComArray(i) = vars.LastPort Then
                    LastPortIs = i
                End If
                i = i + 1
            Next
            ' DropDownList stops free typing, so only a scanned name can be picked.
            cboSerialPort.DropDownStyle = ComboBoxStyle.DropDownList

            If LastPortIs <> -1 Then
                ' Setting SelectedIndex raises the change handler, which records the port number
                ' and opens it at 4800 baud.
                cboSerialPort.SelectedIndex = LastPortIs
            Else
                ' The prompt also appears when ports exist but none carries the saved LastPort
                ' number.
                MsgBox("Right Click Com Port to rescan", vbOKOnly, "No Com Ports Detected")
            End If
            ' AmLoaded is set once the port step is done, whether or not a port was found.
            vars.AmLoaded = True

            ' LastType -1 means no product was saved. Otherwise the product handler runs first, so
            ' Product, the menus and LoadLastOne are settled before the Program view is shown.
            If vars.LastType <> -1 Then
                vars.Product = vars.LastType
                Select Case vars.Product
                    Case ProductType.KG510
                        KF510ToolStripMenuItem_Click(sender, e)
                        ProgramToolStripMenuItem_Click(sender, e)
                    Case ProductType.KG510B
                        KF510BToolStripMenuItem_Click(sender, e)
                        ProgramToolStripMenuItem_Click(sender, e)
                    Case ProductType.KM4000
                        KM4000ToolStripMenuItem_Click(sender, e)
                        ProgramToolStripMenuItem_Click(sender, e)
                        ' For the KM4000 the EE4 image is then reset to a string of "0"
                        ' characters, replacing whatever LoadLastOne or LoadAll put there.
                        vars.EE4 = ""
                        vars.EE4 = vars.EE4.PadRight(65536, "0")
                        vars.EE4 = vars.EE4.PadRight(32768, "0")
                    Case ProductType.KM3000
                        KM3000ToolStripMenuItem_Click(sender, e)
                        ProgramToolStripMenuItem_Click(sender, e)
                        ' The same reset is applied to the KM3000 image EE3.
                        vars.EE3 = ""
                        vars.EE3 = vars.EE3.PadRight(65536, "0")
                        vars.EE3 = vars.EE3.PadRight(32768, "0")
                End Select

                ' A saved mode is replayed after the product: HideThemAll clears the Program view
                ' just shown, and the matching menu handler builds the saved one.
                If vars.LastMode <> -1 Then
                    vars.Mode = vars.LastMode
                    HideThemAll()
                    Select Case vars.Mode
                        Case OperationMode.Program
                            ProgramToolStripMenuItem_Click(sender, e)
                        Case OperationMode.Align
                            AlignToolStripMenuItem_Click(sender, e)
                        Case OperationMode.Desp
                            DespatcherToolStripMenuItem_Click(sender, e)
                        ' All three flash modes go through the same handler, which picks the flash
                        ' flow again from Product.
                        Case OperationMode.FlashKF510B
                            FlashToolStripMenuItem_Click(sender, e)
                        Case OperationMode.FlashKM4000
                            FlashToolStripMenuItem_Click(sender, e)
                        ' 9 is the value FlashToolStripMenuItem_Click stores in Mode for the
                        ' KG510, so a saved KG510 flash mode reopens Flash.
                        Case 9
                            FlashToolStripMenuItem_Click(sender, e)
                    End Select
                End If
            End If
        Catch ex As Exception
            ' GetExceptionInfo reports the exception; Err.Clear resets the legacy Err object,
            ' which a Catch block also fills.
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the session to config.dat in the program folder as key=value lines, such as "port=3",
    ''' then "type=" and "mode=" with the values of Product and Mode. OpenMode.Output replaces any
    ''' earlier file. After the file is closed, the KM4000 and KM3000 images are saved through
    ''' SaveLastOne.
    ''' </summary>
    Private Sub MDIParent1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i, fileNo As Integer
        ' FreeFile gives an unused legacy file number for FileOpen and PrintLine; FileClose
        ' releases it.
        fileNo = FreeFile()
        FileOpen(fileNo, My.Application.Info.DirectoryPath & "\config.dat", OpenMode.Output)
        PrintLine(fileNo, "port=" & vars.LastPort)
        PrintLine(fileNo, "type=" & vars.Product)
        PrintLine(fileNo, "mode=" & vars.Mode)
        ' A "maxser=" line is written only when MAX_SER equals one of the three known rates; any
        ' other value leaves the line out.
        If vars.MAX_SER = vars.MAX_19200 Then
            PrintLine(fileNo, "maxser=" & "19200")
        End If
        If vars.MAX_SER = vars.MAX_38400 Then
            PrintLine(fileNo, "maxser=" & "38400")
        End If
        If vars.MAX_SER = vars.MAX_57600 Then
            PrintLine(fileNo, "maxser=" & "57600")
        End If

        If vars.KF510 = True Then
            PrintLine(fileNo, "KF510")
        End If

        If vars.KF510_B = True Then
            PrintLine(fileNo, "KF510-B")
        End If

        FileClose(fileNo)

        Try
            For i = 1 To 5
                If vars.ProductLoaded(i) = True Then
                End If
            Next
            ' Only the KM4000 and KM3000 get SaveLastOne on close, and any error there is swallowed.
            SaveLastOne(ProductType.KM4000) 'last selected
            SaveLastOne(ProductType.KM3000) 'last selected
        Catch
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Appends incoming text to the txtIn trace box without clearing it, so the box keeps growing
    ''' until it is double-clicked.
    ''' </summary>
    Private Sub SetText(ByVal data As String)
        Try
            txtIn.Text = txtIn.Text + data
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Right-click rescan that rebuilds the combo items and ComArray the same way Load does.
    ''' Clearing Items drops the selection, which runs the change handler with index -1, and it
    ''' exits there; reselecting the saved port then reopens it. Other mouse buttons do nothing.
    ''' </summary>
    Private Sub cboSerialPort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ComNames() As String
        Dim i, LastPortIs As Integer
        Dim portName As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                'read the names of available ports into an array
                ComNames = SerialPort.GetPortNames
                LastPortIs = -1
                cboSerialPort.Items.Clear()
                For Each portName In ComNames
                    cboSerialPort.Items.Add(portName)
                    ' Same trailing-number rule as in Load: "COM7" stores 7, and i starts at zero
                    ' on each call because it is a local.
                    vars.ComArray(i) = Val(System.Text.RegularExpressions.Regex.Match(portName, "\d+$").Value)
                    'this array is zero based and starts from the first detected COMX number.
                    If vars.ComArray(i) = vars.LastPort Then
                        LastPortIs = i
                    End If
                    i = i + 1
                Next
                cboSerialPort.DropDownStyle = ComboBoxStyle.DropDownList
                ' As in Load, the prompt also covers ports found with none matching LastPort.
                If LastPortIs <> -1 Then
                    cboSerialPort.SelectedIndex = LastPortIs
                Else
                    MsgBox("Right Click Com Port to rescan", vbOKOnly, "No Com Ports Detected")
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Handles both TextChanged and SelectedIndexChanged, so one pick can run it twice; each run
    ''' closes the port and reopens it at 4800 baud on the chosen number. LastPort is updated here,
    ''' which is the value FormClosing saves.
    ''' </summary>
    Private Sub cboSerialPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSerialPort.TextChanged, cboSerialPort.SelectedIndexChanged
        ' The port is closed even when the index turns out to be -1, so clearing the list during a
        ' rescan also closes it.
        If MSComm.PortOpen = True Then
            MSComm.PortOpen = False
        End If
        Try
            ' Clearing the list for a rescan leaves no port picked; the rescan picks one after.
            If cboSerialPort.SelectedIndex = -1 Then Exit Sub
            ' The combo index maps straight into ComArray because both were filled in one loop;
            ' with items "COM1" and "COM4", index 1 gives port 4.
            vars.CurrentComPort = vars.ComArray(cboSerialPort.SelectedIndex)
            vars.ComSpeed = "4800,N,8,1"
            vars.LastPort = vars.ComArray(cboSerialPort.SelectedIndex)
            OpenACommPort()
        Catch ex As Exception
            ' Errors here are shown in a message box rather than passed to GetExceptionInfo.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called by every product and mode handler before it shows its own view, so only one child
    ''' form is visible at a time. Each call also resets SSM and ESM to 130 and 131.
    ''' </summary>
    Public Sub HideThemAll()
        Try
            lblRetryCount.Visible = False
            txtRetryCount.Visible = False
            lblSerial.Visible = False
            txtSerial.Visible = False
            ProgressBar1.Visible = False
            lblVersion.Visible = False
            txtVersion.Visible = False
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            frmAlignKF510_b.Hide()
            frmAlignKF510_n.Hide()
            frmAlignKM4000.Hide()
            frmAlignKM3000.Hide()
            frmDesp.Hide()
            frmFlashOld.Hide()
            frmProgKF510_b.Hide()
            frmProgKF510_n.Hide()
            frmProgKM4000.Hide()
            frmProgKM3000.Hide()
            frmInfo.Hide()
            vars.SSM = 130
            vars.ESM = 131
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Shows an embedded child form. Show raises Load on first use, and Visible is also set so a
    ''' form hidden earlier with Hide reappears.
    ''' </summary>
    Public Sub ShowChildForm(ByVal Which As Form)
        Try
            Which.Show
            Which.Visible = True
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Blocks the calling thread, which is the UI thread when called from a handler, so no events
    ''' or timer ticks are processed while it waits.
    ''' </summary>
    Public Sub Delay(ByVal mseconds As Integer)
        ' this prevents the serial buffer overrun. 
        Try
            Threading.Thread.Sleep(mseconds)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' SendToSerial("ABC") sends five characters: the STX character, "ABC" and the ETX character,
    ''' through WriteToSerial.
    ''' </summary>
    Public Sub SendToSerial(ByVal Cmd As String)
        'wrapper for the serial stuff, so it is easier to make the change later to a different method.
        Try
            ' Every command is framed by STX and ETX before being written.
            WriteToSerial(Chr(vars.STX) & Cmd & Chr(vars.ETX))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the text to the port as it stands, with no framing added, and mirrors it to txtOut.
    ''' When the port is closed nothing is sent: Timer1 is stopped so no retry fires against a
    ''' closed port, and a message box appears.
    ''' </summary>
    Public Sub WriteToSerial(ByVal Text As String)
        Dim i As Integer
        Try
            If MSComm.PortOpen = True Then
                If vars.Loggit = True Then
                    ' Log lines start with Timing/10. The transfer methods start tmrTiming at a
                    ' 100 ms interval, so Timing 25 is logged as 2.5 seconds.
                    LogFile(vars.Timing / 10 & " WriteToSerial " & Text)
                End If
                ' The bytes go out through the ANSI code page 1252. MSComm_OnComm decodes with the
                ' same encoding, so characters map to the same byte values both ways.
                MSComm.Output = System.Text.Encoding.GetEncoding(1252).GetBytes(Text)
                ' Only the first STX and first ETX are swapped for "<" and ">", and only in this
                ' display copy. The bytes already sent keep the control characters.
                i = InStr(Text, Chr(vars.STX), vbBinaryCompare)
                If i > 0 Then Mid(Text, i, 1) = "<"
                i = InStr(Text, Chr(vars.ETX), vbBinaryCompare)
                If i > 0 Then Mid(Text, i, 1) = ">"
                ' Align mode does not echo outgoing text to txtOut.
                If vars.Mode <> OperationMode.Align Then
                    txtOut.Text = Text
                End If
            Else
                ' Stopping Timer1 here ends any retry cycle still pending for the current
                ' transfer.
                Timer1.Enabled = False
                MsgBox("SerialPort Closed!")
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the port if it is open, waits 100 ms, and reopens it with CommPort and Settings taken
    ''' from CurrentComPort and ComSpeed. Every product and mode handler goes through here. A
    ''' failure is only written to the console, so callers carry on with the port closed, and a
    ''' later write then reports "SerialPort Closed!".
    ''' </summary>
    Public Sub OpenACommPort()
        ' The log shows Retry - 1, so with Retry 3 it prints 2.
        If vars.Loggit = True Then LogFile(vars.Timing / 10 & "OpenACommPort Speed Is " & vars.ComSpeed & "; Retry; " & Trim(Str(vars.Retry - 1)) & "; Timer; Interval Is " & Str(Timer1.Interval))

        Console.WriteLine("OpenACommPort")
        Try
            ' The 100 ms pause follows only an actual close, not a port that was already closed.
            If MSComm.PortOpen = True Then
                MSComm.PortOpen = False
                Threading.Thread.Sleep(100)
            End If
            ' RTS is held low when opening. The designer default is True, and for the KM3000 the
            ' despatcher key handlers drive RTS high only while space is held.
            MSComm.RTSEnable = False
            MSComm.CommPort = vars.CurrentComPort
            ' Settings use the form "baud,parity,data bits,stop bits"; "4800,N,8,1" is 4800 baud,
            ' no parity, 8 data bits and 1 stop bit.
            MSComm.Settings = vars.ComSpeed          'The communications settings.
            lblSpeed.Text = vars.ComSpeed
            Me.lblSpeed.Text = vars.ComSpeed

            MSComm.PortOpen = True       'Open the communications port
            MSComm.RTSEnable = False
        Catch
            Console.WriteLine(Err.Description)
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Progress is FileIndex over FileInLen. The bar takes the whole percent and the text keeps one
    ''' decimal place by taking Int of the per-mille value and dividing by 10: 1 of 3 gives a bar
    ''' value of 33 and the text "33.3%".
    ''' </summary>
    Public Sub DoUpdateProgInfo()
        Try
            ProgressBar1.Value = Int(vars.FileIndex / vars.FileInLen * 100)
            txtProg.Text = Int(vars.FileIndex / vars.FileInLen * 1000) / 10 & "%"
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' DoWrite, DoRead and DoWriteKM3000 reset Timing to 0 and set a 100 ms interval when logging
    ''' is on, so each tick adds a tenth of a second.
    ''' </summary>
    Private Sub tmrTiming_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTiming.Tick
        Try
            'increments a timer along with the logile approximately down to 10milliseconds
            vars.Timing = vars.Timing + 1
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' One-shot: the timer disables itself before acting, so ResetRadio runs once per enable. After
    ''' a 500 ms pause the port is reopened at 4800 baud, the speed every transfer starts from.
    ''' </summary>
    Private Sub tmrReset_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick
        Try
            If vars.Loggit = True Then LogFile(vars.Timing / 10 & " tmrReset_Timer " & Trim(Hex(vars.IntelAddr)))

            tmrReset.Enabled = False
            ResetRadio()
            Threading.Thread.Sleep(500)
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Timer1 is the reply timeout for Intel requests. It is turned off on entry, so each expiry is
    ''' handled once. The first timeout of a transfer, while FirstFirstTry is set, only resends; it
    ''' neither counts a retry nor changes speed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If vars.Loggit = True Then LogFile(vars.Timing / 10 & " Timer1 " & Trim(Hex(vars.IntelAddr)))
            Timer1.Enabled = False
            ' No data from the Radio... if it is retries from flash programming
            ' tx the Erase resquest FD (again
            ' if it is flash programming nothing then end of story
            If vars.FirstFirstTry = True Then
                vars.FirstFirstTry = False
                If vars.Loggit = True Then LogFile(vars.Timing / 10 & " Very First Retry. Speed is " & vars.ComSpeed & " Timer Interval is " & Timer1.Interval)
                SendIntel()
            Else
                ' Retry counts the resends of this transfer and is shown once it is above zero.
                If vars.Retry > 0 Then
                    lblRetryCount.Visible = True
                    txtRetryCount.Visible = True
                    txtRetryCount.Text = CStr(vars.Retry)
                End If

                ' SerialRetry starts at 20 in DoRead and DoWrite and is cut on the first counted
                ' timeout: to 10 for a flash erase, 5 for anything else. A read at 20 becomes 5,
                ' drops to 4 and resends; resends continue down to 0, and the timeout after that
                ' gives up with "Serial Time Out".
                If vars.SerialTask = vars.EraseFlash Then
                    If vars.SerialRetry = 20 Then vars.SerialRetry = 10
                Else
                    If vars.SerialRetry = 20 Then vars.SerialRetry = 5
                End If

                If vars.SerialRetry > 0 Then
                    vars.SerialRetry = vars.SerialRetry - 1
                    vars.Retry = vars.Retry + 1
                    ' The port is reopened on a timeout only while FirstTry is True; otherwise the
                    ' resend goes out on the port as it is.
                    If vars.FirstTry = True Then
                        Select Case vars.Product
                            Case ProductType.KG510, ProductType.KG510B
                                ' The speed is hunted only for the KG510 and KG510B, and only while
                                ' FirstTry is True. After the decrement, SerialRetry 4 gives 9600,
                                ' 3 gives 4800, 2 gives 19200, 1 gives 9600 and 0 gives 4800.
                                ' The KM4000 and KM3000 reopen at the speed they already had.
                                Select Case vars.SerialRetry Mod 3
                                    Case 0
                                        vars.ComSpeed = "4800,N,8,1"
                                    Case 1
                                        vars.ComSpeed = "9600,N,8,1"
                                    Case 2
                                        vars.ComSpeed = "19200,N,8,1"
                                End Select
                        End Select
                        OpenACommPort()
                    End If
                    If vars.Loggit = True Then LogFile(vars.Timing / 10 & " Speed Is " & vars.ComSpeed & "; Retry; " & Trim(Str(vars.Retry - 1)) & "; Timer; Interval Is " & Str(Timer1.Interval))
                    SendIntel()
                Else
                    ' Giving up hides the retry and progress displays and returns the port to 4800
                    ' baud.
                    Timer1.Enabled = False
                    MsgBox("Serial Time Out", vbOKOnly, "Serial Port")
                    lblRetryCount.Visible = False
                    txtRetryCount.Visible = False
                    lblSerial.Visible = False
                    txtProg.Visible = False
                    ProgressBar1.Visible = False
                    ProgressBar1.Visible = False
                    txtProg.Visible = False
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Retry timer for flash erase and file writing. Each tick forces the interval to 1000 ms.
    ''' While SerialRetry is above zero it resends: an erase rebuilds an empty request with command
    ''' EraseFlash2 while SerialTask stays EraseFlash, and a file write resends the current FileIn
    ''' line through WriteToSerial, with no STX/ETX framing. When retries run out both timers stop,
    ''' a message names the step that failed and SerialTask is emptied.
    ''' </summary>
    Private Sub flashTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flashTimer1.Tick
        Try
            flashTimer1.Interval = 1000
            If vars.SerialRetry > 0 Then
                lblRetryCount.Visible = True
                txtRetryCount.Visible = True
                vars.SerialRetry = vars.SerialRetry - 1
                ' The count shown is what remains after this resend, so it reads 3 when
                ' SerialRetry drops from 4.
                txtRetryCount.Text = Trim(Str(vars.SerialRetry))
                Select Case vars.SerialTask
                    Case vars.EraseFlash
                        ' timed out sending fd again for erase, reset out vars to all zeros 
                        vars.IntelAmount = 0
                        vars.IntelAddr = 0
                        vars.IntelEndAddr = 0
                        vars.IntelCommand = vars.EraseFlash2
                        vars.IntelData = ""
                        vars.SerialTask = vars.EraseFlash
                        SendIntel()
                    Case vars.WriteFile
                        ' FileIndex is not changed here, so the same line goes out again.
                        WriteToSerial(vars.FileIn(vars.FileIndex))
                End Select
            Else
                Timer1.Enabled = False
                flashTimer1.Enabled = False
                Select Case vars.SerialTask
                    Case vars.EraseFlash, vars.EraseFlash2
                        MsgBox("Erase Retries exceeded", vbOKOnly, "Flash Programming")
                    Case vars.WriteFile
                        MsgBox("Program Retries exceeded", vbOKOnly, "Flash Programming")
                End Select
                vars.SerialTask = ""
                lblRetryCount.Visible = False
                txtRetryCount.Visible = False
                flashTimer1.Enabled = False
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Only receive events are passed on; the input bytes are decoded with code page 1252 and
    ''' handed to ReceivedData as one string.
    ''' </summary>
    Private Sub MSComm_OnComm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSComm.OnComm
        Try
            'does the data received event thing. 
            If MSComm.CommEvent = vars.comEvReceive Then
                ReceivedData(System.Text.Encoding.GetEncoding(1252).GetString(MSComm.Input))
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Starts writing the current product's image. A port must have been picked, since
    ''' CurrentComPort 0 stops it with a message. Each branch packs the form into its image, opens
    ''' at 4800 baud, may raise the speed from MAX_SER, sets the address window ProgStart to ProgEnd
    ''' and the first 32-byte block, and sends it with SendIntel. Timer1 deals with silence after
    ''' that.
    ''' </summary>
    Public Sub DoWrite()
        Try
            If vars.Loggit = True Then
                tmrTiming.Interval = 100
                vars.Timing = 0
                tmrTiming.Enabled = True
            End If
            If vars.CurrentComPort = 0 Then
                MsgBox("Com Port not Open")
                Exit Sub
            End If
            lblRetryCount.Visible = False
            txtRetryCount.Visible = False
            vars.FirstTry = True
            vars.FirstFirstTry = True
            ' StartTime is seconds since midnight, so 01:02:03 gives 3723.
            vars.StartTime = DateDiff(DateInterval.Second, Now.Date, Now)
            vars.ProgMode = vars.ProgWrite
            ' Type Of unit...
            Select Case vars.Product
                ' The KM3000 branch only sends a sector erase request with empty data at 19200;
                ' EE3 is not packed here, DoWriteKM3000 does that.
                Case ProductType.KM3000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    cmd19200_Click()
                    vars.Retry = 0
                    vars.SerialTask = vars.EraseSector
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 0
                    vars.IntelCommand = vars.EraseSector
                    vars.IntelData = ""
                    SendIntel()

                Case ProductType.KM4000
                    frmProgKM4000.PackEE42()
                    vars.EEDataBuffer = vars.EE4
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    ' The port always opens at 4800 first; the handler for the MAX_SER value then
                    ' changes speed, and a MAX_SER matching none of the three stays at 4800.
                    Select Case vars.MAX_SER
                        Case vars.MAX_19200
                            cmd19200_Click()
                        Case vars.MAX_38400
                            cmd38400_Click()
                        Case vars.MAX_57600
                            cmd57600_Click()
                    End Select
                    vars.Retry = 0
                    vars.ProgStart = 0
                    vars.ProgEnd = 8176
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 8176
                    vars.IntelCommand = vars.WriteEEprom
                    ' Each byte is two hex characters in the buffer, so a block at address A of 32
                    ' bytes covers characters A*2+1 to A*2+64: address 0 gives characters 1 to 64,
                    ' address 32 gives 65 to 128.
                    vars.IntelData = Mid(vars.EEDataBuffer, vars.IntelAddr * 2 + 1, vars.IntelAmount * 2)
                    vars.SerialTask = vars.WriteEEprom
                    vars.SerialRetry = 20
                    SendIntel()

                Case ProductType.KG510B
                    ' A False from PackEE5X stops the write before the port is touched.
                    If frmProgKF510_b.PackEE5X() = False Then
                        MsgBox("Frequency Setting Incorrect")
                        Exit Sub
                    End If

                    vars.EEDataBuffer = vars.EE5X
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    Select Case vars.MAX_SER
                        Case vars.MAX_19200
                            cmd19200_Click()
                        Case vars.MAX_38400
                            cmd38400_Click()
                        Case vars.MAX_57600
                            cmd57600_Click()
                    End Select
                    vars.Retry = 0
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.ProgStart = 0
                    vars.ProgEnd = 4064
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 4064
                    vars.IntelCommand = vars.WriteEEprom
                    ' the idea to use Mid() 1 based
                    ' IntelAddr is zero based - need to address byte 1 for first two characters so add 1 to whatever else happens
                    vars.IntelData = Mid(vars.EEDataBuffer, vars.IntelAddr * 2 + 1, vars.IntelAmount * 2)
                    vars.SerialTask = vars.WriteEEprom
                    vars.SerialRetry = 20
                    SendIntel()

                ' The KG510 has no MAX_SER step and stays at 4800 baud.
                Case ProductType.KG510
                    If frmProgKF510_n.PackEE5N() = False Then
                        MsgBox("Frequency Setting Incorrect")
                        Exit Sub
                    End If
                    vars.EEDataBuffer = vars.EE5N
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    vars.Retry = 0
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    ' The KG510 window starts at 5888, and EE5N holds that window from its first
                    ' character, so 5888 is subtracted: address 5888 reads characters 1 to 64 and
                    ' address 5920 reads 65 to 128.
                    vars.ProgStart = 5888
                    vars.ProgEnd = 6688
                    vars.IntelAmount = 32
                    vars.IntelAddr = 5888
                    vars.IntelEndAddr = 6688
                    vars.IntelCommand = vars.WriteEEprom
                    vars.IntelData = Mid(vars.EEDataBuffer, (vars.IntelAddr - 5888) * 2 + 1, vars.IntelAmount * 2)
                    vars.SerialTask = vars.WriteEEprom
                    vars.SerialRetry = 20
                    SendIntel()

            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Starts reading the current product's memory. DataBuffer, EE4, EE3 and EEDataBuffer are
    ''' refilled with "0" characters first, so any address never returned reads as zero. Each branch
    ''' opens at 4800, may raise the speed, sets SerialRetry to 20 and the address window, and sends
    ''' the first read request.
    ''' </summary>
    Public Sub DoRead()
        Try
            If vars.Loggit = True Then
                tmrTiming.Interval = 100
                vars.Timing = 0
                tmrTiming.Enabled = True
            End If
            If vars.CurrentComPort = 0 Then
                MsgBox("Com Port not Open")
                Exit Sub
            End If
            lblRetryCount.Visible = False
            txtRetryCount.Visible = False
            vars.DataBuffer = ""
            vars.EE4 = ""
            vars.EE4 = vars.EE4.PadRight(65536, "0")
            vars.EE3 = ""
            vars.EE3 = vars.EE4.PadRight(65536, "0")

            ' DataBuffer ends up 32768 characters long; EE4 and EEDataBuffer are 65536.
            vars.DataBuffer = vars.DataBuffer.PadRight(32768, "0")

            vars.EEDataBuffer = ""
            vars.EEDataBuffer = vars.EEDataBuffer.PadRight(65536, "0")
            vars.FirstTry = True
            vars.FirstFirstTry = True
            vars.StartTime = DateDiff(DateInterval.Second, Now.Date, Now)
            vars.ProgMode = vars.ProgRead
            ' Type Of unit...
            Select Case vars.Product
                Case ProductType.KM3000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    cmd19200_Click()
                    vars.Retry = 0
                    vars.SerialRetry = 20
                    vars.ProgStart = 0
                    vars.ProgEnd = 5375

                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.SerialTask = vars.ReadSector
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 5375
                    vars.IntelCommand = vars.ReadSector
                    ' IntelData carries the request length as two hex digits: "20" is the
                    ' IntelAmount of 32, just as the ESN read sends "06" for 6 bytes.
                    vars.IntelData = "20"
                    SendIntel()

                Case ProductType.KM4000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    Select Case vars.MAX_SER
                        Case vars.MAX_19200
                            cmd19200_Click()
                        Case vars.MAX_38400
                            cmd38400_Click()
                        Case vars.MAX_57600
                            cmd57600_Click()
                    End Select
                    vars.Retry = 0
                    vars.SerialRetry = 20
                    vars.ProgStart = 0
                    vars.ProgEnd = 8176
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.SerialTask = vars.ReadEEprom
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 8176
                    vars.IntelCommand = vars.ReadEEprom
                    vars.IntelData = "20"
                    SendIntel()

                Case ProductType.KG510B
                    vars.EEDataBuffer = vars.EEDataBuffer.PadRight(512, "0")
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    Select Case vars.MAX_SER
                        Case vars.MAX_19200
                            cmd19200_Click()
                        Case vars.MAX_38400
                            cmd38400_Click()
                        Case vars.MAX_57600
                            cmd57600_Click()
                    End Select
                    vars.Retry = 0
                    vars.SerialRetry = 20
                    vars.ProgStart = 0
                    vars.ProgEnd = 4064
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.SerialTask = vars.ReadEEprom
                    vars.IntelAmount = 32
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 4064
                    vars.IntelCommand = vars.ReadEEprom
                    vars.IntelData = "20"
                    SendIntel()

                ' KG510 reads use the same 5888 base and window as DoWrite, and no speed change.
                Case ProductType.KG510
                    vars.EEDataBuffer = vars.EEDataBuffer.PadRight(8192, "0")
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    vars.Retry = 0
                    vars.SerialRetry = 20
                    vars.ProgStart = 5888
                    vars.ProgEnd = 6688
                    txtProg.Text = "0%"
                    txtProg.Visible = True
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    vars.SerialTask = vars.ReadEEprom
                    vars.IntelAmount = 32
                    vars.IntelAddr = 5888
                    vars.IntelEndAddr = 6688
                    vars.IntelCommand = vars.ReadEEprom
                    vars.IntelData = "20"
                    SendIntel()
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Picking a product resets Mode to None and enables the Mode menu, so a mode has to be picked
    ''' again. LoadLastOne(True) runs only when this product has no image loaded yet, so switching
    ''' back to a product keeps its current data. The port is reopened at 4800 baud.
    ''' </summary>
    Private Sub KF510ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KF510ToolStripMenuItem.Click
        Try
            HideThemAll()
            vars.Product = ProductType.KG510
            ModeToolStripMenuItem.Enabled = True
            RadioTypeToolStripMenuItem.Text = "KG510"
            ModeToolStripMenuItem.Text = "Select Mode"
            FlashToolStripMenuItem.Visible = True
            vars.Mode = OperationMode.None
            If vars.ProductLoaded(vars.Product) = False Then
                LoadLastOne(True)
            End If
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the KG510 handler, for the KG510B, with the caption "KG510X".
    ''' </summary>
    Private Sub KF510BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KF510BToolStripMenuItem.Click
        Try
            HideThemAll()
            vars.Product = ProductType.KG510B
            ModeToolStripMenuItem.Enabled = True
            RadioTypeToolStripMenuItem.Text = "KG510X"
            ModeToolStripMenuItem.Text = "Select Mode"
            FlashToolStripMenuItem.Visible = True
            vars.Mode = OperationMode.None
            If vars.ProductLoaded(vars.Product) = False Then
                LoadLastOne(True)
            End If
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' The KM4000 and KM3000 handlers also clear the flash file label and show the Despatcher menu
    ''' entry, which the KG510 handlers leave as they were.
    ''' </summary>
    Private Sub KM4000ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KM4000ToolStripMenuItem.Click
        Try
            HideThemAll()
            frmFlashOld.lblFlashFile.Text = ""
            vars.Product = ProductType.KM4000
            ModeToolStripMenuItem.Enabled = True
            RadioTypeToolStripMenuItem.Text = "KM4000"
            ModeToolStripMenuItem.Text = "Select Mode"
            FlashToolStripMenuItem.Visible = True
            DespatcherToolStripMenuItem.Visible = True
            vars.Mode = OperationMode.None
            If vars.ProductLoaded(vars.Product) = False Then
                LoadLastOne(True)
            End If
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub KM3000ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KM3000ToolStripMenuItem.Click
        Try
            HideThemAll()
            frmFlashOld.lblFlashFile.Text = ""
            vars.Product = ProductType.KM3000
            ModeToolStripMenuItem.Enabled = True
            RadioTypeToolStripMenuItem.Text = "KM3000"
            ModeToolStripMenuItem.Text = "Select Mode"
            FlashToolStripMenuItem.Visible = True
            DespatcherToolStripMenuItem.Visible = True
            vars.Mode = OperationMode.None
            If vars.ProductLoaded(vars.Product) = False Then
                LoadLastOne(True)
            End If
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the despatcher stops its connection and ping timers and marks it disconnected before
    ''' the view changes. The port is reopened at 4800 baud even if it was already open. ESN stays
    ''' hidden for every product here.
    ''' </summary>
    Private Sub ProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramToolStripMenuItem.Click
        Try
            If vars.Mode = OperationMode.Desp Then
                frmDesp.tmrConnected.Enabled = False
                frmDesp.tmrPing.Enabled = False
                vars.DespCount = 0
                vars.DespConnected = False
            End If
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
            HideThemAll()
            vars.Mode = OperationMode.Program
            cmdProgram.Visible = True
            cmdRead.Visible = True
            cmdLoadFile.Visible = True
            cmdSaveFile.Visible = True
            cmdESN.Visible = False
            cmdVersion.Visible = True
            ModeToolStripMenuItem.Text = "Program"
            Select Case vars.Product
                Case ProductType.KG510B
                    ShowChildForm(frmProgKF510_b)
                Case ProductType.KG510
                    ShowChildForm(frmProgKF510_n)
                Case ProductType.KM4000
                    cmdESN.Visible = False
                    ShowChildForm(frmProgKM4000)

                Case ProductType.KM3000
                    cmdESN.Visible = False
                    ShowChildForm(frmProgKM3000)
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Each product reopens at 4800 and shows its align form together with both trace boxes. The
    ''' despatcher is shut down first, as in the Program handler.
    ''' </summary>
    Private Sub AlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignToolStripMenuItem.Click
        Try
            If vars.Mode = OperationMode.Desp Then
                frmDesp.tmrConnected.Enabled = False
                frmDesp.tmrPing.Enabled = False
                vars.DespCount = 0
                vars.DespConnected = False
            End If
            HideThemAll()
            vars.Mode = OperationMode.Align
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            ModeToolStripMenuItem.Text = "Align"
            Select Case vars.Product
                Case ProductType.KM3000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    txtIn.Visible = True
                    txtOut.Visible = True
                    ShowChildForm(frmAlignKM3000)

                Case ProductType.KM4000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    txtIn.Visible = True
                    txtOut.Visible = True
                    ShowChildForm(frmAlignKM4000)

                Case ProductType.KG510
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    txtIn.Visible = True
                    txtOut.Visible = True
                    ShowChildForm(frmAlignKF510_n)

                Case ProductType.KG510B
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    txtIn.Visible = True
                    txtOut.Visible = True
                    ' Only the KG510B branch clears SerialRate; the other products leave it as it
                    ' was.
                    vars.SerialRate = False
                    ShowChildForm(frmAlignKF510_b)
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' FlashLogon is cleared each time. Mode records which flash flow runs: FlashKF510B,
    ''' FlashKM4000, FlashKM3000, or 9 for the KG510. The Erase and Program buttons start disabled,
    ''' and this handler does not enable them.
    ''' </summary>
    Private Sub FlashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlashToolStripMenuItem.Click
        Try
            If vars.Mode = OperationMode.Desp Then
                frmDesp.tmrConnected.Enabled = False
                frmDesp.tmrPing.Enabled = False
                vars.DespCount = 0
                vars.DespConnected = False
            End If
            HideThemAll()
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            vars.FlashLogon = False
            Select Case vars.Product
                Case ProductType.KG510B
                    vars.Mode = OperationMode.FlashKF510B
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    frmFlashOld.cmdEraseFlash.Enabled = False
                    frmFlashOld.cmdProgramFlash.Enabled = False
                    ShowChildForm(frmFlashOld)
                    frmFlashOld.lblFlash.Text = "Just press the buttons, mode select is automatic. Erase takes up to 15 seconds"

                Case ProductType.KM4000
                    vars.Mode = OperationMode.FlashKM4000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    frmFlashOld.cmdEraseFlash.Enabled = False
                    frmFlashOld.cmdProgramFlash.Enabled = False
                    ShowChildForm(frmFlashOld)
                    frmFlashOld.lblFlash.Text = "Just press the buttons, mode select is automatic. Erase takes up to 15 seconds"

                ' The KM3000 and KG510 get wiring instructions built up piece by piece into the
                ' label; the KG510B and KM4000 get a one-line note.
                Case ProductType.KM3000
                    frmFlashOld.lblFlash.Text = "To put radio into flash programming mode, short out pins 4 and 14 on the rear connector, switch"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " radio on." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Open Flash File button, select file to program." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Erase Flash button, within 5 seconds a message "
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "should appear to confirm flash erase" & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Program Flash button, the progress indicator"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " will indicate programming progress and take up to 8 mins " & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "If there is an error in programming and the radio will not erase and program"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " again, switch the radio off, remove the bottom cover and short together"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " pins 1 and 3 of 4 pin connector J1  - pin 1 being at the front of the radio"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & ", switch the radio on and erase and program." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "As an alternative, the flash programming file is in Intel Hex format and can "
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "be loaded into a programmer which will program AMD 29F010 chips."
                    vars.Mode = OperationMode.FlashKM3000
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    frmFlashOld.cmdEraseFlash.Enabled = False
                    frmFlashOld.cmdProgramFlash.Enabled = False
                    ShowChildForm(frmFlashOld)

                Case ProductType.KG510
                    frmFlashOld.lblFlash.Text = "To put radio into flash programming mode, short out pins 2 and 3 on the Serial 2 connector, switch"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " radio on." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Open Flash File button, select file to program." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Erase Flash button, within 5 seconds a message "
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "should appear to confirm flash erase" & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "Press Program Flash button, the progress indicator"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " will indicate programming progress and take up to 8 mins " & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "If there is an error in programming and the radio will not erase and program"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " again, switch the radio off, remove the bottom cover and short together"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & " pins 1 and 3 of 4 pin connector J9  - pin 1 being at the left of the radio"
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & ", switch the radio on and erase and program." & vbCrLf & vbCrLf
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "As an alternative, the flash programming file is in Intel Hex format and can "
                    frmFlashOld.lblFlash.Text = frmFlashOld.lblFlash.Text & "be loaded into a programmer which will program AMD 29F010 chips."
                    ' 9 has no named member in this form; Load matches it with Case 9 when
                    ' restoring the saved mode.
                    vars.Mode = 9
                    vars.ComSpeed = "4800,N,8,1"
                    OpenACommPort()
                    frmFlashOld.cmdEraseFlash.Enabled = False
                    frmFlashOld.cmdProgramFlash.Enabled = False
                    ShowChildForm(frmFlashOld)
            End Select
            ModeToolStripMenuItem.Text = "Flash"
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' The despatcher form is shown before the port is reopened, and ConfigDesp runs for every
    ''' product, though only the KM4000 and KM3000 switch Mode to Desp.
    ''' </summary>
    Private Sub DespatcherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DespatcherToolStripMenuItem.Click
        Try
            HideThemAll()
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            vars.FlashLogon = False
            ModeToolStripMenuItem.Text = "Despatch"
            ShowChildForm(frmDesp)
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
            Select Case vars.Product
                Case ProductType.KM3000
                    ' Mode becomes Desp only for the KM4000 and KM3000. Other products keep the mode value
                    ' they had.
                    vars.Mode = OperationMode.Desp
                Case ProductType.KM4000
                    vars.Mode = OperationMode.Desp
            End Select
            frmDesp.ConfigDesp()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Hides every view, sets the mode caption and reopens at 4800 baud; it shows no child form and
    ''' leaves Mode unchanged.
    ''' </summary>
    Private Sub AnalyseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            HideThemAll()
            cmdProgram.Visible = False
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            vars.FlashLogon = False
            ModeToolStripMenuItem.Text = "Analyse"
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Loads a saved image for the current product. FileName is cleared before ShowDialog, so a
    ''' cancel leaves it empty and nothing is read. The file is read as one line into the product's
    ''' image string, the matching form unpacks it, and ProductLoaded is set so later product
    ''' switches do not call LoadLastOne over it.
    ''' </summary>
    Private Sub cmdLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadFile.Click
        Dim fileNo As Integer
        Try
            Select Case vars.Product
                Case ProductType.KM3000
                    OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Complete Files (*.3CP)|*.3CP"
                    OpenFileDialog1.FilterIndex = 1
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        vars.CompleteFileName = OpenFileDialog1.FileName
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                        fileNo = FreeFile()
                        fileNo = FreeFile()
                        FileOpen(fileNo, OpenFileDialog1.FileName, OpenMode.Binary)
                        vars.EE3 = ""
                        vars.EE3 = vars.EE4.PadRight(65536, "0")
                        ' The line read replaces EE3 whole, so its length is whatever the file
                        ' holds.
                        vars.EE3 = LineInput(fileNo)
                        FileClose(fileNo)
                        frmProgKM3000.UnPackEE3(True)
                        vars.ProductLoaded(vars.Product) = True
                    End If

                Case ProductType.KM4000
                    OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Complete Files (*.4CP)|*.4CP"
                    OpenFileDialog1.FilterIndex = 1
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        vars.CompleteFileName = OpenFileDialog1.FileName
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                        fileNo = FreeFile()
                        fileNo = FreeFile()
                        FileOpen(fileNo, OpenFileDialog1.FileName, OpenMode.Binary)
                        vars.EE4 = ""
                        vars.EE4 = LineInput(fileNo)

                        ' Forces EE4 to exactly 65536 characters. A 100-character line gives those
                        ' 100 characters followed by 65436 zeros, because the prefix copy is cut
                        ' off by Right; a 70000-character line keeps only its last 65536
                        ' characters.
                        vars.EE4 = Strings.Right(vars.EE4 & vars.EE4.PadRight(65536, "0"), 65536)
                        Console.WriteLine(Len(vars.EE4))

                        FileClose(fileNo)
                        frmProgKM4000.UnpackEE42()
                        vars.ProductLoaded(vars.Product) = True
                    End If

                Case ProductType.KG510B
                    OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Complete Files (*.5CX)|*.5CX"
                    OpenFileDialog1.FilterIndex = 1
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                        fileNo = FreeFile()
                        FileOpen(fileNo, OpenFileDialog1.FileName, OpenMode.Binary)
                        ' Mid as a statement overwrites in place and never changes EE5X's length:
                        ' a line of 4096 characters or more replaces the first 4096, while a
                        ' 100-character line replaces only the first 100 and leaves the rest as it
                        ' was.
                        Mid(vars.EE5X, 1, 4096) = LineInput(fileNo)
                        FileClose(fileNo)
                        frmProgKF510_b.UnPackEE5X()
                        vars.ProductLoaded(vars.Product) = True
                    End If

                Case ProductType.KG510
                    OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Complete Files (*.kfp)|*.kfp"
                    OpenFileDialog1.FilterIndex = 1
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                        fileNo = FreeFile()
                        FileOpen(fileNo, OpenFileDialog1.FileName, OpenMode.Binary)
                        ' Same in-place rule for EE5N.
                        Mid(vars.EE5N, 1, 4096) = LineInput(fileNo)
                        FileClose(fileNo)
                        frmProgKF510_n.UnPackEE5N()
                        vars.ProductLoaded(vars.Product) = True
                    End If


            End Select

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
            ' An empty or short file throws in LineInput, before its own FileClose.
            FileClose(fileNo)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current product's image. The form is packed into the global image after the dialog
    ''' closes but before the cancel check, so even a cancel refreshes that image. KG510B and KG510
    ''' files hold only the first 4096 characters; the KM4000 and KM3000 files hold the whole
    ''' string.
    ''' </summary>
    Private Sub cmdSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveFile.Click
        Dim fileNo As Integer
        Try
            Select Case vars.Product
                Case ProductType.KM3000
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.Filter = "Complete Files (*.3CP)|*.3CP"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.ShowDialog()
                    frmProgKM3000.PackEE3()

                    If SaveFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                        fileNo = FreeFile()
                        fileNo = FreeFile()
                        FileOpen(fileNo, SaveFileDialog1.FileName, OpenMode.Binary)
                        FilePut(fileNo, vars.EE3)
                        FileClose(fileNo)

                    End If

                Case ProductType.KM4000
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.Filter = "Complete Files (*.4CP)|*.4CP"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.ShowDialog()
                    frmProgKM4000.PackEE42()

                    If SaveFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                        fileNo = FreeFile()
                        fileNo = FreeFile()
                        FileOpen(fileNo, SaveFileDialog1.FileName, OpenMode.Binary)
                        FilePut(fileNo, vars.EE4)
                        FileClose(fileNo)

                    End If

                Case ProductType.KG510B
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.Filter = "Complete Files (*.5CX)|*.5CX"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.ShowDialog()
                    frmProgKF510_b.PackEE5X()

                    If SaveFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                        fileNo = FreeFile()
                        FileOpen(fileNo, SaveFileDialog1.FileName, OpenMode.Binary)
                        FilePut(fileNo, Mid(vars.EE5X, 1, 4096))
                        FileClose(fileNo)

                    End If

                Case ProductType.KG510
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.Filter = "Complete Files (*.KFP)|*.KFP"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.ShowDialog()
                    frmProgKF510_n.PackEE5N()

                    If SaveFileDialog1.FileName <> "" Then
                        lblLastFile.Visible = True
                        lblLastFile.Visible = True
                        lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                        fileNo = FreeFile()
                        FileOpen(fileNo, SaveFileDialog1.FileName, OpenMode.Binary)
                        FilePut(fileNo, Mid(vars.EE5N, 1, 4096))
                        FileClose(fileNo)
                    End If

            End Select

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' For the KM3000 the read does not start here. An RF-type query is sent, ActionType records
    ''' that a read was asked for, and tmrRFType starts with RFType cleared. Other products go
    ''' straight to DoRead.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead.Click
        Try
            txtIn.Text = ""
            txtOut.Text = ""
            lblVersion.Visible = False
            txtVersion.Visible = False
            If vars.Product = ProductType.KM3000 Then
                vars.ActionType = vars.ACTION_READ
                tmrRFType.Enabled = True
                vars.RFType = 0
                vars.SerialRetry = 20
                vars.IntelAmount = 0
                vars.IntelAddr = 0
                vars.IntelEndAddr = 0
                vars.IntelCommand = vars.RadioRFType
                vars.IntelData = ""
                vars.SerialTask = vars.RadioRFType
                SendIntel()
            Else
                DoRead()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")

            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Same RF-type query for the KM3000, with ActionType recording a write; other products go
    ''' straight to DoWrite.
    ''' </summary>
    Private Sub cmdProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgram.Click
        Try
            txtIn.Text = ""
            txtOut.Text = ""
            lblVersion.Visible = False
            txtVersion.Visible = False
            If vars.Product = ProductType.KM3000 Then
                vars.ActionType = vars.ACTION_WRITE
                tmrRFType.Enabled = True
                vars.RFType = 0
                vars.SerialRetry = 20
                vars.IntelAmount = 0
                vars.IntelAddr = 0
                vars.IntelEndAddr = 0
                vars.IntelCommand = vars.RadioRFType
                vars.IntelData = ""
                vars.SerialTask = vars.RadioRFType
                SendIntel()
            Else
                DoWrite()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' The port is reopened at 4800 for every product, but a request goes out only for the KM4000,
    ''' and DoingESN is set after SendIntel has returned.
    ''' </summary>
    Private Sub cmdESN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdESN.Click
        Try
            txtIn.Text = ""
            txtOut.Text = ""
            lblVersion.Visible = False
            txtVersion.Visible = False
            lblRetryCount.Visible = False
            txtRetryCount.Visible = False
            lblSerial.Visible = False
            txtSerial.Text = ""
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
            Select Case vars.Product
                Case ProductType.KM4000
                    vars.SerialTask = vars.ReadEEprom
                    vars.IntelAmount = 6
                    ' The ESN read takes 6 bytes at address 32*63*8 = 16128, ending at 16134. Only
                    ' the KM4000 sends it.
                    vars.IntelAddr = 32 * 63 * 8
                    vars.IntelEndAddr = 32 * 63 * 8 + 6
                    vars.IntelCommand = vars.ReadEEprom
                    vars.IntelData = "06"
                    SendIntel()
                    vars.DoingESN = True
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the version display and reopens at 4800 baud, then sends a version request with no
    ''' address or data.
    ''' </summary>
    Private Sub cmdVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersion.Click
        Try
            txtIn.Text = ""
            txtOut.Text = ""
            lblVersion.Visible = False
            txtVersion.Visible = False
            txtVersion.Text = ""
            vars.ComSpeed = "4800,N,8,1"
            lblRetryCount.Visible = False
            txtRetryCount.Visible = False
            OpenACommPort()
            Select Case vars.Product
                Case ProductType.KM4000, ProductType.KM3000
                    vars.SerialTask = vars.ReadVersion
                    vars.IntelAmount = 0
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 0
                    vars.IntelCommand = vars.ReadVersion
                    vars.IntelData = ""
                    SendIntel()
                    ' The KM4000 and KM3000 send "0B" here and the KG510B below; the KG510
                    ' sends nothing and leaves DoingVersion unchanged.
                    vars.DoingVersion = 2
                Case ProductType.KG510B
                    vars.SerialTask = vars.ReadVersion
                    vars.IntelAmount = 0
                    vars.IntelAddr = 0
                    vars.IntelEndAddr = 0
                    vars.IntelCommand = vars.ReadVersion
                    vars.IntelData = ""
                    SendIntel()
                    vars.DoingVersion = 2
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking clears the received-text trace box.
    ''' </summary>
    Private Sub txtIn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn.DoubleClick
        Try
            txtIn.Text = ""
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking clears the sent-text trace box.
    ''' </summary>
    Private Sub txtOut_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOut.DoubleClick
        Try
            txtOut.Text = ""
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Loggit gates every LogFile call in this form and decides whether a transfer restarts
    ''' tmrTiming.
    ''' </summary>
    Private Sub cbLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLog.CheckedChanged
        If cbLog.Checked = True Then
            vars.Loggit = True
        Else
            vars.Loggit = False
        End If
    End Sub

    ''' <summary>
    ''' One-shot: RFType goes back to 0 one interval after cmdRead or cmdProgram started the timer,
    ''' and the timer stops.
    ''' </summary>
    Private Sub tmrRFType_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRFType.Tick
        tmrRFType.Enabled = False
        vars.RFType = 0
    End Sub
    ''' <summary>
    ''' Writes the KM3000 image EE3 to flash. The form is packed into EE3, the window is set to 0 to
    ''' 5375, and the first WriteFlash block from the start of EE3 is sent. The same CurrentComPort
    ''' check as DoWrite applies, and the port speed is left as it is.
    ''' </summary>
    Public Sub DoWriteKM3000()
        If vars.Loggit = True Then
            tmrTiming.Interval = 100
            vars.Timing = 0
            tmrTiming.Enabled = True
        End If
        If vars.CurrentComPort = 0 Then
            MsgBox("Com Port not Open")
            Exit Sub
        End If
        lblRetryCount.Visible = False
        txtRetryCount.Visible = False
        vars.FirstTry = True
        vars.FirstFirstTry = True
        vars.StartTime = DateDiff(DateInterval.Second, Now.Date, Now)
        txtProg.Text = "0%"
        txtProg.Visible = True
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        vars.ProgMode = vars.ProgWrite
        frmProgKM3000.PackEE3()
        vars.ProgStart = 0
        vars.ProgEnd = 5375
        vars.IntelAmount = 32
        vars.IntelAddr = 0
        vars.IntelEndAddr = 5375
        vars.IntelCommand = vars.WriteFlash
        ' The "0E" write sends the first 32-byte block of EE3 as its data. Unlike DoWrite this has
        ' no Try, so exceptions reach the caller. It also makes no speed change.
        vars.IntelData = Strings.Left(vars.EE3, 64)
        vars.SerialTask = vars.WriteFlash
        vars.SerialRetry = 20
        SendIntel()
    End Sub
    ''' <summary>
    ''' Releasing space ends a despatcher transmit: focus moves to TabPage32, "D" is sent, and for
    ''' the KM3000 RTS is dropped as well. keyHolding is cleared on any key release, not only space.
    ''' </summary>
    Private Sub MDIParent1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            keyHolding = False
            Select Case e.KeyCode
                Case Keys.Space
                    Select Case vars.Product
                        Case ProductType.KM3000
                            frmDesp.TabPage32.Focus()
                            frmDesp.SendToDesp("D")
                            MSComm.RTSEnable = False
                        Case ProductType.KM4000
                            frmDesp.TabPage32.Focus()
                            frmDesp.SendToDesp("D")
                    End Select
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, MethodBase.GetCurrentMethod.Name)
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing space sends "C" followed by DespTXMic and DespTXPower, so values "1" and "2" give
    ''' "C12"; the KM3000 also raises RTS. Any first KeyDown sets keyHolding, so a space pressed
    ''' while another key is held down is ignored until a key is released.
    ''' </summary>
    Private Sub MDIParent1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If keyHolding = False Then
                keyHolding = True
                Select Case e.KeyCode
                    Case Keys.Space
                        Select Case vars.Product
                            Case ProductType.KM3000
                                frmDesp.TabPage32.Focus()
                                frmDesp.SendToDesp("C" & vars.DespTXMic & vars.DespTXPower)
                                MSComm.RTSEnable = True
                            Case ProductType.KM4000
                                frmDesp.TabPage32.Focus()
                                frmDesp.SendToDesp("C" & vars.DespTXMic & vars.DespTXPower)
                        End Select
                End Select
            Else
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, MethodBase.GetCurrentMethod.Name)
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Sets Mode to Info and shows frmInfo for all four products. cmdProgram is the only transfer
    ''' button left visible, and the port is reopened at 4800 baud first.
    ''' </summary>
    Private Sub InformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)  Handles InformationToolStripMenuItem.Click
        Try
            vars.ComSpeed = "4800,N,8,1"
            OpenACommPort()
            HideThemAll()
            vars.Mode = OperationMode.Info
            cmdProgram.Visible = True
            cmdRead.Visible = False
            cmdLoadFile.Visible = False
            cmdSaveFile.Visible = False
            cmdESN.Visible = False
            cmdVersion.Visible = False
            ModeToolStripMenuItem.Text = "Info"
            Select Case vars.Product
                Case ProductType.KG510B
                    ShowChildForm(frmInfo)
                Case ProductType.KG510
                    ShowChildForm(frmInfo)
                Case ProductType.KM4000
                    cmdESN.Visible = False
                    ShowChildForm(frmInfo)
                Case ProductType.KM3000
                    cmdESN.Visible = False
                    ShowChildForm(frmInfo)
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, MethodBase.GetCurrentMethod.Name)
            Err.Clear()
        End Try
    End Sub
End Class
