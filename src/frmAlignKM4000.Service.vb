' Aligns a radio over the serial port from this form. Button handlers put one command at a time in
' vars.ServCommand and call SendIt or SendIt_4, which wrap it in the vars.SSM and vars.ESM
' characters and write it through MDIParent1 only in Align mode for the matching product type.
' DecodeService_4 works the other way, reading the message held in vars.Serv and updating the
' screen to match: button and ignition events light indicator panels, and other leading letters
' set the channel, levels, tone mode, version or setup values. Two timers limit the period after
' cmdC_4 sends C, a 30-second timer and a one-second countdown, and either of them sends D and
' stops both. Callers set vars.ServCommand just before each send, and every method catches its own
' exceptions and passes them to GetExceptionInfo.
Option Explicit On

Partial Public Class frmAlignKM4000
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loading the form runs the same positioning and combo setup that an outside call to formShow
    ''' does.
    ''' </summary>
    Private Sub frmAlignKM4000_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call formShow()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Places the form 30 pixels down at the left edge, as wide as MDIParent1 and 100 pixels
    ''' shorter than it, then shows the form and resets the combo boxes through SetupAlign4000.
    ''' </summary>
    Public Sub formShow()
        Try
            Location = New Point(0, 30)
            Width = MDIParent1.Width
            Height = MDIParent1.Height - 100
            Show()
            Visible = True

            Call SetupAlign4000()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the starting items of the combo boxes. Loading is held True meanwhile, so their
    ''' SelectedIndexChanged handlers send nothing to the radio and leave the port alone.
    ''' </summary>
    Public Sub SetupAlign4000()
        Try
            Loading = True

            cboAlignBand_4.SelectedIndex = 0
            ' 4800, the speed the Align menu opens the port at.
            cboComSpeed_4.SelectedIndex = 2
            cboTXPwr_4.SelectedIndex = 0
            cboTones_4.SelectedIndex = 0
            cboCTCSS_4.SelectedIndex = 0
            cboDCS_4.SelectedIndex = 0

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        Finally
            ' Loading is reset here even when a SelectedIndex assignment throws, so later changes
            ' by the user are handled as normal changes.
            Loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads vars.Serv by its leading characters. Two- and three-character button codes are tried
    ''' first and end the call. Otherwise the first letter picks a field decoder. Letters listed
    ''' with no body are accepted and ignored, and any letter not listed does nothing.
    ''' </summary>
    Public Sub DecodeService_4()
        Try
            Dim ButtonEventHandled As Boolean = False
            Dim i, j As Integer

            'TThis subroutine decodes the incoming serial command string and changes the controls on
            'the screen to match what was decoded.

            'If the serial command is coming from the programmer then there is no action that needs taken
            'except status commands need to be displayed on the screen.  However, the serial commands are
            'written to the screen as they come in.

            vars.ServEvent = Strings.Left(vars.Serv, 1)
            ' Every message except L is appended to txtIn, which keeps only the last 20
            ' characters: with 18 already shown, a 5-character message leaves the newest 20.
            If vars.ServEvent <> "L" Then MDIParent1.txtIn.Text = Strings.Right(MDIParent1.txtIn.Text & vars.Serv, 20)

            'decode the service letters
            ' A release carries no button number, so any message starting "P-" turns both PTT
            ' indicators off.
            Select Case Strings.Left(vars.Serv, 2)
                Case "P-"
                    picPTT1_4.BackColor = Color.Black
                    picPTT2_4.BackColor = Color.Black
                    ButtonEventHandled = True
            End Select
            ' Only the first three characters are matched, so anything after them is ignored; P+3
            ' lights both PTT indicators at once.
            Select Case Strings.Left(vars.Serv, 3)
                Case "IG+"
                    picIgn_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "IG-"
                    picIgn_4.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "P+1"
                    picPTT1_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "P+2"
                    picPTT2_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "P+3"
                    picPTT1_4.BackColor = Color.LimeGreen
                    picPTT2_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "CM+"
                    picClear_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "CM-"
                    picClear_4.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "DN+"
                    picDown_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "DN-"
                    picDown_4.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "UP+"
                    picUp_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "UP-"
                    picUp_4.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "EM+"
                    picAlarm_4.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                    gbButtons_4.Text = "Buttons - Red Button"
                Case "EM-"
                    picAlarm_4.BackColor = Color.Black
                    ButtonEventHandled = True
            End Select

            'if the serial command is one of the buttons then get out of the subroutine.
            'No further processing needs doing
            If ButtonEventHandled = True Then Exit Sub

            'decode the remaining service letters
            Select Case Strings.Left(vars.Serv, 1)
                Case "A"
                Case "B"        'Channel command
                    ' The channel is read as four hex digits after the B, so "B0025" sets
                    ' udChannel_4 to 37. A non-hex digit makes the conversion throw, and the outer
                    ' handler ends the call.
                    udChannel_4.Value = CDec("&h" & Mid$(vars.Serv, 2, 4))
                Case "C"
                Case "D"
                Case "E"
                Case "F"        'ptt command
                Case "G"        'command to change power for tx1
                Case "H"        'command to change power for tx2
                Case "h"
                Case "I"        'power level

                Case "J"
                Case "j"

                Case "K"        'command to change pwm for control tones
                Case "L"        'command to change levels for extexp
                    ' Fixed layout: character 2 is the level code, characters 3-4 are the RSSI and
                    ' 5-6 the battery, each as two hex digits, so "L2A35F" gives RSSI 163 and
                    ' battery 95. Characters 23-26 hold the ExtExp in and out bytes, so a message
                    ' shorter than 26 characters makes Mid return too little and the conversion
                    ' throws after the earlier fields are set.
                    vars.RSSIValue = CInt("&h" & Mid$(vars.Serv, 3, 2))
                    vars.BatteryValue = CInt("&h" & Mid$(vars.Serv, 5, 2))
                    ' A level code other than -, 0, 1 or 2 leaves lblLValue_4 showing the previous
                    ' level.
                    Select Case Mid$(vars.Serv, 2, 1)
                        Case "-"        '(mute)
                            lblLValue_4.Text = " Muted"
                        Case "0"        '(L0)
                            lblLValue_4.Text = "  L0"
                        Case "1"        '(L1)
                            lblLValue_4.Text = "  L1"
                        Case "2"        '(L2)
                            lblLValue_4.Text = "  L2"
                    End Select

                    lblRSSIvalue_4.Text = vars.RSSIValue
                    vars.ExtExpIn = CInt("&h" & Mid$(vars.Serv, 23, 2))
                    vars.ExtExpOut = CInt("&h" & Mid$(vars.Serv, 25, 2))

                Case "M"        'command to change tone

                Case "O"        'tone select
                    ' The second character either sets the decode mode caption (N, C or D) or
                    ' switches the tone indicator (+ or -); any other character changes nothing.
                    Select Case Mid$(vars.Serv, 2, 1)
                        Case "N"
                            lblToneDecode_4.Text = "Mode - Open"
                        Case "C"
                            lblToneDecode_4.Text = "Mode - CTCSS"
                        Case "D"
                            lblToneDecode_4.Text = "Mode - DCS"
                        Case "+"
                            picTone_4.BackColor = Color.LimeGreen
                        Case "-"
                            picTone_4.BackColor = Color.Black
                    End Select

                Case "P"        'tone type
                Case "Q"        'Version
                    MDIParent1.lblVersion.Visible = True
                    MDIParent1.txtVersion.Visible = True
                    ' Everything after the Q is shown as the version, so "Q1.20" shows "1.20"; a
                    ' bare "Q" shows an empty string.
                    MDIParent1.txtVersion.Text = Strings.Right(vars.Serv, Len(vars.Serv) - 1)

                Case "R"
                Case "S"
                Case "T"        'PL
                Case "t"
                Case "U"
                Case "V"
                Case "W"
                Case "X"
                Case "Y"
                Case "Z"        'clear the tx timer
                Case "8"        'Service D command - used for setup

                    cboTXPwr_4.SelectedIndex = 0
                    j = 0
                    'put what was just read into the serv array so it can be easily used below
                    Try
                        ' Each pair of hex digits from character 2 onward fills ServArray,
                        ' starting at index 0, so "80A1F" puts 10 in index 0 and 31 in index 1.
                        ' The indices used below reach 38, which takes 39 pairs (79 characters).
                        ' Indices that no pair reaches keep their earlier values. A bad pair
                        ' throws and stops the fill, but the display block below still runs.
                        For i = 1 To Len(vars.Serv) - 1 Step 2
                            vars.ServArray(j) = CInt("&h" & Mid$(vars.Serv, i + 1, 2))
                            j = j + 1
                        Next
                    Catch ex As Exception
                        GetExceptionInfo(ex, "Fill ServArray")
                        Err.Clear()
                    End Try

                    Try
                        ' The mute and L2 fields show the raw bytes at indices 9 and 4. Str gives
                        ' the TX and RX fields a leading space for values that are not negative,
                        ' such as " 12".
                        txtMute_4.Text = vars.ServArray(9)
                        txtL2_4.Text = vars.ServArray(4)
                        txtTX0_4.Text = Str(vars.ServArray(24))
                        txtTX1_4.Text = Str(vars.ServArray(25))
                        txtTX2_4.Text = Str(vars.ServArray(26))
                        txtTX3_4.Text = Str(vars.ServArray(27))
                        txtRX0_4.Text = Str(vars.ServArray(28))
                        txtRX1_4.Text = Str(vars.ServArray(29))
                        txtRX2_4.Text = Str(vars.ServArray(30))
                        txtRX3_4.Text = Str(vars.ServArray(31))

                        ' TXPower keeps the four power bytes as strings; only index 0 is loaded
                        ' into udTXPwr_4 further down.
                        vars.TXPower(0) = Str(vars.ServArray(32))
                        vars.TXPower(1) = Str(vars.ServArray(33))
                        vars.TXPower(2) = Str(vars.ServArray(34))
                        vars.TXPower(3) = Str(vars.ServArray(35))

                        ' InhibitPot stays True while the up-down controls are loaded and is
                        ' cleared after the inner handler, so it returns to False even if an
                        ' assignment throws. Setting a NumericUpDown Value outside its Minimum and
                        ' Maximum throws ArgumentOutOfRangeException, which skips every later
                        ' assignment in this block.
                        vars.InhibitPot = True

                        udProd0_4.Value = vars.ServArray(0)
                        udProd1_4.Value = vars.ServArray(1)
                        udProd2_4.Value = vars.ServArray(2)
                        udProd3_4.Value = vars.ServArray(3)
                        udProd4_4.Value = vars.ServArray(4)
                        udProd5_4.Value = vars.ServArray(5)
                        udProd6_4.Value = vars.ServArray(6)
                        udProd7_4.Value = vars.ServArray(7)
                        udProd8_4.Value = vars.ServArray(8)
                        udProd9_4.Value = vars.ServArray(9)
                        udProd10_4.Value = vars.ServArray(10)
                        udProd11_4.Value = vars.ServArray(11)
                        udProd12_4.Value = vars.ServArray(12)
                        udProd13_4.Value = vars.ServArray(13)
                        udProd14_4.Value = vars.ServArray(14)
                        udProd15_4.Value = vars.ServArray(15)
                        udProd16_4.Value = vars.ServArray(16)
                        udProd17_4.Value = vars.ServArray(17)
                        udProd18_4.Value = vars.ServArray(18)
                        udProd19_4.Value = vars.ServArray(19)
                        udProd20_4.Value = vars.ServArray(20)
                        udProd21_4.Value = vars.ServArray(21)
                        udProd22_4.Value = vars.ServArray(22)
                        udProd23_4.Value = vars.ServArray(23)

                        txtTX0_4.Text = Str(vars.ServArray(24))
                        txtTX1_4.Text = Str(vars.ServArray(25))
                        txtTX2_4.Text = Str(vars.ServArray(26))
                        txtTX3_4.Text = Str(vars.ServArray(27))
                        txtRX0_4.Text = Str(vars.ServArray(28))
                        txtRX1_4.Text = Str(vars.ServArray(29))
                        txtRX2_4.Text = Str(vars.ServArray(30))
                        txtRX3_4.Text = Str(vars.ServArray(31))

                        vars.TXPower(0) = Str(vars.ServArray(32))
                        vars.TXPower(1) = Str(vars.ServArray(33))
                        vars.TXPower(2) = Str(vars.ServArray(34))
                        vars.TXPower(3) = Str(vars.ServArray(35))

                        udTXPwr_4.Value = vars.TXPower(0)

                        ' The tens byte is capped first, so 245 becomes 240 and shows as 24, while
                        ' 73 passes 7.3 to the control.
                        If vars.ServArray(36) > 240 Then vars.ServArray(36) = 240
                        udProd24_4.Value = vars.ServArray(36) / 10        'Hz times 10
                        udProd25_4.Value = vars.ServArray(37)        'Hz times 1
                        udProd26_4.Value = vars.ServArray(38)        'Hz times 0.1


                    Catch ex As Exception
                        GetExceptionInfo(ex, "Use ServArray")
                        Err.Clear()
                    End Try

                    vars.InhibitPot = False

                Case "9"
                Case "["
                Case "]"
            End Select

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub tmrTimerCount_4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimerCount_4.Tick
        Try
            ' Counts TXTimeLeft down once per tick and shows it only while chkTimer_4 is checked.
            ' At zero it sends D and stops both timers, so starting from 30 the D goes out on the
            ' 31st tick.
            If vars.TXTimeLeft <= 0 Then
                vars.ServCommand = "D"
                tmrTXTimer.Enabled = False
                tmrTimerCount_4.Enabled = False
                gbTxTimer_4.Text = "TX Timer"
                chkTimer_4.Visible = True
                SendIt_4()
            Else
                vars.TXTimeLeft = vars.TXTimeLeft - 1
                If chkTimer_4.Checked Then
                    gbTxTimer_4.Text = "TX Timer - " & vars.TXTimeLeft
                Else
                    gbTxTimer_4.Text = "TX Timer"
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub tmrTXTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTXTimer.Tick
        Try
            ' When the 30-second timer fires it ends the period outright: the countdown is zeroed,
            ' both timers stop, the checkbox reappears and D is sent.
            vars.TXTimeLeft = 0
            vars.ServCommand = "D"
            tmrTXTimer.Enabled = False
            tmrTimerCount_4.Enabled = False
            gbTxTimer_4.Text = "TX Timer"
            chkTimer_4.Visible = True
            SendIt_4()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same framing, timer handling and Align and product check as SendIt. It writes only
    ''' when vars.CurrentComPort is above zero, and it replaces txtOut with the command instead of
    ''' appending to it.
    ''' </summary>
    Public Sub SendIt_4()
        Try
            Dim OutputString As String
            If chkTimer_4.Checked Then
                If tmrTXTimer.Enabled = True Then
                    tmrTimerCount_4.Enabled = True
                    tmrTXTimer.Interval = 30000
                    tmrTimerCount_4.Interval = 1000
                    gbTxTimer_4.Text = "TX Timer - " & vars.TXTimeLeft
                    chkTimer_4.Visible = False
                End If
            Else        'timer is off
                tmrTXTimer.Enabled = False
            End If

            OutputString = Chr(vars.SSM) & vars.ServCommand & Chr(vars.ESM)
            If vars.CurrentComPort > 0 Then
                If MDIParent1.MSComm.PortOpen = True Then
                    ' Written only in Align mode with the KM4000, but ServCommand is cleared
                    ' whenever the port is open, so a command sent in another mode is dropped, not
                    ' queued.
                    If vars.Mode = vars.OperationMode.Align And vars.Product = vars.ProductType.KM4000 Then
                        MDIParent1.WriteToSerial(OutputString)
                        If vars.ServCommand <> "R" Then MDIParent1.txtOut.Text = vars.ServCommand
                    End If
                    vars.ServCommand = ""        'this variable needs to be cleared so polling functions are picked up
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Public Sub SendIt()
        Try
            Dim OutputString As String
            ' With chkTimer_4 checked, a tmrTXTimer already enabled by cmdC_4_Click starts the
            ' one-second countdown and hides the checkbox so it cannot be switched mid-count. When
            ' the box is unchecked, every send turns tmrTXTimer off, so the timed period runs only
            ' while the box is checked.
            If chkTimer_4.Checked Then
                If tmrTXTimer.Enabled = True Then
                    tmrTimerCount_4.Enabled = True
                    tmrTXTimer.Interval = 30000
                    tmrTimerCount_4.Interval = 1000
                    gbTxTimer_4.Text = "TX Timer - " & vars.TXTimeLeft
                    chkTimer_4.Visible = False
                End If
            Else        'timer is off
                tmrTXTimer.Enabled = False
            End If

            ' The frame is the SSM character, then the command, then the ESM character; for
            ' example, "B0037" is sent between those two characters.
            OutputString = Chr(vars.SSM) & vars.ServCommand & Chr(vars.ESM)
            If MDIParent1.MSComm.PortOpen = True Then
                If vars.Mode = vars.OperationMode.Align And vars.Product = vars.ProductType.KM4000 Then
                    MDIParent1.WriteToSerial(OutputString)
                    ' R is written to the port but not echoed. Other commands are appended to
                    ' txtOut in angle brackets, such as "<X>".
                    If vars.ServCommand <> "R" Then MDIParent1.txtOut.Text = MDIParent1.txtOut.Text & "<" & vars.ServCommand & ">"
                End If
                vars.ServCommand = ""        'this variable needs to be cleared so polling functions are picked up
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Turns off the push-button indicators; the ignition and tone indicators keep their state.
    ''' </summary>
    Public Sub ClearButtons()
        Try
            'clear all buttons
            picPTT1_4.BackColor = Color.Black
            picPTT2_4.BackColor = Color.Black
            picUp_4.BackColor = Color.Black
            picDown_4.BackColor = Color.Black
            picClear_4.BackColor = Color.Black
            picAlarm_4.BackColor = Color.Black
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends A, 8 and Q, then the current channel as B with four zero-padded decimal digits
    ''' (channel 37 gives "B0037"), and starts tmrRSSI at one second. After 250 ms pauses it sends C
    ''' and D, then resets the power selection and the Aux, Alert and ExtPower flags.
    ''' </summary>
    Private Sub cmdA_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdA_4.Click
        Try
            ClearButtons()
            vars.ServCommand = "A"
            SendIt()
            vars.ServCommand = "8"
            SendIt()
            vars.ServCommand = "Q"
            SendIt()
            vars.ServCommand = "B" & Strings.Right("0000" & udChannel_4.Value, 4)
            SendIt()
            tmrRSSI.Enabled = True
            tmrRSSI.Interval = 1000
            cmdDecodeOff_4_Click(sender, e)

            MDIParent1.Delay(250)
            vars.ServCommand = "C"
            SendIt()
            MDIParent1.Delay(250)
            vars.ServCommand = "D"
            SendIt()
            cboTXPwr_4.SelectedIndex = 0
            AuxState = False
            AlertState = False
            ExtPowerState = False

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends X and stops the tmrRSSI timer that cmdA_4_Click started.
    ''' </summary>
    Private Sub cmdX_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdX_4.Click
        Try
            ClearButtons()
            vars.ServCommand = "X"
            SendIt()
            tmrRSSI.Enabled = False
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' The 30-second timer and the count of 30 are set before C is sent because SendIt only starts
    ''' the countdown if tmrTXTimer is already enabled. P then carries the power index: index 2
    ''' gives "P2" once Trim strips the space that Str adds.
    ''' </summary>
    Private Sub cmdC_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdC_4.Click
        Try
            vars.ServCommand = "C"
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            vars.TXTimeLeft = 30
            SendIt()

            vars.ServCommand = "P" & Trim$(Str(cboTXPwr_4.SelectedIndex))
            SendIt()

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Stops both timers and restores the caption and checkbox before sending D, the same shutdown
    ''' that the timer ticks perform.
    ''' </summary>
    Private Sub cmdD_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdD_4.Click
        Try
            vars.ServCommand = "D"
            tmrTXTimer.Enabled = False
            tmrTimerCount_4.Enabled = False
            gbTxTimer_4.Text = "TX Timer"
            chkTimer_4.Visible = True
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub



End Class
