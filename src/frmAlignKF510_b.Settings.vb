' Handles the settings page of a radio alignment form: each control event builds a short hex
' command string in vars.ServCommand and hands it to SendIt, and UnpackServArray_b copies values
' held in vars.ServArray back onto the same controls. Most command fields are one byte written as
' two hex digits with Right("00" & Hex(n), 2), so only the low two digits of a larger number
' survive. vars.AmLoaded gates the handlers until the form is loaded. vars.InhUDLev and
' vars.Change are raised while unpacking so that programmatic value changes are not sent straight
' back. SetupTuneGrid loads vars.KF510Tune from disk into grid fl, and fl_CellClick rebuilds the
' grid's top row from the clicked band.
Imports MstGrid.grdView

Partial Public Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Tag of the spinner (0 to 6) picks the prefix "40" to "46", and the value follows as two
    ''' hex digits. For example, Tag 3 with value 200 gives 200 = &amp;HC8 and so "43C8", while
    ''' value 5 gives "4305".
    ''' </summary>
    Private Sub udSet_b_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSet6_b.ValueChanged, _
                                                                                                        udSet4_b.ValueChanged, _
                                                                                                        udSet5_b.ValueChanged, _
                                                                                                        udSet3_b.ValueChanged, _
                                                                                                        udSet2_b.ValueChanged, _
                                                                                                        udSet1_b.ValueChanged, _
                                                                                                        udSet0_b.ValueChanged


        Try
            If vars.AmLoaded = False Then Exit Sub
            ' Convert.ToInt32 rounds the Decimal value, and values above 255 keep only their low
            ' two hex digits: 300 = &H12C becomes "2C".
            Dim level As Integer = Convert.ToInt32(CType(sender, NumericUpDown).Value)
            ' Tag is an Object converted implicitly. If it is not 0 to 6, no case matches and
            ' SendIt at the end still runs with whatever ServCommand already held.
            Dim Kode As Integer = CType(sender, NumericUpDown).Tag
            ' This check comes after the reads, so both conversions above still run while
            ' unpacking is in progress.
            If vars.InhUDLev Then Exit Sub
            Select Case Kode
                Case 0
                    vars.ServCommand = "40" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 1
                    vars.ServCommand = "41" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 2
                    vars.ServCommand = "42" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 3
                    vars.ServCommand = "43" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 4
                    vars.ServCommand = "44" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 5
                    vars.ServCommand = "45" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
                Case 6
                    vars.ServCommand = "46" & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
            End Select
            SendIt()
        Catch ex As Exception
            ' Every handler in this form ends the same way: the exception goes to GetExceptionInfo
            ' and Err is cleared, so the event returns normally and nothing after the failing step
            ' runs.
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdBandwidth_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBandwidth_b.Click
        Try
            ' vars.Bandwidth True pairs with the "BW 25kHz" label. A click sends "11" and shows
            ' 12.5kHz; otherwise it sends "10" and shows 25kHz.
            If vars.Bandwidth Then
                vars.ServCommand = "11"
                ' The command is sent before the flag and label change, so if SendIt throws, both
                ' keep their old state.
                SendIt()
                vars.Bandwidth = False
                cmdBandwidth_b.Text = "BW 12.5kHz"
            Else
                vars.ServCommand = "10"
                SendIt()
                vars.Bandwidth = True
                cmdBandwidth_b.Text = "BW 25kHz"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps high above low. When high drops to or below low, low becomes high - 1, as long as that
    ''' is above 0.
    ''' </summary>
    Private Sub udMuteRSSIHigh_b_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMuteRSSIHigh_b.ValueChanged
        Try
            If vars.AmLoaded = False Then Exit Sub
            ' These mute handlers check vars.Change rather than vars.InhUDLev. UnpackServArray_b
            ' sets both, so either way nothing is sent while unpacking.
            If vars.Change = False Then
                If udMuteRSSIHigh_b.Value <= udMuteRSSILow_b.Value Then
                    ' Assigning low here runs udMuteRSSILow_b_ValueChanged at once. With low 40
                    ' and high changed to 40, low becomes 39, "WH27" is sent first and then
                    ' "WG28". Since 39 < 40, that handler does not touch high again.
                    If udMuteRSSIHigh_b.Value - 1 > 0 Then udMuteRSSILow_b.Value = udMuteRSSIHigh_b.Value - 1
                End If
                vars.ServCommand = "WG" & Microsoft.VisualBasic.Right("00" & Hex(udMuteRSSIHigh_b.Value), 2)
                SendIt()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the high handler. When low reaches or passes high and is under 255, high
    ''' becomes low + 1, which in turn sends its own "WG" command before this "WH" one.
    ''' </summary>
    Private Sub udMuteRSSILow_b_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMuteRSSILow_b.ValueChanged
        Try
            If vars.AmLoaded = False Then Exit Sub
            If vars.Change = False Then
                If udMuteRSSILow_b.Value >= udMuteRSSIHigh_b.Value Then
                    If udMuteRSSILow_b.Value < 255 Then udMuteRSSIHigh_b.Value = udMuteRSSILow_b.Value + 1
                End If
                vars.ServCommand = "WH" & Microsoft.VisualBasic.Right("00" & Hex(udMuteRSSILow_b.Value), 2)
                SendIt()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdSetPowerAlarm_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPowerAlarm_b.Click
        Try
            ' Only the option button chooses between the two fixed commands "WO" and "WK". No
            ' value is attached.
            If optTXPwrX1_b.Checked Then
                vars.ServCommand = "WO"
            Else
                vars.ServCommand = "WK"
            End If
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdReversePowerAlarm_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReversePowerAlarm_b.Click
        Try
            ' This is a fixed three-character command with no field taken from the form.
            vars.ServCommand = "WL0"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Builds "L8" followed by eight bytes: TX0 to TX3, then RX0 to RX3, in that order, two hex
    ''' digits each, 18 characters in all. For example, a TX0 text of "10" contributes "0A".
    ''' </summary>
    Private Sub cmdSetTimings_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetTimings_b.Click
        Try
            ' Each text box is stored into its vars field before conversion. If a box holds text
            ' that cannot become a number, the exception stops the method before SendIt, but the
            ' fields already assigned keep their new values.
            vars.TX0 = txtTX0_b.Text
            vars.ServCommand = "L8" & Microsoft.VisualBasic.Right("00" & Hex(vars.TX0), 2)
            vars.TX1 = txtTX1_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.TX1), 2)
            vars.TX2 = txtTX2_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.TX2), 2)
            vars.TX3 = txtTX3_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.TX3), 2)
            vars.RX0 = txtRX0_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.RX0), 2)
            vars.RX1 = txtRX1_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.RX1), 2)
            vars.RX2 = txtRX2_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.RX2), 2)
            vars.RX3 = txtRX3_b.Text
            vars.ServCommand = vars.ServCommand & Microsoft.VisualBasic.Right("00" & Hex(vars.RX3), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all level spinners. The Tag is sent as the index and the value as the
    ''' level.
    ''' </summary>
    Private Sub udLev_b_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udLev41_b.ValueChanged, _
                                                                                               udLev61_b.ValueChanged, _
                                                                                               udLev57_b.ValueChanged, _
                                                                                               udLev53_b.ValueChanged, _
                                                                                               udLev52_b.ValueChanged, _
                                                                                               udLev65_b.ValueChanged, _
                                                                                               udLev64_b.ValueChanged, _
                                                                                               udLev49_b.ValueChanged, _
                                                                                               udLev45_b.ValueChanged, _
                                                                                               udLev40_b.ValueChanged, _
                                                                                               udLev37_b.ValueChanged, _
                                                                                               udLev29_b.ValueChanged, _
                                                                                               udLev28_b.ValueChanged, _
                                                                                               udLev24_b.ValueChanged, _
                                                                                               udLev20_b.ValueChanged, _
                                                                                               udLev17_b.ValueChanged, _
                                                                                               udLev16_b.ValueChanged, _
                                                                                               udLev5_b.ValueChanged, _
                                                                                               udLev4_b.ValueChanged, _
                                                                                               udLev1_b.ValueChanged, _
                                                                                               udLev0_b.ValueChanged
        Try
            If vars.AmLoaded = False Then Exit Sub
            If vars.InhUDLev Then Exit Sub
            Dim level As Integer = Convert.ToInt32(CType(sender, NumericUpDown).Value)
            Dim Kode As Integer = CType(sender, NumericUpDown).Tag
            If vars.InhUDLev Then Exit Sub
            ' This gives "6" + Tag in two hex digits + level in two hex digits, five characters.
            ' For example, Tag 40 with level 12 gives "6" & "28" & "0C" = "6280C".
            vars.ServCommand = "6" & Microsoft.VisualBasic.Right("00" & Hex(Kode), 2) & Microsoft.VisualBasic.Right("00" & Trim(Hex(level)), 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdRead_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead_b.Click
        Try
            ' Give the read command
            vars.ServCommand = "8"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' "9" is sent first, and after a 500 ms pause through MDIParent1.Delay, the read command "8"
    ''' follows.
    ''' </summary>
    Private Sub cmdWrite_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWrite_b.Click
        Try
            vars.ServCommand = "9"
            SendIt()
            MDIParent1.Delay(500)
            vars.ServCommand = "8"
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' This sends every index read, 0 to MaxServArray - 1, one "I" command each. Index 14
    ''' holding 5 gives "I0E05".
    ''' </summary>
    Private Sub cmdUpdateAll_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateAll_b.Click
        Try
            Dim i As Integer
            ' Update all values on the radio
            For i = 0 To vars.MaxServArray - 1
                ' Commands go out one after another with no pause between them, unlike the
                ' write-then-read sequence above. Each command carries an index and a value, both
                ' cut to their low two hex digits.
                vars.ServCommand = "I" & Microsoft.VisualBasic.Right("00" & Hex(i), 2) & Microsoft.VisualBasic.Right("00" & Hex(vars.ServArray(i)), 2)
                SendIt()
            Next i
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cboSet0_b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSet0_b.SelectedIndexChanged
        Try
            If vars.AmLoaded = False Then Exit Sub
            If vars.InhUDLev Then Exit Sub
            ' Index 98 is &H62. The combo's SelectedIndex is appended as a decimal number, not in
            ' hex. That matches hex only for 0 to 9, and UnpackServArray_b keeps these entries
            ' between 0 and 2. For example, item 2 gives "I6202". With no selection, SelectedIndex
            ' is -1 and the field becomes "-1".
            vars.ServCommand = "I" & Microsoft.VisualBasic.Right("00" & Hex(98), 2) & Microsoft.VisualBasic.Right("00" & cboSet0_b.SelectedIndex, 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cboSet1_b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSet1_b.SelectedIndexChanged
        Try
            If vars.AmLoaded = False Then Exit Sub
            If vars.InhUDLev Then Exit Sub
            ' This is the same layout as cboSet0_b, using index 99 = &H63. It is the entry
            ' UnpackServArray_b reads into this combo.
            vars.ServCommand = "I" & Microsoft.VisualBasic.Right("00" & Hex(99), 2) & Microsoft.VisualBasic.Right("00" & cboSet1_b.SelectedIndex, 2)
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub chkLev_b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLev0_b.CheckedChanged, chkLev1_b.CheckedChanged, chkLev4_b.CheckedChanged, chkLev5_b.CheckedChanged, _
                                                                                                                chkLev8_b.CheckedChanged, chkLev9_b.CheckedChanged, chkLev12_b.CheckedChanged, chkLev13_b.CheckedChanged

        Try
            Dim state As String
            Dim Kode As Integer
            If vars.AmLoaded = False Then Exit Sub
            If vars.InhUDLev Then Exit Sub
            ' The Tag plus 82 is the array index. UnpackServArray_b loads chkLevN_b from index 82
            ' + N, so a box's Tag must equal the N in its name for a value to return to the same
            ' box. For example, Tag 0 checked gives "I5201".
            Kode = CType(sender, CheckBox).Tag
            If CType(sender, CheckBox).Checked Then
                state = "01"
            Else
                state = "00"
            End If
            vars.ServCommand = "I" & Microsoft.VisualBasic.Right("00" & Trim(Hex(Kode + 82)), 2) & state
            SendIt()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' J is the highest ServArray index to show, and ServArray must hold at least J + 1 entries. A
    ''' first pass maps index i to control number i - 14 for most spinners, the check boxes and the
    ''' combos. A second pass handles the indexes whose layout differs.
    ''' </summary>
    Sub UnpackServArray_b(ByVal J As Integer)
        Dim cbo As ComboBox
        Dim ud As NumericUpDown
        Dim i As Integer
        Dim ctlNo As Integer
        Dim chk As CheckBox

        Try
            Try
                ' While these are set, the level, set, combo, mute and deviation handlers return
                ' early, so radio values written to the screen are not sent straight back.
                vars.InhUDLev = True  ' Can't handle events here
                ' The mute RSSI handlers test vars.Change, so this also stops their
                ' cross-adjustment. A high and low pair read as, say, 30 and 40 is shown as it is.
                vars.Change = True
                ' Move all values from array to screen items
                For i = 0 To J
                    ' Example: i = 30 gives ctlNo 16, so udLev16_b is filled from ServArray(30).
                    ctlNo = i - 14
                    Select Case ctlNo
                        Case 16, 17, 20, 24, 28, 29, 40, 41, 45, 49, 52, 53, 57, 61
                            'Unpack all numberic values that don't need special treatment
                            ud = gbAnalog_b.Controls("udLev" & ctlNo & "_b")
                            ' Out-of-range stored values are zeroed in the array itself before the
                            ' assignment, so the spinner never receives a value above its Maximum,
                            ' which it would refuse with an exception.
                            If vars.ServArray(i) > ud.Maximum Then vars.ServArray(i) = 0
                            If ctlNo = 16 Or ctlNo = 17 Then
                                ' These two spinners show the stored value counted down from the
                                ' maximum. With Maximum 63 and a stored 10, the spinner shows 53.
                                ud.Value = CInt(ud.Maximum) - vars.ServArray(i)
                            Else
                                ud.Value = vars.ServArray(i)
                            End If
                        Case 68, 69, 72, 73, 76, 77, 80, 81
                            'Unpack all check boxes
                            chk = gbAnalog_b.Controls("chkLev" & ctlNo - 68 & "_b")
                            ' Only exactly 1 counts as checked. Any other stored value is shown
                            ' unchecked and rewritten as 0 in the array.
                            If vars.ServArray(i) = 1 Then
                                chk.Checked = True
                            Else
                                chk.Checked = False
                                vars.ServArray(i) = 0
                            End If
                        Case 84, 85
                            ' Values above 2 are reset to 0, so the combos are expected to list
                            ' three items.
                            If vars.ServArray(i) > 2 Then vars.ServArray(i) = 0
                            cbo = gbAnalog_b.Controls("cboSet" & ctlNo - 84 & "_b")
                            cbo.SelectedIndex = vars.ServArray(i)
                    End Select
                Next


                ' Merge individual items into their bytes and assign to screen
                For i = 0 To J
                    Select Case i
                        Case 1
                        Case 2
                        Case 3
                            ' Indexes 3, 4 and 5 go to udSet4_b, udSet6_b and udSet5_b in that
                            ' crossed order. Like the other udSet cases, they are assigned without
                            ' a Maximum check.
                            udSet4_b.Value = vars.ServArray(i)
                        Case 4
                            udSet6_b.Value = vars.ServArray(i)
                        Case 5
                            udSet5_b.Value = vars.ServArray(i)
                        Case 6 To 13
                            'Unpack / convert timings 0-3, 96-99
                            txtTX0_b.Text = vars.ServArray(6)
                            txtTX1_b.Text = vars.ServArray(7)
                            txtTX2_b.Text = vars.ServArray(8)
                            txtTX3_b.Text = vars.ServArray(9)
                            txtRX0_b.Text = vars.ServArray(10)
                            txtRX1_b.Text = vars.ServArray(11)
                            txtRX2_b.Text = vars.ServArray(12)
                            txtRX3_b.Text = vars.ServArray(13)
                        Case 103
                            udSet0_b.Value = vars.ServArray(i)
                        Case 102
                            udSet1_b.Value = vars.ServArray(i)
                        Case 104
                            udSet2_b.Value = vars.ServArray(i)
                        Case 105
                            udSet3_b.Value = vars.ServArray(i)
                        Case 163
                            udLev64_b.Value = (vars.ServArray(i))
                        Case 165
                            udLev65_b.Value = (vars.ServArray(i))
                        Case 66
                        Case 68
                        Case 71
                            ' The second pass runs after the whole first pass, so udLev53_b,
                            ' udLev57_b and udLev61_b end up with indexes 71, 75 and 79, replacing
                            ' the values the first pass set from 67, 71 and 75.
                            udLev53_b.Value = (vars.ServArray(i))
                        Case 73
                        Case 75
                            udLev57_b.Value = (vars.ServArray(i))
                        Case 77
                        Case 79
                            udLev61_b.Value = (vars.ServArray(i))
                        Case 81
                        Case 167
                            'Unused fields
                        Case 106, 108, 110, 112

                        Case 14
                            ' Index 14 loads udLev0_b. Indexes 15 and 18 cross over: udLev1_b
                            ' takes ServArray(18) and udLev4_b takes ServArray(15), each zeroed
                            ' first if above its Maximum.
                            ud = gbAnalog_b.Controls("udLev" & i - 14 & "_b")
                            If vars.ServArray(i) > ud.Maximum Then vars.ServArray(i) = 0
                            ud.Value = vars.ServArray(i)
                        Case 15
                            ud = gbAnalog_b.Controls("udLev" & i - 14 & "_b")
                            If vars.ServArray(i + 3) > ud.Maximum Then vars.ServArray(i + 3) = 0
                            ud.Value = vars.ServArray(i + 3)
                        Case 18
                            ud = gbAnalog_b.Controls("udLev" & i - 14 & "_b")
                            If vars.ServArray(i - 3) > ud.Maximum Then vars.ServArray(i - 3) = 0
                            ud.Value = vars.ServArray(i - 3)
                        Case 19
                            ud = gbAnalog_b.Controls("udLev" & i - 14 & "_b")
                            If vars.ServArray(i) > ud.Maximum Then vars.ServArray(i) = 0
                            ud.Value = vars.ServArray(i)
                        Case 51
                            ud = gbAnalog_b.Controls("udLev" & i - 14 & "_b")
                            If vars.ServArray(i) > ud.Maximum Then vars.ServArray(i) = 0
                            ud.Value = vars.ServArray(i)
                        Case 177
                            ' Setting these spinners fires the mute handlers, but vars.Change is
                            ' still True, so nothing is sent and the pair is not adjusted.
                            If vars.ServArray(177) > udMuteRSSIHigh_b.Maximum Then vars.ServArray(177) = 0
                            udMuteRSSIHigh_b.Value = vars.ServArray(177)
                        Case 178
                            If vars.ServArray(178) > udMuteRSSILow_b.Maximum Then vars.ServArray(178) = 0
                            udMuteRSSILow_b.Value = vars.ServArray(178)
                        Case 180
                            If vars.ServArray(180) > udHiDev.Maximum Then vars.ServArray(180) = 0
                            udHiDev.Value = vars.ServArray(180)
                        Case 181
                            If vars.ServArray(181) > udLowDev.Maximum Then vars.ServArray(181) = 0
                            udLowDev.Value = vars.ServArray(181)
                    End Select
                Next
            Catch ex As Exception
                ' This inner Try means a value a control rejects stops the unpacking where it is,
                ' yet the flags below are still cleared, so the handlers work again afterwards.
                GetExceptionInfo(ex, "")
                Err.Clear()
            End Try
            ' These must be reset on every exit path. If they stayed True, every level, set, combo
            ' and mute control would stop sending.
            vars.InhUDLev = False
            vars.Change = False
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Public Sub SetupTuneGrid()


        Dim maxi As Integer
        Dim x As Integer
        Dim y As Integer


        Try
            ' This is called first, so vars.KF510Tune is filled before the loop below reads it.
            ReadKF510TuneFromDisk()

            With fl
                ' Redraw stays off while hundreds of cells are written and is turned back on once
                ' they are all set.
                .AutoRedraw = False

                ' Set text alignment to centre

                .Range(0, 0, 12, 31).Alignment = MstGrid.TextAlignment.CenterCenter

                'Set width of 1st 3 columns

                .Column(0).Width = 50
                .Column(1).Width = 50
                .Column(2).Width = 50


                'Set Headers

                .Cell(0, 0).Text = "Band"
                .Cell(0, 1).Text = "Start"
                .Cell(0, 2).Text = "End"

                'Set band names

                .Cell(1, 0).Text = "80"
                .Cell(1, 1).Text = "60"
                .Cell(1, 2).Text = "100"

                .Cell(2, 0).Text = "150"
                .Cell(2, 1).Text = "120"
                .Cell(2, 2).Text = "180"

                .Cell(3, 0).Text = "200"
                .Cell(3, 1).Text = "175"
                .Cell(3, 2).Text = "220"

                .Cell(4, 0).Text = "220"
                .Cell(4, 1).Text = "215"
                .Cell(4, 2).Text = "250"

                .Cell(5, 0).Text = "230"
                .Cell(5, 1).Text = "225"
                .Cell(5, 2).Text = "260"

                .Cell(6, 0).Text = "250"
                .Cell(6, 1).Text = "250"
                .Cell(6, 2).Text = "300"

                .Cell(7, 0).Text = "300"
                .Cell(7, 1).Text = "290"
                .Cell(7, 2).Text = "360"

                .Cell(8, 0).Text = "350"
                .Cell(8, 1).Text = "340"
                .Cell(8, 2).Text = "410"

                .Cell(9, 0).Text = "400"
                .Cell(9, 1).Text = "390"
                .Cell(9, 2).Text = "480"

                .Cell(10, 0).Text = "450"
                .Cell(10, 1).Text = "420"
                .Cell(10, 2).Text = "500"

                .Cell(11, 0).Text = "500"
                .Cell(11, 1).Text = "480"
                .Cell(11, 2).Text = "580"

                .Cell(12, 0).Text = "800"
                .Cell(12, 1).Text = "480"
                .Cell(12, 2).Text = "850"


                ' Grid row x shows tune row x - 1. Entry 31 of each tune row holds how many values
                ' it has, and entries 1 to that count fill grid columns 3 onward. For example, a
                ' count of 4 fills columns 3 to 6. Entry 0 is not shown here; fl_CellClick uses
                ' it.
                For x = 1 To 12

                    maxi = vars.KF510Tune(x - 1, 31)

                    For y = 1 To maxi
                        .Cell(x, y + 2).Text = vars.KF510Tune(x - 1, y)
                    Next

                Next

                .AutoRedraw = True
            End With
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub fl_CellClick(ByVal sender As System.Object, ByVal e As MstGrid.CellEventArgs) Handles fl.CellClick

        Dim row As Integer, col As Integer
        Dim pat As Integer, maxi As Integer
        Dim i As Integer

        Try
            row = e.Row
            col = e.Col


            ' Grid rows start at 1 for tune row 0. A click on header row 0 asks for index -1,
            ' which throws and is caught below.
            pat = vars.KF510Tune(row - 1, 0)
            maxi = vars.KF510Tune(row - 1, 31)

            With fl
                .AutoRedraw = False
                'Clear current gridview
                For i = 1 To .ColCount - 3
                    .Cell(0, i + 2).Text = ""
                Next
                'Change pattern  up down row only
                For i = 1 To maxi
                    ' Headings rise in steps of 5 from the band's entry 0. With entry 0 of 60 and
                    ' a count of 3, columns 3 to 5 read 60, 65 and 70. Only row 0 changes.
                    .Cell(0, i + 2).Text = CStr(pat - 5 + (i * 5))
                Next

                .AutoRedraw = True
            End With
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udNow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udNow.ValueChanged

    End Sub

    Private Sub cmdReadTuneFromRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTuneFromRadio.Click
        Try
            ' One "uR" request is sent per band row, "uR00" to "uR0B", twelve in all to match the
            ' twelve grid rows.
            For k As Integer = 0 To 11
                vars.ServCommand = "uR" & Microsoft.VisualBasic.Right("00" & Hex(k), 2)
                SendIt()
                ' The 50 ms sleep runs on the thread that raised the click, spacing the twelve
                ' requests about 0.6 s apart in total, and the form does not respond during that
                ' time.
                System.Threading.Thread.Sleep(50)
            Next
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
End Class
