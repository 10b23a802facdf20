' Turns the alignment form's button clicks, list and up-down changes and timer ticks into short
' text commands for the radio. Each handler puts the command text in the shared ServCommand field
' and then calls SendIt, so the field must be set right before each call; multi-step actions (band
' change, save, set) send several commands in a fixed order, with MDIParent1.Delay pauses between
' some of them. Numeric arguments are mostly written as two uppercase hex digits with Right("00" +
' Hex(n), 2). The Loading and InhibitPot flags make handlers return without sending, and
' AlertState, AuxState, ExtPowerState and TXPower keep local state that is mirrored in button
' captions and the power up-down. Handlers with a Try pass exceptions to GetExceptionInfo and
' clear Err, so a failure quietly drops the rest of that handler's commands.
Partial Public Class frmAlignKM4000
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends "G" on a timed transmit. TXTimeLeft starts at 30 to match the 30000 ms interval, and
    ''' the timer is already running if SendIt then throws.
    ''' </summary>
    Private Sub cmdG_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdG_4.Click
        Try
            ServCommand = "G"
            ' The TX timer is armed for 30 seconds before the command is sent.
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same timed-transmit pattern as cmdG_4 with command "0"; cmdFFSKLow_4 below differs
    ''' only in sending "1".
    ''' </summary>
    Private Sub cmdFFSKHigh_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFFSKHigh_4.Click
        Try
            ServCommand = "0"
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdFFSKLow_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFFSKLow_4.Click
        Try
            ServCommand = "1"
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try

    End Sub

    Private Sub cmdM_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdM_4.Click
        Try
            ' Sends uppercase "M" when the rear-PTT box is clear and lowercase "m" when it is
            ' checked; both cases arm the same 30 second TX timer.
            If chkRearPTT_4.Checked = False Then
                ServCommand = "M"
            Else
                ServCommand = "m"
            End If

            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCTCSS_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCTCSS_4.Click
        Try
            ' Turns the list index into two hex digits. For example, index 10 gives Hex "A", then
            ' "00A", then "NC0A". With nothing selected the index is -1, Hex(-1) is "FFFFFFFF" and
            ' the command becomes "NCFF".
            ServCommand = "NC" + Microsoft.VisualBasic.Right("00" + Hex(cboCTCSS_4.SelectedIndex), 2)
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdDCS_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDCS_4.Click
        Try
            ' Builds the DCS code the same way as CTCSS. An index above 255 keeps only its last
            ' two hex digits, so 300 gives "12C" and then "ND2C".
            ServCommand = "ND" + Microsoft.VisualBasic.Right("00" + Hex(cboDCS_4.SelectedIndex), 2)
            tmrTXTimer.Interval = 30000
            tmrTXTimer.Enabled = True
            TXTimeLeft = 30
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Reopens the decoder and enables both decode buttons again. The DCS and CTCSS decode handlers
    ''' each disable the other's button, so this is the only path shown that makes both available
    ''' again.
    ''' </summary>
    Private Sub cmdDecodeOff_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDecodeOff_4.Click
        Try
            ServCommand = "ON"
            lblToneDecode_4.Text = "Mode - Open"
            picTone_4.BackColor = Color.Black
            SendIt()
            cmdDecodeDCS_4.Enabled = True
            cmdCTCSSDecode_4.Enabled = True
            lblToneDec_4.Text = "Tone Dec Off"
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    Private Sub cmdDecodeDCS_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDecodeDCS_4.Click
        Try
            ' Uses the same cboDCS_4 index and encoding as the DCS transmit command. It arms no TX
            ' timer, and it locks out CTCSS decode until Decode Off is pressed.
            ServCommand = "OD" + Microsoft.VisualBasic.Right("00" + Hex(cboDCS_4.SelectedIndex), 2)
            SendIt()
            cmdCTCSSDecode_4.Enabled = False
            lblToneDec_4.Text = "Tone Dec DCS"
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdCTCSSDecode_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCTCSSDecode_4.Click
        Try
            ' This mirrors the DCS decode handler: the CTCSS list index is sent as two hex digits
            ' after "OC", and the DCS decode button is then disabled.
            ServCommand = "OC" + Microsoft.VisualBasic.Right("00" + Hex(cboCTCSS_4.SelectedIndex), 2)
            SendIt()
            cmdDecodeDCS_4.Enabled = False
            lblToneDec_4.Text = "Tone Dec CTCSS"
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdB_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdB_4.Click
        Try
            ' The channel is sent in decimal, not hex, padded to four digits. For example, 7 gives
            ' "00007" and then "B0007", while 12345 keeps only its last four digits and gives
            ' "B2345".
            ServCommand = "B" + Microsoft.VisualBasic.Right("0000" & udChannel_4.Value, 4)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udChannel_4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udChannel_4.ValueChanged
        Try
            ' When InhibitPot is set the handler returns at once, so a channel value placed by
            ' code is not sent back. Otherwise every step of the up-down sends the same "B"
            ' command that cmdB_4 sends.
            If InhibitPot = True Then Exit Sub
            udChannel_4.Enabled = False
            udChannel_4.Enabled = True
            ServCommand = "B" + Microsoft.VisualBasic.Right("0000" & udChannel_4.Value, 4)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdSendTones_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendTones_4.Click
        Try
            ' The selected tone index uses the same two-hex-digit encoding as the CTCSS and DCS
            ' commands, with "T" in front.
            ServCommand = "T" + Microsoft.VisualBasic.Right("00" + Hex(cboTones_4.SelectedIndex), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdDisplayTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDisplayTest.Click
        Try
            ServCommand = "F1"
            ' "F1" starts the test and tmrDisplayTest is armed for 5 seconds. Its tick sends "F0",
            ' turns itself off and clears the red colour, so the test ends after a single tick.
            tmrDisplayTest.Interval = 5000
            tmrDisplayTest.Enabled = True
            SendIt()
            cmdDisplayTest.BackColor = Color.Red
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cboAlignBand_4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAlignBand_4.SelectedIndexChanged
        Try
            If Loading = True Then Exit Sub
            ' Sends "*" followed by the band index as two hex digits, for example index 3 gives
            ' "*03". The handler returns while Loading is set, so filling the list sends nothing.
            ServCommand = "*" + Microsoft.VisualBasic.Right("00" + Trim(Hex(cboAlignBand_4.SelectedIndex)), 2)
            SendIt()

            ' After the band is chosen, "C" and then "D" are sent with a 250 ms pause between
            ' them; this order comes after the "*" command.
            ServCommand = "C"
            SendIt()
            MDIParent1.Delay(250)
            ServCommand = "D"
            SendIt()

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try


    End Sub

    Private Sub cboComSpeed_4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboComSpeed_4.SelectedIndexChanged
        Try
            If Loading = True Then Exit Sub
            ' Maps the list index to a "baud,N,8,1" settings string (no parity, 8 data bits, 1
            ' stop bit). An index outside 0 to 7, including -1, leaves ComSpeed as it was, but the
            ' port is still reopened below.
            Select Case cboComSpeed_4.SelectedIndex
                Case 0
                    ComSpeed = "1200,N,8,1"
                Case 1
                    ComSpeed = "2400,N,8,1"
                Case 2
                    ComSpeed = "4800,N,8,1"
                Case 3
                    ComSpeed = "9600,N,8,1"
                Case 4
                    ComSpeed = "19200,N,8,1"
                Case 5
                    ComSpeed = "38400,N,8,1"
                Case 6
                    ComSpeed = "57600,N,8,1"
                Case 7
                    ComSpeed = "115200,N,8,1"
            End Select

            MDIParent1.OpenACommPort()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()

        End Try
    End Sub

    Private Sub cmdSave_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave_4.Click
        Try

            ' Writes TX0 to TX3 to addresses 24 to 27 (hex 18 to 1B) and RX0 to RX3 to 28 to 31
            ' (1C to 1F), each as "I" + address + value + "00". Val reads the leading number of
            ' the text, so "100" gives Hex "64" and "I186400", while empty or non-numeric text
            ' gives 0 and "I1800".
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(24)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtTX0_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(25)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtTX1_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(26)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtTX2_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(27)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtTX3_4.Text))), 2) + "00"
            SendIt()

            ' The four RX values use the same format as the TX values, at the next four addresses.
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(28)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtRX0_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(29)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtRX1_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(30)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtRX2_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(31)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(Val(txtRX3_4.Text))), 2) + "00"
            SendIt()

            ' Once all eight writes are sent, "9" is sent, then a 500 ms wait, then "8".
            ServCommand = "9"
            SendIt()
            MDIParent1.Delay(500)
            ServCommand = "8"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udProd_4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udProd0_4.ValueChanged, udProd1_4.ValueChanged, udProd2_4.ValueChanged, udProd3_4.ValueChanged, udProd4_4.ValueChanged, udProd5_4.ValueChanged, udProd6_4.ValueChanged, udProd7_4.ValueChanged, udProd8_4.ValueChanged, udProd9_4.ValueChanged, udProd10_4.ValueChanged, udProd11_4.ValueChanged, udProd12_4.ValueChanged, udProd13_4.ValueChanged, udProd14_4.ValueChanged, udProd15_4.ValueChanged, udProd16_4.ValueChanged, udProd17_4.ValueChanged, udProd18_4.ValueChanged, udProd19_4.ValueChanged, udProd20_4.ValueChanged, udProd21_4.ValueChanged, udProd22_4.ValueChanged, udProd23_4.ValueChanged, udProd24_4.ValueChanged, udProd25_4.ValueChanged, udProd26_4.ValueChanged
        Try
            Dim mValue As Integer
            Dim Address As Integer
            If InhibitPot = True Then Exit Sub
            ' One handler serves all 27 udProd up-downs. Each control's Tag supplies the address,
            ' so the Tag alone decides where a value goes; the up-down value is converted to
            ' Integer.
            mValue = CType(sender, NumericUpDown).Value
            Address = CType(sender, NumericUpDown).Tag
            Select Case Address
                ' Addresses 10 to 23 end with "01" instead of "00". For example, address 12 with
                ' value 200 gives "I0CC801".
                Case 10 To 23
                    ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(Address)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(mValue)), 2) + "01"
                ' Address 24 sends ten times the value, and its address text comes from Str rather
                ' than Hex: Str(24) is " 24", which gives "24". Value 5 becomes 50, then "32",
                ' then "I243200". Value 26 becomes 260, then "104", and only "04" is kept.
                Case 24
                    ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Str(Address)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(mValue * 10)), 2) + "00"
                Case 25
                    ' Addresses 25 and 26 also send the decimal digits of the address ("25",
                    ' "26"), but with the value in hex and not scaled.
                    ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Str(Address), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(mValue)), 2) + "00"
                Case 26
                    ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Str(Address), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(mValue)), 2) + "00"
                Case Else
                    ' All other addresses are sent in hex. For example, address 5 with value 17
                    ' gives "I051100".
                    ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(Address)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(mValue)), 2) + "00"
            End Select

            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdAlert_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAlert_4.Click
        Try
            ' The flag flips and the caption changes before SendIt, so if sending throws, both
            ' still show the new state. "(0" is sent when turning on and "(1" when turning off.
            If AlertState = False Then
                AlertState = True
                cmdAlert_4.Text = "Alert On"
                ServCommand = "(0"
            Else
                AlertState = False
                cmdAlert_4.Text = "Alert Off"
                ServCommand = "(1"
            End If
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdAux_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAux_4.Click
        Try
            ' This is the same toggle pattern as the alert button, using "(2" for on and "(3" for
            ' off, with AuxState holding the state.
            If AuxState = False Then
                AuxState = True
                cmdAux_4.Text = "GPS En On"
                ServCommand = "(2"
            Else
                AuxState = False
                cmdAux_4.Text = "GPS En Off"
                ServCommand = "(3"
            End If
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdExtPwr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExtPwr.Click
        Try

            ' This is the same toggle pattern again, with ExtPowerState and the pair "(4" for on
            ' and "(5" for off.
            If ExtPowerState = False Then
                ExtPowerState = True
                cmdExtPwr.Text = "ExtPwr On"
                ServCommand = "(4"
            Else
                ExtPowerState = False
                cmdExtPwr.Text = "ExtPwr Off"
                ServCommand = "(5"
            End If
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdSet_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSet_4.Click
        ' The "A" header is assigned outside the Try, and each later command overwrites
        ' ServCommand only after the previous SendIt call.
        ServCommand = "A"
        Try
            SendIt() 'Data Header

            ' Hex receives the trimmed text, which VB converts to a number. Empty or non-numeric
            ' text throws a conversion error; the error is caught, and nothing after that point is
            ' sent, although the "A" header has already gone out.
            ServCommand = "I" + "04" + Microsoft.VisualBasic.Right("00" + Trim(Hex(Trim(txtL2_4.Text))), 2) + "00"
            SendIt()
            ServCommand = "I" + "09" + Microsoft.VisualBasic.Right("00" + Trim(Hex(Trim(txtMute_4.Text))), 2) + "00"
            SendIt()
            ' After the two writes, "8" and then "9" are sent (the reverse of the order in
            ' cmdSave_4), then a 250 ms wait, then "X".
            ServCommand = "8"
            SendIt()
            ServCommand = "9"
            SendIt()
            MDIParent1.Delay(250)
            ServCommand = "X"
            SendIt() ' reset

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udTXPwr_4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udTXPwr_4.ValueChanged
        Try
            ' As for the other up-downs, a value the radio's "8" reply puts here is not sent back.
            If InhibitPot = True Then Exit Sub
            ' The value is stored in the TXPower slot of the selected level before sending, so
            ' cboTXPwr_4 can load it back when that level is chosen again.
            TXPower(cboTXPwr_4.SelectedIndex) = Val(Me.udTXPwr_4.Value)
            ' The address is 32 plus the level index. For example, level 2 with value 200 gives
            ' "I22C800".
            ServCommand = "I" + Microsoft.VisualBasic.Right("00" + Trim(Hex(32 + cboTXPwr_4.SelectedIndex)), 2) + Microsoft.VisualBasic.Right("00" + Trim(Hex(udTXPwr_4.Value)), 2) + "00"
            Me.SendIt()
            ' Str puts a leading space before the level number and Trim removes it, so level 2
            ' gives "P2".
            ServCommand = "P" + Trim(Str(cboTXPwr_4.SelectedIndex))
            Me.SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub tmrRSSI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRSSI.Tick
        Try
            ' Each tick polls with "R". There is no Loading or InhibitPot check, so it sends
            ' whenever the timer is running.
            ServCommand = "R"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub tmrDisplayTest_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDisplayTest.Tick
        Try
            ServCommand = "F0"
            ' Turning the timer off here makes the display test last one 5 second interval.
            tmrDisplayTest.Enabled = False
            SendIt()
            cmdDisplayTest.BackColor = SystemColors.Control

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cboTXPwr_4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTXPwr_4.SelectedIndexChanged
        Try
            If Loading = True Then Exit Sub
            ' Loads the stored power for the new level into the up-down. If the value changes,
            ' udTXPwr_4_ValueChanged writes it and sends "P" unless InhibitPot is set. An
            ' unchanged value raises no event and sends nothing. A stored value outside the
            ' up-down's Minimum or Maximum throws, and that exception is caught.
            udTXPwr_4.Value = TXPower(cboTXPwr_4.SelectedIndex)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdReformatFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReformatFlash.Click
        Dim x As Integer
        x = MsgBox("Overwrite EEPROM", MsgBoxStyle.YesNo, "EEPROM Programming")
        ' "6" is sent only when the user answers Yes; No sends nothing. There is no Try here, so
        ' an exception from SendIt leaves this handler.
        If x = vbYes Then
            ServCommand = "6"
            SendIt()
        End If

    End Sub

    ''' <summary>
    ''' This uses the same Yes/No confirmation as cmdReformatFlash but sends "Y". It has no Handles
    ''' clause, so it runs only when wired up somewhere else.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer
        x = MsgBox("Overwrite EEPROM", MsgBoxStyle.YesNo, "EEPROM Programming")
        If x = vbYes Then
            ServCommand = "Y"
            SendIt()
        End If
    End Sub


End Class
