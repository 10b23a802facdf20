''' <summary>
''' Drives alignment of a KM3000 radio over a serial link. Button, combo and spin-box handlers put a
''' command string in vars.ServCommand and call SendIt, which frames it, writes it through
''' MDIParent1 and then clears it. Incoming text in vars.Serv is decoded by DecodeService_3, which
''' lights indicator boxes for button events and loads spin boxes, labels and shared vars from data
''' frames; vars.Desp frames go to DecodeDespatch, which ticks EEPROM items in clb. InhibitUD is
''' raised while decoded values are written into the modulation and volume spin boxes, so their
''' change handlers don't send those values back. Load calls formShow, which sizes the form and runs
''' SetupAlign3000 to open the port and start the tmrRssi poll.
''' </summary>
Public Class frmAlignKM3000

#Region " Private variables "

    ''' <summary>
    ''' Raised at the start of SetupAlign3000 and lowered once the port is opened and the poll timer
    ''' has started.
    ''' </summary>
    Private Loading As Boolean = False

    Private Interval As Integer
    ''' <summary>
    ''' True while DecodeService_3 writes decoded values into udMod1 to udMod4 and udVol; their
    ''' ValueChanged handlers return at once while it is set, so a value read from the radio is not
    ''' sent straight back as a command. udChannel_3 is guarded by vars.InhibitPot instead.
    ''' </summary>
    Private InhibitUD As Boolean

#End Region

    ''' <summary>
    ''' Any exception that escapes formShow is reported through GetExceptionInfo and cleared rather
    ''' than rethrown.
    ''' </summary>
    Private Sub frmAlignKM3000_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Call formShow()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Public Sub formShow()

        Try
            ' Places the form 30 pixels down, as wide as MDIParent1 and 100 pixels shorter than
            ' it, before setup opens the port.
            Location = New Point(0, 30)
            Width = MDIParent1.Width
            Height = MDIParent1.Height - 100
            Show()
            Visible = True

            Call SetupAlign3000()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Public Sub SetupAlign3000()
        Try
            Loading = True

            ' Selecting the first entries gives the tone and CTCSS commands a defined index; with
            ' nothing selected SelectedIndex is -1, and Hex(-1) gives FFFFFFFF, whose last two
            ' digits are FF.
            cboTones_3.SelectedIndex = 0
            cboCTCSS_3.SelectedIndex = 0

            ' Serial settings as baud, parity, data bits and stop bits, assigned before
            ' OpenACommPort is called.
            vars.ComSpeed = "4800,N,8,1"

            MDIParent1.OpenACommPort()
            ' Polling starts right after the port is opened; tmrRssi_Tick goes through SendIt,
            ' which writes nothing while the port is closed.
            tmrRssi.Enabled = True
            Loading = False
            ' Set after the port is open: when this changes the index,
            ' cboTXPwr_3_SelectedIndexChanged runs and sends P1.
            cboTXPwr_3.SelectedIndex = 0

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#Region " Send command to radio "

    Private Sub SendIt()

        Dim DataToSend As String
        Try
            ' Every command is framed between SSM and ESM. Nothing is written unless the port is
            ' open, vars.Mode is Align and vars.Product is KM3000. While the port is open,
            ' ServCommand is cleared whether or not it was written; while it is closed,
            ' ServCommand keeps its value.
            DataToSend = Chr(SSM) & vars.ServCommand & Chr(ESM)
            If MDIParent1.MSComm.PortOpen = True Then
                If vars.Mode = vars.OperationMode.Align And vars.Product = vars.ProductType.KM3000 Then
                    MDIParent1.WriteToSerial(DataToSend)
                    ' The R sent on every tmrRssi tick is written but not echoed into txtOut, so
                    ' the log shows only the other commands, each wrapped in angle brackets.
                    If vars.ServCommand <> "R" Then
                        MDIParent1.txtOut.Text = MDIParent1.txtOut.Text & "<" & vars.ServCommand & ">"
                    End If
                End If
                ' clear command
                vars.ServCommand = ""
            End If
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Starts a session: sends A, 8, Q and the current channel, restarts polling at one-second
    ''' intervals, opens tone decode through cmdDecodeOff_3_Click, then sends C and D with a 250 ms
    ''' delay before each. A Q reply sets the version label, and a C reply loads the modulation spin
    ''' boxes in DecodeService_3.
    ''' </summary>
    Private Sub cmdA_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdA_3.Click
        vars.ServCommand = "A"
        SendIt()
        vars.ServCommand = "8"
        SendIt()
        vars.ServCommand = "Q"
        SendIt()
        ' The channel is written in decimal, padded to four digits: 37 gives B0037, and a value
        ' over 9999 keeps only its last four digits.
        vars.ServCommand = "B" & Strings.Right("0000" & udChannel_3.Value, 4)
        SendIt()
        tmrRssi.Enabled = True
        tmrRssi.Interval = 1000
        ' Reuses the decode-off handler for its ON command and label resets.
        cmdDecodeOff_3_Click(sender, e)
        MDIParent1.Delay(250)
        vars.ServCommand = "C"
        SendIt()
        MDIParent1.Delay(250)
        vars.ServCommand = "D"
        SendIt()
    End Sub

    ''' <summary>
    ''' Sends X and stops the R polling; cmdA_3_Click turns polling back on.
    ''' </summary>
    Private Sub cmdX_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdX_3.Click
        Try
            vars.ServCommand = "X"
            SendIt()
            tmrRssi.Enabled = False
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends C, then repeats the power command for the current selection: index 0 sends P1, index 1
    ''' sends P0, and any other index sends nothing more. The mapping matches
    ''' cboTXPwr_3_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmdC_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdC_3.Click
        Try
            vars.ServCommand = "C"
            SendIt()

            Select Case cboTXPwr_3.SelectedIndex
                Case 0
                    vars.TXPwr = 0
                    vars.ServCommand = "P1"
                    SendIt()
                Case 1
                    vars.TXPwr = 0
                    vars.ServCommand = "P0"
                    SendIt()
            End Select
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCTCSS_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTCSS_3.Click
        Try
            ' The index goes out as two hex digits, so entry 10 gives NC0A; an index above 255
            ' keeps only its last two hex digits. A C follows it.
            vars.ServCommand = "NC" & Strings.Right("00" & Hex(cboCTCSS_3.SelectedIndex), 2)
            SendIt()
            vars.ServCommand = "C"
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#Region " FM "
    ''' <summary>
    ''' Resends the channel already in udChannel_3, in the same B format the ValueChanged handler
    ''' uses.
    ''' </summary>
    Private Sub cmdB_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdB_3.Click
        Try
            vars.ServCommand = "B" & Strings.Right("0000" & udChannel_3.Value, 4)
            SendIt()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Returns at once while vars.InhibitPot is set, which lets other code load the channel box
    ''' without sending. Otherwise each change, including one made by the B case in DecodeService_3,
    ''' sends the new channel.
    ''' </summary>
    Private Sub udChannel_3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udChannel_3.ValueChanged
        Try
            If vars.InhibitPot = True Then Exit Sub
            udChannel_3.Enabled = False
            udChannel_3.Enabled = True
            vars.ServCommand = "B" & Strings.Right("0000" & udChannel_3.Value, 4)
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends T and the selected tone index as two hex digits, e.g. index 3 gives T03.
    ''' </summary>
    Private Sub cmdSendTones_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendTones_3.Click
        Try
            vars.ServCommand = "T" & Strings.Right("00" & Hex(cboTones_3.SelectedIndex), 2)
            SendIt()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sends R on each tick at tmrRssi.Interval; cmdA_3_Click sets that interval to 1000 ms.
    ''' </summary>
    Private Sub tmrRssi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRssi.Tick
        vars.ServCommand = "R"
        SendIt()
    End Sub

    ''' <summary>
    ''' Clears Interval and sends D, the same command cmdD_3_Click sends.
    ''' </summary>
    Private Sub tmrTXTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Interval = 0
            vars.ServCommand = "D"
            SendIt()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends ON, shows open mode with the tone indicator dark, and enables the CTCSS decode button;
    ''' cmdA_3_Click also calls it during start-up.
    ''' </summary>
    Private Sub cmdDecodeOff_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDecodeOff_3.Click
        Try
            vars.ServCommand = "ON"
            lblToneDecode_3.Text = "Mode - Open"
            picTone_3.BackColor = Color.Black
            SendIt()
            cmdCTCSSDecode_3.Enabled = True
            lblToneDec_3.Text = "Tone Dec Off"
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends OC plus the CTCSS index as two hex digits, e.g. index 0 gives OC00; an incoming frame
    ''' starting with O updates lblToneDec_3 in DecodeService_3.
    ''' </summary>
    Private Sub cmdCTCSSDecode_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTCSSDecode_3.Click
        Try
            vars.ServCommand = "OC" & Strings.Right("00" & Hex(cboCTCSS_3.SelectedIndex), 2)
            SendIt()
            lblToneDec_3.Text = "Tone Dec CTCSS"
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdD_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdD_3.Click
        Try
            vars.ServCommand = "D"
            SendIt()
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends F1 and arms tmrDisplayTest for 5000 ms; the button stays red until the tick sends F0,
    ''' so one click runs the test for about five seconds.
    ''' </summary>
    Private Sub cmdDisplayTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplayTest.Click
        Try
            vars.ServCommand = "F1"
            tmrDisplayTest.Interval = 5000
            tmrDisplayTest.Enabled = True
            SendIt()
            cmdDisplayTest.BackColor = Color.Red
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub tmrDisplayTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisplayTest.Tick
        Try
            vars.ServCommand = "F0"
            ' Disabling the timer first makes it one-shot, so F0 is sent once per test.
            tmrDisplayTest.Enabled = False
            SendIt()
            cmdDisplayTest.BackColor = SystemColors.Control
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Dim i As Integer
        Dim Ans As Integer
        Try
            ' Nothing is cleared or sent unless the user answers Yes.
            Ans = MsgBox("Blow EEPROM to Factory Settings", MsgBoxStyle.YesNo, "EEPROM Programming")
            If Ans = vbYes Then
                ' clear the listbox
                For i = 0 To 15
                    ' Unticks items 0 to 15 so that DecodeDespatch can tick each one again as #
                    ' frames arrive; clb needs at least 16 items, or SetItemChecked throws into
                    ' the Catch.
                    clb.SetItemChecked(i, False)
                Next
                ' All Intel fields are reset before the call. Only the command code differs from
                ' Delete EEPROM: CopyFlash here, EraseEEprom there.
                vars.Retry = 0
                vars.IntelAmount = 0
                vars.IntelAddr = 0
                vars.IntelEndAddr = 0
                vars.IntelCommand = vars.CopyFlash
                vars.IntelData = ""
                vars.SerialTask = vars.CopyFlash
                Call funcs.SendIntel()
            End If
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdCopy_Click after its own confirmation, with EraseEEprom as both
    ''' command and serial task.
    ''' </summary>
    Private Sub cmdDeleteEprom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteEprom.Click
        Dim i As Integer
        Dim Ans As Integer
        Try
            Ans = MsgBox("Delete contents of EEPROM", MsgBoxStyle.YesNo, "EEPROM Programming")
            If Ans = vbYes Then
                ' clear the listbox
                For i = 0 To 15
                    clb.SetItemChecked(i, False)
                Next
                vars.Retry = 0
                vars.IntelAmount = 0
                vars.IntelAddr = 0
                vars.IntelEndAddr = 0
                vars.IntelCommand = vars.EraseEEprom
                vars.IntelData = ""
                vars.SerialTask = vars.EraseEEprom
                Call funcs.SendIntel()
            End If

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdAlert_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlert_3.Click
        ' Static keeps the toggle across clicks and starts False, so the first click sends ( and
        ' relabels the button Alert Off, and the next click sends ).
        Static AlertOn As Boolean
        Try
            If AlertOn = True Then
                AlertOn = False
                cmdAlert_3.Text = "Alert On"
                vars.ServCommand = ")"
            Else
                AlertOn = True
                cmdAlert_3.Text = "Alert Off"
                vars.ServCommand = "("
            End If
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#Region " Decode from service port "

    ''' <summary>
    ''' Decodes one reply held in vars.Serv. The two- and three-character button events P+, P-, CM+,
    ''' CM-, DN+, DN-, UP+, UP-, EM+ and EM- only set indicator colours and end the method; every
    ''' other frame is handled by its first character. Hex fields are read with Val on &amp;H plus a
    ''' Mid slice, so positions are one-based and the first field starts at character 2.
    ''' </summary>
    Public Sub DecodeService_3()

        Dim ButtonEventHandled As Boolean
        Dim ModIndex As Integer
        Dim ModIndexSet As Integer
        Try
            ButtonEventHandled = False
            vars.ServEvent = Strings.Left(vars.Serv, 1)
            ' Frames not starting with an uppercase L are appended to txtIn, which keeps only the
            ' last 20 characters; lowercase l frames are still appended.
            If vars.ServEvent <> "L" Then
                MDIParent1.txtIn.Text = Strings.Right(MDIParent1.txtIn.Text & vars.Serv, 20)
            End If

            Select Case Strings.Left(vars.Serv, 2)
                Case "P+"
                    picPTT1_3.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "P-"
                    ' P- darkens both PTT indicators, though P+ lights only the first.
                    picPTT1_3.BackColor = Color.Black
                    picPTT2_3.BackColor = Color.Black
                    ButtonEventHandled = True
            End Select
            Select Case Strings.Left(vars.Serv, 3)
                Case "CM+"
                    picClear_3.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "CM-"
                    picClear_3.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "DN+"
                    picDown_3.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "DN-"
                    picDown_3.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "UP+"
                    picUp_3.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "UP-"
                    picUp_3.BackColor = Color.Black
                    ButtonEventHandled = True
                Case "EM+"
                    picAlarm_3.BackColor = Color.LimeGreen
                    ButtonEventHandled = True
                Case "EM-"
                    picAlarm_3.BackColor = Color.Black
                    ButtonEventHandled = True
            End Select

            ' The early exit keeps button events out of the single-letter cases below; CM+ would
            ' otherwise be parsed by case C as modulation data.
            If ButtonEventHandled = True Then Exit Sub

            Select Case Strings.Left(vars.Serv, 1)

                Case "A"

                Case "B"
                    ' Channel digits are read as hex, so B0025 sets 37. A value outside
                    ' udChannel_3's range throws and lands in the Catch. A changed value raises
                    ' udChannel_3_ValueChanged, which sends it back unless vars.InhibitPot is set.
                    udChannel_3.Value = Val("&h" & Mid(vars.Serv, 2, 4))

                Case "C"
                    ' Three hex bytes sit at characters 2, 4 and 6: C0A1F03 sets CurrentMod 10,
                    ' udMod1 31 and udMod2 3. A value out of range leaves its spin box as it was.
                    vars.CurrentMod = Val("&H" & Mid(vars.Serv, 2, 2))
                    ModIndex = Val("&H" & Mid(vars.Serv, 4, 2))
                    ModIndexSet = Val("&H" & Mid(vars.Serv, 6, 2))
                    InhibitUD = True
                    If ModIndex <= udMod1.Maximum And ModIndex >= udMod1.Minimum Then udMod1.Value = ModIndex
                    If ModIndexSet <= udMod2.Maximum And ModIndexSet >= udMod2.Minimum Then udMod2.Value = ModIndexSet
                    InhibitUD = False

                Case "D"
                Case "E"
                Case "F"
                Case "f"

                Case "G"
                Case "H"

                Case "I"
                    ' A byte, then a 16-bit word: I0A1F03 sets CurrentMod 10 and CurrentModSet
                    ' 7939, giving udMod1 7939 \ 256 = 31 and udMod2 7939 And 255 = 3. Case 2
                    ' below decodes the same way.
                    InhibitUD = True
                    vars.CurrentMod = Val("&H" & Mid(vars.Serv, 2, 2))
                    vars.CurrentModSet = Val("&H" & Mid(vars.Serv, 4, 4))
                    If vars.CurrentModSet \ 256 <= udMod1.Maximum And vars.CurrentModSet \ 256 >= udMod1.Minimum Then udMod1.Value = vars.CurrentModSet \ 256
                    If (vars.CurrentModSet And 255) <= udMod2.Maximum And (vars.CurrentModSet And 255) >= udMod2.Minimum Then udMod2.Value = vars.CurrentModSet And 255
                    InhibitUD = False
                Case "J"
                Case "K"
                Case "L", "l"

                    ' Character 2 picks the label text and characters 3 and 4 hold the hex level:
                    ' L23C shows L2 and RSSI Level - 60. Any other character in position 2 leaves
                    ' lblSignalLevel_3 unchanged.
                    vars.RSSIValue = Val("&h" & Mid(vars.Serv, 3, 2))
                    Select Case Mid(vars.Serv, 2, 1)
                        Case "-"
                            lblSignalLevel_3.Text = "Signal Level - Muted"
                        Case "0"
                            lblSignalLevel_3.Text = "Signal Level - L0"
                        Case "1"
                            lblSignalLevel_3.Text = "Signal Level - L1"
                        Case "2"
                            lblSignalLevel_3.Text = "Signal Level - L2"
                    End Select
                    lblRSSIvalue_3.Text = "RSSI Level - " & vars.RSSIValue
                Case "M"
                Case "N"
                Case "O" ' tone decode

                    ' N and C set the decode mode text; + and - only light or darken picTone_3.
                    Select Case Mid(vars.Serv, 2, 1)
                        Case "N"
                            lblToneDec_3.Text = "Open"
                        Case "C"
                            lblToneDec_3.Text = "CTCSS"
                        Case "+"
                            picTone_3.BackColor = Color.LimeGreen
                        Case "-"
                            picTone_3.BackColor = Color.Black
                    End Select

                Case "P"
                Case "Q"
                    lblRSSIvalue_3.Visible = True
                    MDIParent1.lblVersion.Visible = True
                    ' Everything after the leading Q is shown as the version, e.g. Q1.2 shows 1.2.
                    MDIParent1.lblVersion.Text = Strings.Right(vars.Serv, Len(vars.Serv) - 1)
                Case "R"
                Case "S"
                Case "T"
                Case "t"

                Case "U"
                Case "V"
                    ' Only the low five bits are used, so V3F gives 63 And 31 = 31, which is then
                    ' range-checked against udVol.
                    ModIndex = Val("&h" & Mid(vars.Serv, 2, 2))
                    ModIndex = ModIndex And 31
                    If ModIndex <= udVol.Maximum And ModIndex >= udVol.Minimum Then udVol.Value = ModIndex

                Case "W"
                Case "X"
                Case "Y"
                Case "Z"
                Case "2"
                    ' mod index set
                    InhibitUD = True
                    vars.CurrentMod = Val("&H" & Mid(vars.Serv, 2, 2))
                    vars.CurrentModSet = Val("&H" & Mid(vars.Serv, 4, 4))
                    If vars.CurrentModSet \ 256 <= udMod1.Maximum And vars.CurrentModSet \ 256 >= udMod1.Minimum Then udMod1.Value = vars.CurrentModSet \ 256
                    If (vars.CurrentModSet And 255) <= udMod2.Maximum And (vars.CurrentModSet And 255) >= udMod2.Minimum Then udMod2.Value = vars.CurrentModSet And 255
                    InhibitUD = False
                Case "3"
                    ' Same byte layout as case C, and it also keeps the 16-bit word from
                    ' characters 4 to 7 in CurrentModSet.
                    InhibitUD = True
                    vars.CurrentMod = Val("&H" & Mid(vars.Serv, 2, 2))
                    vars.CurrentModSet = Val("&H" & Mid(vars.Serv, 4, 4))
                    ModIndex = Val("&H" & Mid(vars.Serv, 4, 2))
                    ModIndexSet = Val("&H" & Mid(vars.Serv, 6, 2))
                    If ModIndex <= udMod1.Maximum And ModIndex >= udMod1.Minimum Then udMod1.Value = ModIndex
                    If ModIndexSet <= udMod2.Maximum And ModIndexSet >= udMod2.Minimum Then udMod2.Value = ModIndexSet
                    InhibitUD = False


                Case "5"

                    InhibitUD = True

                    ' The four hex digits are stored whole and split into bytes for udMod3 and
                    ' udMod4: 50C05 stores 3077 and sets 12 and 5.
                    vars.Current828ModSet = Val("&H" & Mid(vars.Serv, 2, 4))
                    ModIndex = Val("&H" & Mid(vars.Serv, 2, 2))
                    ModIndexSet = Val("&H" & Mid(vars.Serv, 4, 2))
                    If ModIndex <= udMod3.Maximum And ModIndex >= udMod3.Minimum Then udMod3.Value = ModIndex
                    If ModIndexSet <= udMod4.Maximum And ModIndexSet >= udMod4.Minimum Then udMod4.Value = ModIndexSet
                    InhibitUD = False

                Case "7"
                Case "8"
                    InhibitUD = True

                    ' A long frame with fixed offsets: four bytes from character 140 feed udMod1,
                    ' udMod2, udMod3 and udVol, each masked to five bits, so 3F gives 31.
                    ModIndex = Val("&h" & Mid(vars.Serv, 140, 2))
                    ModIndex = ModIndex And 31

                    If ModIndex <= udMod1.Maximum And ModIndex >= udMod1.Minimum Then udMod1.Value = ModIndex

                    ModIndex = Val("&h" & Mid(vars.Serv, 142, 2))
                    ModIndex = ModIndex And 31
                    If ModIndex <= udMod2.Maximum And ModIndex >= udMod2.Minimum Then udMod2.Value = ModIndex

                    ModIndex = Val("&h" & Mid(vars.Serv, 144, 2))
                    ModIndex = ModIndex And 31
                    If ModIndex <= udMod3.Maximum And ModIndex >= udMod3.Minimum Then udMod3.Value = ModIndex

                    ModIndex = Val("&h" & Mid(vars.Serv, 146, 2))
                    ModIndex = ModIndex And 31
                    If ModIndex <= udVol.Maximum And ModIndex >= udVol.Minimum Then udVol.Value = ModIndex
                    InhibitUD = False
                    ' Eight more bytes, from characters 148 to 163, are stored as TX0 to TX3 and
                    ' RX0 to RX3 and shown in decimal. They come after InhibitUD is lowered, but
                    ' they only go to text boxes.
                    vars.TX0 = Val("&h" & Mid(vars.Serv, 148, 2))
                    vars.TX1 = Val("&h" & Mid(vars.Serv, 150, 2))
                    vars.TX2 = Val("&h" & Mid(vars.Serv, 152, 2))
                    vars.TX3 = Val("&h" & Mid(vars.Serv, 154, 2))
                    vars.RX0 = Val("&h" & Mid(vars.Serv, 156, 2))
                    vars.RX1 = Val("&h" & Mid(vars.Serv, 158, 2))
                    vars.RX2 = Val("&h" & Mid(vars.Serv, 160, 2))
                    vars.RX3 = Val("&h" & Mid(vars.Serv, 162, 2))
                    txtTX0_3.Text = vars.TX0
                    txtTX1_3.Text = vars.TX1
                    txtTX2_3.Text = vars.TX2
                    txtTX3_3.Text = vars.TX3
                    txtRX0_3.Text = vars.RX0
                    txtRX1_3.Text = vars.RX1
                    txtRX2_3.Text = vars.RX2
                    txtRX3_3.Text = vars.RX3

                Case "9"
                Case "["
                Case "]"

            End Select

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 sends P1 and index 1 sends P0. This also runs when SetupAlign3000 selects index 0,
    ''' not only on a user change.
    ''' </summary>
    Private Sub cboTXPwr_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTXPwr_3.SelectedIndexChanged
        Try
            Select Case cboTXPwr_3.SelectedIndex
                Case 0
                    vars.TXPwr = 0
                    vars.ServCommand = "P1"
                    SendIt()
                Case 1
                    vars.TXPwr = 0
                    vars.ServCommand = "P0"
                    SendIt()
            End Select
        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
#End Region

#Region " FX828 & FX829 "

    Private Sub cmd828Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd828Mod.Click
        ' L4 followed by udMod3 and udMod4 as two hex digits each: 12 and 5 give L40C05.
        vars.ServCommand = "L4" & _
                        Strings.Right("00" & Hex(udMod3.Value), 2) _
                        & Strings.Right("00" & Hex(udMod4.Value), 2)
        SendIt()
    End Sub

    ''' <summary>
    ''' Sends 5 with both the udMod3 and udMod4 bytes, the layout the 5 case in DecodeService_3
    ''' reads, so a change in either box resends the pair.
    ''' </summary>
    Private Sub udMod3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMod3.ValueChanged
        If InhibitUD Then Exit Sub
        vars.ServCommand = "5" & _
                        Strings.Right("00" & Hex(udMod3.Value), 2) _
                        & Strings.Right("00" & Hex(udMod4.Value), 2)

        SendIt()
    End Sub

    Private Sub udMod4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMod4.ValueChanged
        If InhibitUD Then Exit Sub
        vars.ServCommand = "5" & _
                        Strings.Right("00" & Hex(udMod3.Value), 2) _
                        & Strings.Right("00" & Hex(udMod4.Value), 2)

        SendIt()
    End Sub

    ''' <summary>
    ''' Z, then CurrentMod as last decoded from a C, I, 2 or 3 frame, then udMod1 and udMod2, each
    ''' as two hex digits: 10, 31 and 3 give Z0A1F03. A value above 255 keeps only its last two hex
    ''' digits.
    ''' </summary>
    Private Sub cmd829Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd829Mod.Click
        vars.ServCommand = "Z" & Strings.Right("00" & Hex(vars.CurrentMod), 2) & Strings.Right("00" & Trim(Hex(udMod1.Value)), 2) & Strings.Right("00" & Trim(Hex(udMod2.Value)), 2)
        SendIt()
    End Sub

    Private Sub udMod1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMod1.ValueChanged
        If InhibitUD Then Exit Sub
        ' udMod1 goes out under 3 and udMod2 under 2, each as one hex byte; udMod1 at 31 sends
        ' 31F.
        vars.ServCommand = "3" & Strings.Right("00" & Hex(udMod1.Value), 2)
        SendIt()
    End Sub

    Private Sub udMod2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMod2.ValueChanged
        If InhibitUD Then Exit Sub
        vars.ServCommand = "2" & Strings.Right("00" & Hex(udMod2.Value), 2)
        SendIt()
    End Sub
#End Region

#Region " Decode from Printer port "

    ''' <summary>
    ''' Acts only on frames in vars.Desp that start with #; every other frame is ignored.
    ''' </summary>
    Public Sub DecodeDespatch()
        Dim i As Integer

        vars.DespEvent = Strings.Left(vars.Desp, 1)
        Select Case vars.DespEvent

            Case "#" ' read ee byte response
                ' Two hex digits give the item index; e.g. "#0F" ticks item 15. Only 00 to 0F
                ' match the 16 items, and this method has no exception handler of its own.
                ' These frames are the radio's answer to the EEPROM copy, so its reply timeout stops.
                MDIParent1.Timer1.Enabled = False
                i = Val("&h" & Mid(vars.Desp, 2, 2))
                clb.SetItemChecked(i, True)
        End Select
    End Sub

#End Region

    Private Sub cmdVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVol.Click
        ' L9 plus the volume as two hex digits; udVol_ValueChanged sends the same value under V,
        ' the prefix the V case in DecodeService_3 reads.
        vars.ServCommand = "L9" & Strings.Right("00" & Hex(udVol.Value), 2)
        SendIt()
    End Sub

    Private Sub udVol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udVol.ValueChanged
        If InhibitUD Then Exit Sub
        vars.ServCommand = "V" & Strings.Right("00" & Hex(udVol.Value), 2)
        SendIt()
    End Sub

#Region " Laptop Button Sends "

    ''' <summary>
    ''' The G, 1 and 0 handlers each send their single character and change no other state.
    ''' </summary>
    Private Sub cmdG_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG_3.Click
        Try
            vars.ServCommand = "G"
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmd1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1_3.Click
        Try
            vars.ServCommand = "1"
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmd0_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd0_3.Click
        Try
            vars.ServCommand = "0"
            SendIt()

        Catch ex As Exception
            Call GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#End Region

End Class
