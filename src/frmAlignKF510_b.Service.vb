' Runs a service and alignment session with a radio over the serial link. Each button handler puts
' a short command string in the shared field ServCommand and calls SendIt. SendIt frames the
' string, writes it and clears the field, so the command must be assigned just before each call.
' DecodeService_b takes one received reply from Serv and branches on its first character. It fills
' text boxes, colours indicators, loads the RSSI mute and TX/RX values, and stores service
' settings in ServArray. The Boolean toggle fields remember what each on/off button last sent, so
' every click sends the opposite command.
Partial Public Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form


#Region "Form load, send and decode"
    Private Sub frmAlignKF510_b_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' formShow does all the setup; any exception it does not catch itself is logged here
            ' so the load event never throws.
            formShow()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Sub formShow()
        Try
            ' The form sits 30 pixels below the top and takes the MDI parent's width and its
            ' height less 100, so its size follows the parent only at the moment it is shown.
            Me.Location = New Point(0, 30)
            Me.Width = MDIParent1.Width
            Me.Height = MDIParent1.Height - 100
            Me.Show()
            Me.Visible = True
            ' The tune grid is set up before the combo selections are made; if either combo has no
            ' items, setting SelectedIndex to 0 throws, and the steps after it are skipped and
            ' only logged.
            SetupTuneGrid()
            cboCTCSS_b.SelectedIndex = 0
            cboDCS_b.SelectedIndex = 0
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Frames ServCommand between the SSM and ESM characters and writes it to the serial port.
    ''' Nothing is sent unless Mode is Align, Product is KG510B (the KF510X) and a COM port is
    ''' selected. ServCommand is cleared either way, so a command never carries over into the next
    ''' call.
    ''' </summary>
    Sub SendIt()
        Try
            If Mode = OperationMode.Align And Product = ProductType.KG510B Then
                If CurrentComPort > 0 Then
                    ' The start and end markers come from the SSM and ESM character codes, so
                    ' every command goes out as one framed message.
                    MDIParent1.WriteToSerial(Chr(SSM) & ServCommand & Chr(ESM))
                    ' The output log gets the unframed command and keeps only the last 60
                    ' characters of the accumulated text.
                    MDIParent1.txtOut.Text = Microsoft.VisualBasic.Right(MDIParent1.txtOut.Text & ServCommand, 60)
                End If
            End If
            ' This is outside both If blocks, so a command that could not be sent is dropped
            ' rather than queued.
            ServCommand = ""
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the single reply held in Serv, dispatching on its first character; replies with a
    ''' tag not listed fall through and change nothing. Numeric fields are two hex digits read with
    ''' Val("&amp;h" &amp; ...). Mid past the end of Serv returns an empty string, so a short reply
    ''' yields empty fields rather than an exception.
    ''' </summary>
    Sub DecodeService_b()
        Try
            Dim X As Integer, Y As Integer, i As Integer

            '-----------------------------------------
            'Add copy of data received to txtIN
            If Microsoft.VisualBasic.Left(Serv, 1) <> "L" Then MDIParent1.txtIn.Text = Microsoft.VisualBasic.Right(MDIParent1.txtIn.Text & Serv, 60)

            '-----------------------------------------
            Select Case (Microsoft.VisualBasic.Left(Serv, 1))
                Case "Q"
                    'VERSION NUMBER
                    txtVersion_b.Text = Microsoft.VisualBasic.Right(Serv, Len(Serv) - 1)
                Case "C"
                    'Close *Analog sucks if active!
                Case "D"
                    'REdraw Screen
                Case "L"
                    'Analog Read Return
                    txtRSSI_b.Text = Str(Val("&h" & Mid(Serv, 2, 2)))
                    ' The analog reply packs five bytes as hex pairs at characters 2, 4, 6, 8 and
                    ' 10; for example "L1F0A..." shows RSSI " 31" and alarm " 10", and Str puts a
                    ' leading space before non-negative numbers.
                    txtAlarm_b.Text = Str(Val("&h" & Mid(Serv, 4, 2)))
                    txtFault_b.Text = Str(Val("&h" & Mid(Serv, 6, 2)))
                    txtPower_b.Text = Str(Val("&h" & Mid(Serv, 8, 2)))
                    txtLowPower_b.Text = Str(Val("&h" & Mid(Serv, 10, 2)))

                    ' Characters 12 to 14 are single-character flags; green means TX on, normal
                    ' and high power, and any character other than the one tested gives red.
                    If Mid(Serv, 12, 1) = "1" Then 'TX is ON
                        picTX_b.BackColor = Color.LimeGreen
                    Else
                        picTX_b.BackColor = Color.Red
                    End If
                    If Mid(Serv, 13, 1) = "0" Then
                        'TX is Normal
                        picTXReverse_b.BackColor = Color.LimeGreen
                    Else
                        'TXis Reverse
                        picTXReverse_b.BackColor = Color.Red
                    End If
                    If Mid(Serv, 14, 1) = "0" Then
                        'TX is HiPower
                        picTXLow_b.BackColor = Color.LimeGreen
                    Else
                        'TXis LowPower
                        picTXLow_b.BackColor = Color.Red
                    End If


                    ' Character 15 changes the tone decode colour only for "+" or "-"; any other
                    ' character leaves the previous colour showing.
                    If Mid(Serv, 15, 1) = "+" Then
                        'Squelch Opens
                        lblToneDecode_b.ForeColor = Color.LimeGreen
                    End If
                    If Mid(Serv, 15, 1) = "-" Then
                        'Squelch Closes
                        lblToneDecode_b.ForeColor = Color.Red
                    End If
                ' The mode reply carries the squelch state at character 2, then hex bytes from
                ' character 22 onward: the mute thresholds at 22 and 24, the eight TX/RX values at
                ' 30 to 45, and the RSSI mute flag at 46.
                Case "O"
                    'NEW MODE CONTROL
                    If Mid(Serv, 2, 1) = "+" Then 'Squelch Opens
                        lblToneDecode_b.ForeColor = Color.LimeGreen
                    End If
                    If Mid(Serv, 2, 1) = "-" Then 'Squelch Closes
                        lblToneDecode_b.ForeColor = Color.Red
                    End If
                    X = Val("&h" & Mid(Serv, 22, 2))
                    ' A value above the control's Maximum resets it to 0 rather than clamping, so
                    ' with Maximum 255 a byte of 300 could not occur, but any over-range value
                    ' shows 0.
                    If X <= udMuteRSSIHigh_b.Maximum Then udMuteRSSIHigh_b.Value = X Else udMuteRSSIHigh_b.Value = 0
                    X = Val("&h" & Mid(Serv, 24, 2))
                    If X <= udMuteRSSILow_b.Maximum Then udMuteRSSILow_b.Value = X Else udMuteRSSILow_b.Value = 0
                    X = Val("&h" & Mid(Serv, 28, 2))
                    ' TX0 to TX3 and RX0 to RX3 are shared fields, so the values decoded here stay
                    ' available to other code after the text boxes are filled from them.
                    TX0 = Val("&h" & Mid(Serv, 30, 2))
                    TX1 = Val("&h" & Mid(Serv, 32, 2))
                    TX2 = Val("&h" & Mid(Serv, 34, 2))
                    TX3 = Val("&h" & Mid(Serv, 36, 2))
                    RX0 = Val("&h" & Mid(Serv, 38, 2))
                    RX1 = Val("&h" & Mid(Serv, 40, 2))
                    RX2 = Val("&h" & Mid(Serv, 42, 2))
                    RX3 = Val("&h" & Mid(Serv, 44, 2))
                    txtTX0_b.Text = TX0
                    txtTX1_b.Text = TX1
                    txtTX2_b.Text = TX2
                    txtTX3_b.Text = TX3
                    txtRX0_b.Text = RX0
                    txtRX1_b.Text = RX1
                    txtRX2_b.Text = RX2
                    txtRX3_b.Text = RX3
                    X = Val("&h" & Mid(Serv, 46, 2))
                    ' A zero flag byte unticks RSSI mute and hides both threshold controls; any
                    ' non-zero value ticks it and shows them.
                    If X = 0 Then
                        chkUseRSSIMute_b.Checked = False
                        udMuteRSSIHigh_b.Visible = False
                        udMuteRSSILow_b.Visible = False
                    Else
                        chkUseRSSIMute_b.Checked = True
                        udMuteRSSIHigh_b.Visible = True
                        udMuteRSSILow_b.Visible = True
                    End If
                    ' Change is cleared only as the last step, after every control in this case
                    ' has been loaded from the reply.
                    Change = False
                Case "T"
                    'If an echo of a TT command
                    If Mid(Serv, 2, 1) = "0" Then
                        'TT Off
                        cmdTT_b.Text = "TalkThrough Off"
                    End If
                    ' Only the caption is updated; talkThroughOn is left as it is, and
                    ' cmdTT_b_Click picks its next command from that flag.
                    If Mid(Serv, 2, 1) = "1" Then
                        'TT On
                        cmdTT_b.Text = "TalkThrough On"
                    End If
                Case "8"
                    'SERVICE MENU SETTINGS
                    X = 0
                    ' Y takes the values 1, 3, 5 and so on, and each pass reads characters Y+1 and
                    ' Y+2. For "80A1F" this stores 10 and 31 and leaves X = 2. If the payload
                    ' length is odd, the last pass reads a single digit. A payload longer than
                    ' ServArray can hold throws; the exception is logged, and the counts below are
                    ' then not updated.
                    For Y = 1 To (Len(Serv) - 1) Step 2
                        ServArray(X) = Val("&h" & Mid(Serv, Y + 1, 2))
                        X = X + 1
                    Next
                    ' SizeOfSettings is set before unpacking, but MaxServArray only after it, so
                    ' while UnpackServArray_b runs, MaxServArray still holds the previous count.
                    SizeOfSettings = X
                    UnpackServArray_b(X)

                    MaxServArray = X
                Case "~"  'IO
                    'IO CONTROL
                    Dim picIO As PictureBox
                    For i = 2 To Len(Serv)
                        ' Character i drives picIO(i-2)_b, so "~101" lights picIO0 green, picIO1
                        ' red and picIO2 green. If a character has no matching control, picIO is
                        ' Nothing, the exception is logged, and the remaining characters are
                        ' skipped.
                        picIO = gbIO_b.Controls("picIO" & i - 2 & "_b")
                        ' Any character other than "1", including spaces, turns the indicator red.
                        If Mid(Serv, i, 1) = "1" Then
                            picIO.BackColor = Color.LimeGreen
                        Else
                            picIO.BackColor = Color.Red
                        End If
                    Next
                Case "a"
                    'analog read service menu
                    ServCommand = "8"
                    SendIt()
                Case "3"
                    'Set Channel and feedback RSSI 
                Case "u"
                    'RX tune table reply to "uRbb"
                    DecodeTune_b()
            End Select

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
#End Region
#Region "Control Subs"
    Private Sub cmdEnterService_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnterService_b.Click
        Try
            ' The version box is emptied so that only the "Q" reply sent below can refill it,
            ' through the "Q" case in DecodeService_b.
            txtVersion_b.Text = ""
            chkLowLevelTones.Checked = False
            ' A, Q and R go out as three separate framed messages in this order, each assigned
            ' just before its own SendIt call.
            ServCommand = "A"
            SendIt()
            ServCommand = "Q"
            SendIt()
            ServCommand = "R"
            SendIt()
            ' Bandwidth is set before its click handler is called directly, with the real button
            ' passed as the sender.
            Bandwidth = True
            cmdBandwidth_b_Click(cmdBandwidth_b, e)
            ' This handler toggles flag rxLineAFOn, so each entry into service mode flips the RX
            ' line AF state instead of setting it.
            cmdRXLineAFEnable_b_Click(cmdRXLineAFEnable_b, e)
            ' Setting the radio button from code happens last, after all the commands above have
            ' been sent.
            optTXPwrX0_b.Checked = True
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdExitServiceMode_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExitServiceMode_b.Click
        Try
            ServCommand = "Z"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdTXOn_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTXOn_b.Click
        Try
            ServCommand = "C"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdTXOff_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTXOff_b.Click
        Try
            ServCommand = "D"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdFFSKOff_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFFSKOff_b.Click
        Try
            ' G0 to G3 each select one FFSK state; each button sends its own fixed code and keeps
            ' no state on the form.
            ServCommand = "G0"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdFFSKBr_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFFSKBr_b.Click
        Try
            ServCommand = "G1"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdFFSK1_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFFSK1_b.Click
        Try
            ServCommand = "G2"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdFFSK0_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFFSK0_b.Click
        Try
            ServCommand = "G3"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdTonesOff_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTonesOff_b.Click
        Try
            ' The label goes black until a later "O" or "L" reply colours it again for squelch
            ' open or closed.
            lblToneDecode_b.ForeColor = Color.Black
            ServCommand = "K0"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCTCSS_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTCSS_b.Click
        Try
            ' The selected index is sent as two hex digits: index 10 gives "K10A". Right keeps
            ' only the last two digits, so index 256 would send "00". With no selection, Hex(-1)
            ' is "FFFFFFFF" and "FF" is sent.
            ServCommand = "K1" & Microsoft.VisualBasic.Right("00" & Hex(cboCTCSS_b.SelectedIndex), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdDCS_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCS_b.Click
        Try
            ServCommand = "K2" & Microsoft.VisualBasic.Right("00" & Hex(cboDCS_b.SelectedIndex), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdSelcall_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ServCommand = "K1" & Microsoft.VisualBasic.Right("00" & Hex(cboDCS_b.SelectedIndex), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ' On/off state of each toggle button below, all off when the form is created.
    Private modOffOn, talkThroughOn, afLockOn, rxLineAFOn, micEnableOn, extModOn, rxToLineOn As Boolean

    ''' <summary>
    ''' Each toggle flips its flag first, then sends and relabels, so the caption shows what was
    ''' last sent, not a state confirmed by the radio. Since the flags start False, the first click
    ''' sends "T!".
    ''' </summary>
    Private Sub cmdModOff_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModOff_b.Click
        If modOffOn = True Then
            modOffOn = False
            ServCommand = "TF"
            SendIt()
            cmdModOff_b.Text = "Mod Off OFF"
        Else
            modOffOn = True
            ServCommand = "T!"
            SendIt()
            cmdModOff_b.Text = "Mod Off ON"
        End If
    End Sub

    ''' <summary>
    ''' The captions set here ("TT On", "TT Off") differ from the ones the "T" echo case in
    ''' DecodeService_b writes.
    ''' </summary>
    Private Sub cmdTT_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTT_b.Click
        Try
            If talkThroughOn = True Then
                talkThroughOn = False
                ServCommand = "T0"
                SendIt()
                cmdTT_b.Text = "TT Off"
            Else
                talkThroughOn = True
                ServCommand = "T1"
                SendIt()
                cmdTT_b.Text = "TT On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdAFLock_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAFLock_b.Click
        Try
            If afLockOn = True Then
                afLockOn = False
                ServCommand = "T4"
                SendIt()
                cmdAFLock_b.Text = "AF Lock Off"
            Else
                afLockOn = True
                ServCommand = "T5"
                SendIt()
                cmdAFLock_b.Text = "AF Lock On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Besides the button, cmdEnterService_b_Click calls this directly, so the flag changes on
    ''' every service entry too.
    ''' </summary>
    Private Sub cmdRXLineAFEnable_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRXLineAFEnable_b.Click
        Try
            If rxLineAFOn = True Then
                rxLineAFOn = False
                ServCommand = "T6"
                SendIt()
                cmdRXLineAFEnable_b.Text = "RX Line AF Off"
            Else
                rxLineAFOn = True
                ServCommand = "T7"
                SendIt()
                cmdRXLineAFEnable_b.Text = "RX Line AF On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdMicEnable_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMicEnable_b.Click
        Try
            If micEnableOn = True Then
                micEnableOn = False
                ServCommand = "T8"
                SendIt()
                cmdMicEnable_b.Text = "Mic Enable Off"
            Else
                micEnableOn = True
                ServCommand = "T9"
                SendIt()
                cmdMicEnable_b.Text = "Mic Enable On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdExtModEnable_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExtModEnable_b.Click
        Try
            If extModOn = True Then
                extModOn = False
                ' Turning external modulation off sends TA when the DC box is ticked and TB
                ' otherwise; turning it on always sends TC whatever the box shows.
                If chkExtModDC_b.Checked = True Then
                    ServCommand = "TA"
                Else
                    ServCommand = "TB"
                End If
                SendIt()
                cmdExtModEnable_b.Text = "Ext Mod Enable Off"
            Else
                extModOn = True
                ServCommand = "TC"
                SendIt()
                cmdExtModEnable_b.Text = "Ext Mod Enable On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdRXToLineEnable_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRXToLineEnable_b.Click
        Try
            If rxToLineOn = True Then
                rxToLineOn = False
                ServCommand = "TD"
                SendIt()
                cmdRXToLineEnable_b.Text = "RX Line AF Off"
            Else
                rxToLineOn = True
                ServCommand = "TE"
                SendIt()
                cmdRXToLineEnable_b.Text = "RX Line AF On"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdSetChannel_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetChannel_b.Click
        Try
            ' The channel is padded to four digits, so 7 sends "B0007"; Right keeps only the last
            ' four characters, so 12345 would send "B2345".
            ServCommand = "B" & Microsoft.VisualBasic.Right("0000" & udChannel_b.Value, 4)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udChannel_b_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udChannel_b.ValueChanged
        Try
            ' The channel is sent on every value change, including changes made from code, but
            ' nothing is sent while AmLoaded is False.
            If AmLoaded = False Then Exit Sub
            ServCommand = "B" & Microsoft.VisualBasic.Right("0000" & udChannel_b.Value, 4)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

#End Region

End Class
