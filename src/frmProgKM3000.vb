''' <summary>
''' Edits a 256-channel table plus radio settings and converts them to and from EE3, a byte image
''' held as a string of hex digit pairs, two characters per byte. flpmrset builds the grid. PackEE3
''' turns the grid and form controls into bytes through CalculatePMR and the Store helpers.
''' UnPackEE3 reads the bytes back through the Get helpers and UnCalculatePMR. Grid cells keep combo
''' list positions in their Tag while Text holds the shown value, and the flPMRLoading flag keeps
''' CellValueChanged quiet while code fills cells.
''' </summary>
Public Class frmProgKM3000
    Private Sub frmProgKM3000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The grid licence key is set before formShow and flpmrset touch the grid.
            flPMR.LicenseKey = MSTGridLicenceKey
            formShow()
            flpmrset()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Public Sub KM3000Startup()
        Try
            ' Runs StartupKM3000 under the form's usual exception reporting.
            StartupKM3000()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Public Sub formShow()
        Try

            ' Places the form just below the top of the parent window and sizes it from the parent
            ' before showing it.
            Me.Location = New Point(0, 30)
            Me.Width = MDIParent1.Width
            Me.Height = MDIParent1.Height - 100
            Me.Show()
            Me.Visible = True
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Public Sub StartupKM3000()
        Dim I As Integer
        Try
            ' The band list is filled from KM3000IFInfo entries 1 to MaxKM3000IFInfo, so
            ' SelectedIndex n maps to entry n+1, the offset used wherever a band's IF frequency is
            ' looked up.
            cboBand_3.Items.Clear()
            For I = 1 To MaxKM3000IFInfo
                cboBand_3.Items.Add(KM3000IFInfo(I).Band)
            Next I
            ' These are the default reference and divider. With them, CalculatePMR uses a step of
            ' 12.8/1024 = 0.0125 and splits step counts by 32.
            txtRef_3.Text = "1024"
            txtDivider_3.Text = "32"
            cboPMR0.Items.Clear()
            cboPMR2.Items.Clear()
            For I = 1 To 10
                cboPMR0.Items.Add(CStr(I))
                cboPMR2.Items.Add(CStr(I))
            Next

            ' Index 4 selects the item "5". UnPackEE3 falls back to this same index when a stored
            ' byte is out of range.
            cboPMR0.SelectedIndex = 4
            cboPMR2.SelectedIndex = 4

            cboPMR1.Items.Clear()
            For I = 1 To 10
                ' Items run 0.1 to 1 in tenths, so index 4 shows 0.5. PackEE3 stores the index,
                ' not the shown value.
                cboPMR1.Items.Add(CStr(I / 10))
            Next
            cboPMR1.SelectedIndex = 4

            flpmrset()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Public Sub flpmrset()
        Dim I As Integer
        Try

            ' The flag is raised so CellValueChanged ignores the edits below. It is cleared after
            ' the Try, so an exception still leaves it False.
            flPMRLoading = True

            ' Redraw is held off during the bulk writes and turned back on at the end.
            flPMR.AutoRedraw = False

            ' Every cell is cleared using the old size before the row and column counts change.
            flPMR.Range(0, 0, flPMR.RowCount - 1, flPMR.ColCount - 1).Clear()
            flPMR.ColCount = 12
            flPMR.RowCount = 257

            flPMR.FixedCols = 1
            flPMR.FixedRows = 1

            flPMR.Editable = True
            flPMR.ScrollBars = MstGrid.ScrollBars.Both
            flPMR.Cell(0, 0).Text = "Chan"
            flPMR.Column(0).Width = 45
            flPMR.Column(0).Alignment = MstGrid.TextAlignment.CenterCenter

            flPMR.Cell(0, PMR_COL.InUse).Text = "In Use"
            flPMR.Column(PMR_COL.InUse).Width = 50
            flPMR.Column(PMR_COL.InUse).CellType = MstGrid.CellType.CheckBox

            flPMR.Cell(0, PMR_COL.TXFreq).Text = "TX Freq"
            flPMR.Column(PMR_COL.TXFreq).Width = 70

            flPMR.Cell(0, PMR_COL.RXFreq).Text = "RX Freq"
            flPMR.Column(PMR_COL.RXFreq).Width = 70

            flPMR.Cell(0, PMR_COL.TXTone).Text = "TX Tone"
            flPMR.Column(PMR_COL.TXTone).Width = 50
            flPMR.Column(PMR_COL.TXTone).CellType = MstGrid.CellType.ComboBox

            flPMR.Cell(0, PMR_COL.RXTone).Text = "RX Tone"
            flPMR.Column(PMR_COL.RXTone).Width = 50
            flPMR.Column(PMR_COL.RXTone).CellType = MstGrid.CellType.ComboBox

            flPMR.Cell(0, PMR_COL.TXInv).Text = "TXTone Inv"
            flPMR.Column(PMR_COL.TXInv).Width = 65
            flPMR.Column(PMR_COL.TXInv).CellType = MstGrid.CellType.CheckBox

            flPMR.Cell(0, PMR_COL.RXInv).Text = "RXTone Inv"
            flPMR.Column(PMR_COL.RXInv).Width = 65
            flPMR.Column(PMR_COL.RXInv).CellType = MstGrid.CellType.CheckBox

            flPMR.Cell(0, PMR_COL.Scan).Text = "Scan"
            flPMR.Column(PMR_COL.Scan).Width = 50
            flPMR.Column(PMR_COL.Scan).CellType = MstGrid.CellType.CheckBox


            flPMR.Cell(0, PMR_COL.ScanType).Text = "Scan Type"
            flPMR.Column(PMR_COL.ScanType).Width = 60
            flPMR.Column(PMR_COL.ScanType).CellType = MstGrid.CellType.ComboBox

            flPMR.Cell(0, PMR_COL.TXPwr).Text = "TX Pwr"
            flPMR.Column(PMR_COL.TXPwr).Width = 50
            flPMR.Column(PMR_COL.TXPwr).CellType = MstGrid.CellType.CheckBox

            flPMR.Cell(0, PMR_COL.ChanName).Text = "Channel Name"
            flPMR.Column(PMR_COL.ChanName).Width = 100

            For I = 1 To 256
                flPMR.Cell(I, 0).Text = CStr(I)
            Next I

            flPMR.ComboBox(PMR_COL.TXTone).Clear()
            flPMR.ComboBox(PMR_COL.RXTone).Clear()
            flPMR.ComboBox(PMR_COL.ScanType).Clear()
            ' Item 1 is always added and later entries equal to "0" are skipped. List positions
            ' therefore count only the kept tones, and a cell's Tag is a position in this filtered
            ' list.
            For I = 1 To Maxtones
                If I = 1 Or (I > 1 And ToneInfo(I) <> "0") Then
                    flPMR.ComboBox(PMR_COL.TXTone).AddItem(ToneInfo(I))
                    flPMR.ComboBox(PMR_COL.RXTone).AddItem(ToneInfo(I))
                End If
            Next
            ' Order matters here: position 0 is blank, 1 is Hold and 2 is Drop, the Tag values
            ' that CellValueChanged and UnCalculatePMR use.
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("")
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("Hold")
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("Drop")

            flPMR.ComboBox(PMR_COL.TXTone).ListIndex = 0
            flPMR.ComboBox(PMR_COL.RXTone).ListIndex = 0
            flPMR.ComboBox(PMR_COL.ScanType).ListIndex = 0

            ' Each channel row starts unused, with Tag 0 and the matching list text.
            ' UnCalculatePMR builds on this state, because it only writes True values and never
            ' resets a row.
            For I = 1 To 256
                flPMR.Cell(I, PMR_COL.InUse).Text = "False"
                flPMR.Cell(I, PMR_COL.TXTone).Tag = 0
                flPMR.Cell(I, PMR_COL.TXTone).Text = flPMR.ComboBox(PMR_COL.TXTone).List(flPMR.Cell(I, PMR_COL.TXTone).Tag)
                flPMR.Cell(I, PMR_COL.RXTone).Tag = 0
                flPMR.Cell(I, PMR_COL.RXTone).Text = flPMR.ComboBox(PMR_COL.RXTone).List(flPMR.Cell(I, PMR_COL.RXTone).Tag)
                flPMR.Cell(I, PMR_COL.ScanType).Tag = 0
                flPMR.Cell(I, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(I, PMR_COL.ScanType).Tag)
            Next I

            flPMR.AutoRedraw = True

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
        flPMRLoading = False
    End Sub

    Public Sub PackEE3()
        Dim I As Integer
        Dim rssiBox As TextBox
        Try

            ' StrDup repeats only the first character, so this is 65536 '0' characters: room for
            ' 32768 bytes, all zero before any Store call.
            EE3 = StrDup(32768, "00") + StrDup(32768, "00")

            ' For RFType 1 the divider is forced to 32, the same value UnPackEE3 assumes for that
            ' type.
            If RFType = 1 Then txtDivider_3.Text = 32

            ' A SelectedIndex of -1 has Hex "FFFFFFFF", so its last two digits store &HFF.
            StoreByte(&H147A, cboBand_3.SelectedIndex)
            ' Only the last four characters of the trimmed text are kept, e.g. "1024" stays 1024
            ' while "12345" becomes 2345. Non-numeric text throws and ends the packing at this
            ' step, leaving later addresses at their zero fill.
            StoreWord(&H1460, CInt(Strings.Right("0000" & Trim(txtRef_3.Text), 4)))
            StoreByte(&H1462, CInt(Strings.Right("000" & Trim(txtDivider_3.Text), 3)))
            For I = 0 To 255
                ' Unused rows are zeroed, so their Feature1 lacks bit 7 and UnCalculatePMR leaves
                ' them unused on reload.
                If flPMR.Cell(I + 1, PMR_COL.InUse).Text = "False" Then 'disabled
                    PMRChannels3(I).TXFreq = 0.0
                    PMRChannels3(I).RXFreq = 0.0
                    PMRChannels3(I).Feature1 = 0
                    PMRChannels3(I).Feature2 = 0
                    PMRDisplay3(I) = ""
                    PMRChannels3(I).RX_A = 0
                    PMRChannels3(I).RX_N = 0
                    PMRChannels3(I).TX_A = 0
                    PMRChannels3(I).TX_N = 0
                    PMRChannels3(I).RX_A2 = 0
                    PMRChannels3(I).RX_N2 = 0
                    PMRChannels3(I).TX_A2 = 0
                    PMRChannels3(I).TX_N2 = 0
                Else
                    ' CalculatePMR fills the entry from the row's cells. If it returns early on a
                    ' missing setting, the entry keeps its earlier values.
                    CalculatePMR(I)
                End If
                If RFType = 1 Then
                    ' The A and N fields are kept as hex text, so "&h" plus the text turns them
                    ' back into numbers. RFType 1 uses the variants whose remainder is taken
                    ' against 32.
                    StoreByte(&HA60 + I * 10, Val("&h" & PMRChannels3(I).RX_A2))
                    StoreWord(&HA61 + I * 10, Val("&h" & PMRChannels3(I).RX_N2))
                    StoreByte(&HA63 + I * 10, Val("&h" & PMRChannels3(I).TX_A2))
                    StoreWord(&HA64 + I * 10, Val("&h" & PMRChannels3(I).TX_N2))
                    StoreByte(&HA66 + I * 10, PMRChannels3(I).TXTone)
                    StoreByte(&HA67 + I * 10, PMRChannels3(I).RXTone)
                    StoreByte(&HA68 + I * 10, PMRChannels3(I).Feature1)
                    StoreByte(&HA69 + I * 10, PMRChannels3(I).Feature2)
                    ' A blank name becomes ten spaces. Adding ten more spaces pads shorter names
                    ' so StoreString has a character for each of its ten positions.
                    If PMRDisplay3(I) = "" Then PMRDisplay3(I) = Space(10)
                    StoreString(&H40 + I * 10, PMRDisplay3(I) + Space(10), 10)
                Else
                    ' For other RFType values the fields whose remainder is taken against the
                    ' form's divider are used.
                    StoreByte(&HA60 + I * 10, Val("&h" & PMRChannels3(I).RX_A))
                    StoreWord(&HA61 + I * 10, Val("&h" & PMRChannels3(I).RX_N))
                    StoreByte(&HA63 + I * 10, Val("&h" & PMRChannels3(I).TX_A))
                    StoreWord(&HA64 + I * 10, Val("&h" & PMRChannels3(I).TX_N))
                    StoreByte(&HA66 + I * 10, PMRChannels3(I).TXTone)
                    StoreByte(&HA67 + I * 10, PMRChannels3(I).RXTone)
                    StoreByte(&HA68 + I * 10, PMRChannels3(I).Feature1)
                    StoreByte(&HA69 + I * 10, PMRChannels3(I).Feature2)
                    If PMRDisplay3(I) = "" Then PMRDisplay3(I) = Space(10)
                    StoreString(&H40 + I * 10, PMRDisplay3(I) + Space(10), 10)
                End If
            Next I

            ' The settings after the channel table are combo indexes, not the shown values.
            StoreByte(&H1478, cboPMR0.SelectedIndex)
            StoreByte(&H1479, cboPMR1.SelectedIndex)

            ' The text boxes txtRssi0 to txtRssi9 go to the ten bytes from &H146D to &H1476. Val
            ' gives 0 for blank or non-numeric text.
            For I = 0 To 9
                rssiBox = gbRSSI.Controls("txtRssi" & I)
                StoreByte(&H146D + I, Val(rssiBox.Text))
            Next
            If chk23Digit.Checked = True Then
                StoreByte(&H1477, 1)
            Else
                StoreByte(&H1477, 0)
            End If
            StoreByte(&H1463, cboPMR2.SelectedIndex)
            StoreByte(&H1464, cboToneStartScan.SelectedIndex)
            StoreByte(&H1465, cboToneStopScan.SelectedIndex)
            StoreByte(&H1466, cboToneTXExpiry.SelectedIndex)
            StoreByte(&H1467, cboToneChannelChange.SelectedIndex)
            ' The power-up text occupies bytes &H0-&HF. It is trimmed, then space-padded or cut to
            ' exactly 16 characters.
            StoreString(&H0, Strings.Left(Trim(txtPowerup.Text) & Space(16), 16), 16)
            StoreWord(&H1469, DCS_ON_TIME)
            StoreByte(&H146B, DCS_MAX)
            StoreByte(&H146C, DCS_OPEN)
            If chkCTCSSDefeat.Checked = True Then
                StoreByte(&H147B, 1)
            Else
                StoreByte(&H147B, 0)
            End If
            If chkButtonSwap.Checked = True Then
                StoreByte(&H147C, 1)
            Else
                StoreByte(&H147C, 0)
            End If

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Public Sub UnPackEE3(ByVal FromFileLoad As Boolean)
        Dim I As Integer
        Dim rssiBox As TextBox
        Try
            ' The band index is set before the channel loop because that loop reads the band's IF
            ' frequency.
            CBORange(cboBand_3, GetByte(&H147A))
            txtRef_3.Text = GetWord(&H1460)
            txtDivider_3.Text = GetByte(&H1462)

            ' The grid is reset before decoding, because UnCalculatePMR only writes cells for
            ' channels in use.
            flpmrset()

            ' flpmrset turns redraw back on, so it is switched off again here and restored after
            ' the Try.
            flPMR.AutoRedraw = False

            For I = 0 To 255
                ' Record fields go back into PMRChannels3 as hex text, the same form CalculatePMR
                ' writes.
                PMRChannels3(I).RX_A = Hex(GetByte(&HA60 + I * 10))
                PMRChannels3(I).RX_N = Hex(GetWord(&HA61 + I * 10))
                PMRChannels3(I).TX_A = Hex(GetByte(&HA63 + I * 10))
                PMRChannels3(I).TX_N = Hex(GetWord(&HA64 + I * 10))
                ' The stored tone byte passes through ToneToRadioLookup, and UnCalculatePMR later
                ' uses the result as a position in the tone combo list.
                PMRChannels3(I).TXTone = ToneToRadioLookup(GetByte(&HA66 + I * 10))

                PMRChannels3(I).RXTone = ToneToRadioLookup(GetByte(&HA67 + I * 10))
                PMRChannels3(I).Feature1 = GetByte(&HA68 + I * 10)
                PMRChannels3(I).Feature2 = GetByte(&HA69 + I * 10)
                PMRDisplay3(I) = GetString(&H40 + I * 10, 10)
                If RFType = 0 Then
                    ' Frequency = N*step*divider + A*step, with step = 12.8/Ref. Bit 7 of the TX A
                    ' byte is masked off, and the band's IF frequency is subtracted from RX only.
                    ' E.g. Ref 1024, divider 32, N &H465 (1125) and A 8 give 1125*0.0125*32 +
                    ' 8*0.0125 = 450.1.
                    PMRChannels3(I).TXFreq = (Val("&h" & PMRChannels3(I).TX_N) * (12.8 / Val(txtRef_3.Text)) * txtDivider_3.Text) + ((Val("&h" & PMRChannels3(I).TX_A) And 127) * (12.8 / Val(txtRef_3.Text)))
                    PMRChannels3(I).RXFreq = (Val("&h" & PMRChannels3(I).RX_N) * (12.8 / Val(txtRef_3.Text)) * txtDivider_3.Text) + (Val("&h" & PMRChannels3(I).RX_A) * (12.8 / Val(txtRef_3.Text))) - KM3000IFInfo(cboBand_3.SelectedIndex + 1).Freq
                Else
                    ' For RFType 1 the divider is fixed at 32 and the IF frequency comes from
                    ' KM4000IFInfo, the table CalculatePMR also uses for that type.
                    PMRChannels3(I).TXFreq = (Val("&h" & PMRChannels3(I).TX_N) * (12.8 / Val(txtRef_3.Text)) * 32) + ((Val("&h" & PMRChannels3(I).TX_A) And 127) * (12.8 / Val(txtRef_3.Text)))
                    PMRChannels3(I).RXFreq = (Val("&h" & PMRChannels3(I).RX_N) * (12.8 / Val(txtRef_3.Text)) * 32) + (Val("&h" & PMRChannels3(I).RX_A) * (12.8 / Val(txtRef_3.Text))) - KM4000IFInfo(cboBand_3.SelectedIndex + 1).Freq
                End If
                UnCalculatePMR(I)
            Next I
            I = GetByte(&H1478)
            ' A stored value past the last item falls back to 4, the default StartupKM3000
            ' selects.
            If I < cboPMR0.Items.Count Then
                cboPMR0.SelectedIndex = I
            Else
                cboPMR0.SelectedIndex = 4
            End If
            I = GetByte(&H1479)
            If I < cboPMR1.Items.Count Then
                cboPMR1.SelectedIndex = I
            Else
                cboPMR1.SelectedIndex = 4
            End If
            ' The same ten bytes PackEE3 writes go back into the RSSI boxes as decimal text.
            For I = 0 To 9
                rssiBox = gbRSSI.Controls("txtRssi" & I)
                rssiBox.Text = GetByte(&H146D + I)
            Next
            ' A flag is ticked only for a byte of exactly 1; any other value clears the box.
            If GetByte(&H1477) = 1 Then
                chk23Digit.Checked = True
            Else
                chk23Digit.Checked = False
            End If
            I = GetByte(&H1463)
            If I < cboPMR2.Items.Count Then
                cboPMR2.SelectedIndex = I
            Else
                cboPMR2.SelectedIndex = 4
            End If
            ' Each tone setting combo has its own fallback index for a stored byte past the end of
            ' its list.
            I = GetByte(&H1464)
            If I < cboToneStartScan.Items.Count Then
                cboToneStartScan.SelectedIndex = I
            Else
                cboToneStartScan.SelectedIndex = 27
            End If
            I = GetByte(&H1465)
            If I < cboToneStopScan.Items.Count Then
                cboToneStopScan.SelectedIndex = I
            Else
                cboToneStopScan.SelectedIndex = 11
            End If
            I = GetByte(&H1466)
            If I < cboToneTXExpiry.Items.Count Then
                cboToneTXExpiry.SelectedIndex = I
            Else
                cboToneTXExpiry.SelectedIndex = 17
            End If
            I = GetByte(&H1467)
            If I < cboToneChannelChange.Items.Count Then
                cboToneChannelChange.SelectedIndex = I
            Else
                cboToneChannelChange.SelectedIndex = 1
            End If

            ' All 16 bytes are read as characters, so trailing padding spaces stay in the box.
            txtPowerup.Text = GetString(&H0, 16)
            If GetByte(&H147B) = 1 Then
                chkCTCSSDefeat.Checked = True
            Else
                chkCTCSSDefeat.Checked = False
            End If
            If GetByte(&H147C) = 1 Then
                chkButtonSwap.Checked = True
            Else
                chkButtonSwap.Checked = False
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
        ' This runs outside the Try, so redraw resumes even after an exception.
        flPMR.AutoRedraw = True
    End Sub

    ''' <summary>
    ''' Converts grid row Ch+1 into PMRChannels3(Ch). Frequencies become N and A step counts, check
    ''' boxes become feature bits, tone positions become lookup values, and the name is cut to 10
    ''' characters. If the reference, divider or band is missing, it shows a message and returns
    ''' with the entry untouched.
    ''' </summary>
    Public Sub CalculatePMR(ByVal Ch As Integer)
        Dim steps As Double
        Dim nValue As Double
        Dim Ref As Integer
        Dim Divider As Integer
        Dim TXFreqstr As String
        Dim RXFreqstr As String

        Dim Feature1 As Integer
        Dim Feature2 As Integer

        Try
            TXFreqstr = ""
            RXFreqstr = ""

            ' Val of blank or non-numeric text is 0, which counts as not set. This check also
            ' keeps 12.8 / Ref from dividing by zero.
            If Val(txtRef_3.Text) = 0 Then
                MsgBox("Value not set", , "Reference")
                Exit Sub
            End If
            If Val(txtDivider_3.Text) = 0 Then
                MsgBox("Value not set", , "Divider")
                Exit Sub
            End If
            If cboBand_3.SelectedIndex < 0 Then
                MsgBox("Value not set", , "Band")
                Exit Sub
            End If
            Ref = CInt(txtRef_3.Text)

            Divider = CInt(txtDivider_3.Text)

            TXFreqstr = flPMR.Cell(Ch + 1, PMR_COL.TXFreq).Text
            RXFreqstr = flPMR.Cell(Ch + 1, PMR_COL.RXFreq).Text

            ' Both cells must be numeric. Otherwise a message names the channel and the frequency
            ' fields keep their old values, while features, tones and name are still updated
            ' below.
            If IsNumeric(TXFreqstr) And IsNumeric(RXFreqstr) Then

                If RFType = 0 Then
                    IFOffset2 = KM3000IFInfo(cboBand_3.SelectedIndex + 1).Freq
                Else
                    IFOffset2 = KM4000IFInfo(cboBand_3.SelectedIndex + 1).Freq
                End If
                PMRChannels3(Ch).TXFreq = Val(TXFreqstr)
                PMRChannels3(Ch).RXFreq = Val(RXFreqstr)

                ' steps counts units of 12.8/Ref; N is the rounded count divided by the divider
                ' and A is the remainder. E.g. TX 450.1 with Ref 1024 and divider 32 gives 36008
                ' steps, N 1125 = "0465" and A 36008 - 36000 = 8 = "08". RX adds the band's IF
                ' frequency first.
                steps = (PMRChannels3(Ch).RXFreq + IFOffset2) / (12.8 / Ref)
                nValue = CLng(steps) \ Divider
                ' The "2" fields take the remainder against 32 whatever the divider, and PackEE3
                ' stores them for RFType 1.
                PMRChannels3(Ch).RX_N2 = Strings.Right("0000" & Hex(nValue), 4)
                PMRChannels3(Ch).RX_A2 = Strings.Right("00" & Hex(steps - (nValue * 32)), 2)

                steps = PMRChannels3(Ch).TXFreq / (12.8 / Ref)
                nValue = CLng(steps) \ Divider
                PMRChannels3(Ch).TX_N2 = Strings.Right("0000" & Hex(nValue), 4)
                PMRChannels3(Ch).TX_A2 = Strings.Right("00" & Hex(steps - (nValue * 32)), 2)

                ' The plain fields take the remainder against the form's divider. With a divider
                ' of 32, both sets come out equal.
                steps = (PMRChannels3(Ch).RXFreq + IFOffset2) / (12.8 / Ref)
                nValue = CLng(steps) \ Divider
                PMRChannels3(Ch).RX_N = Strings.Right("0000" & Hex(nValue), 4)
                PMRChannels3(Ch).RX_A = Strings.Right("00" & Hex(steps - (nValue * Divider)), 2)

                steps = PMRChannels3(Ch).TXFreq / (12.8 / Ref)
                nValue = CLng(steps) \ Divider
                PMRChannels3(Ch).TX_N = Strings.Right("0000" & Hex(nValue), 4)
                PMRChannels3(Ch).TX_A = Strings.Right("00" & Hex(steps - (nValue * Divider)), 2)
            Else
                MsgBox("Incorrect Values Set", , "Frequency Channel-" & (Ch + 1))
            End If

            Feature1 = 0
            Feature2 = 0

            ' Bit 7 tells UnCalculatePMR the channel is in use. Scan sets bit 0, Hold bit 1 and
            ' Drop bit 2, so scan with Hold gives &H83.
            Feature1 = Feature1 + &H80 ' power pin always enabled 
            If flPMR.Cell(Ch + 1, PMR_COL.Scan).Text = "True" Then 'scanchan tick box 
                Feature1 = Feature1 + 1
                If flPMR.Cell(Ch + 1, PMR_COL.ScanType).Text = "Hold" Then 'scan type
                    Feature1 = Feature1 + 2
                End If
                If flPMR.Cell(Ch + 1, PMR_COL.ScanType).Text = "Drop" Then 'scan type
                    Feature1 = Feature1 + 4
                End If
            End If

            ' In Feature2, TX invert is bit 3, RX invert bit 2 and TX power bit 0, so all three
            ' together give 13.
            If flPMR.Cell(Ch + 1, PMR_COL.TXInv).Text = "True" Then 'tx tone invert
                Feature2 = Feature2 + 8
            End If
            If flPMR.Cell(Ch + 1, PMR_COL.RXInv).Text = "True" Then 'rx tone invert
                Feature2 = Feature2 + 4
            End If
            If flPMR.Cell(Ch + 1, PMR_COL.TXPwr).Text = "True" Then 'tx pwr
                Feature2 = Feature2 + 1
            End If
            PMRChannels3(Ch).Feature1 = Feature1
            PMRChannels3(Ch).Feature2 = Feature2

            ' Tag holds the combo position. CTCSSDCSToneLookup turns it into the value PackEE3
            ' writes as the tone byte.
            PMRChannels3(Ch).TXTone = CTCSSDCSToneLookup(flPMR.Cell(Ch + 1, PMR_COL.TXTone).Tag)
            PMRChannels3(Ch).RXTone = CTCSSDCSToneLookup(flPMR.Cell(Ch + 1, PMR_COL.RXTone).Tag)

            ' Names longer than 10 characters are cut here; PackEE3 pads shorter ones.
            PMRDisplay3(Ch) = Strings.Left(flPMR.Cell(Ch + 1, PMR_COL.ChanName).Text, 10)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Shows PMRChannels3(I) in grid row I+1, but only when Feature1 bit 7 is set; otherwise the
    ''' row keeps the unused state flpmrset gave it.
    ''' </summary>
    Public Sub UnCalculatePMR(ByVal I As Integer)
        Dim scanBits As Integer
        ' The flag is set before the Try and cleared after it, so none of these writes reach
        ' CellValueChanged, even if one throws.
        flPMRLoading = True
        Try

            If PMRChannels3(I).Feature1 And &H80 Then
                flPMR.Cell(I + 1, PMR_COL.InUse).Text = "True" 'enabled
                flPMR.Cell(I + 1, PMR_COL.TXFreq).Text = Trim(Str(PMRChannels3(I).TXFreq))
                flPMR.Cell(I + 1, PMR_COL.RXFreq).Text = Trim(Str(PMRChannels3(I).RXFreq))

                ' Here TXTone and RXTone hold combo positions produced by UnPackEE3. They are
                ' copied to Tag and then used to pick the shown text.
                flPMR.Cell(I + 1, PMR_COL.TXTone).Tag = PMRChannels3(I).TXTone
                flPMR.Cell(I + 1, PMR_COL.RXTone).Tag = PMRChannels3(I).RXTone
                flPMR.Cell(I + 1, PMR_COL.TXTone).Text = flPMR.ComboBox(PMR_COL.TXTone).List(flPMR.Cell(I + 1, PMR_COL.TXTone).Tag)
                flPMR.Cell(I + 1, PMR_COL.RXTone).Text = flPMR.ComboBox(PMR_COL.RXTone).List(flPMR.Cell(I + 1, PMR_COL.RXTone).Tag)


                If PMRChannels3(I).Feature2 And &H8 Then flPMR.Cell(I + 1, PMR_COL.TXInv).Text = "True"
                If PMRChannels3(I).Feature2 And &H4 Then flPMR.Cell(I + 1, PMR_COL.RXInv).Text = "True"

                If PMRChannels3(I).Feature1 And &H1 Then 'scan enabled
                    flPMR.Cell(I + 1, PMR_COL.Scan).Text = "True"
                    ' Bits 1 and 2 are read together: 2 selects Hold, 4 selects Drop, and 0 or 6
                    ' leave the blank type from flpmrset.
                    scanBits = (PMRChannels3(I).Feature1 And &H6)
                    If scanBits = 2 Then ' scan type hold
                        flPMR.Cell(I + 1, PMR_COL.ScanType).Tag = 1
                        flPMR.Cell(I + 1, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(I + 1, PMR_COL.ScanType).Tag)
                    End If
                    If scanBits = 4 Then ' scan type drop
                        flPMR.Cell(I + 1, PMR_COL.ScanType).Tag = 2
                        flPMR.Cell(I + 1, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(I + 1, PMR_COL.ScanType).Tag)
                    End If

                End If
                If PMRChannels3(I).Feature2 And &H1 Then flPMR.Cell(I + 1, PMR_COL.TXPwr).Text = "True"
                flPMR.Cell(I + 1, PMR_COL.ChanName).Text = PMRDisplay3(I)

            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
        flPMRLoading = False
    End Sub

    ''' <summary>
    ''' Sets or clears bit Bitnum of the byte at Addr and rewrites its two hex digits in place. Bit
    ''' is 2^Bitnum, e.g. Bitnum 3 gives 8 and a clear mask of 255-8 = 247.
    ''' </summary>
    Private Sub StoreBit(ByVal Addr As Long, ByVal Bitnum As Integer, ByVal Value As Boolean)
        Try
            Dim I As Integer
            Dim Data As Integer
            Dim Bit As Integer
            ' Byte Addr starts at character 1 + Addr*2, because each byte takes two hex digits and
            ' Mid counts from 1.
            Data = CInt("&h" & Mid(EE3, 1 + Addr * 2, 2))
            Bit = 1
            If Bitnum <> 0 Then
                For I = 0 To Bitnum - 1
                    Bit = Bit * 2
                Next
            End If

            If Value Then
                Data = Data Or Bit
            Else
                Bit = 255 - Bit
                Data = Data And Bit
            End If
            Mid(EE3, 1 + Addr * 2, 2) = Strings.Right("00" & Hex(Data), 2)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole byte at Addr and returns True only when it equals 1; no bit position is
    ''' taken.
    ''' </summary>
    Private Function GetBit(ByVal Addr As Long) As Boolean
        Try
            Dim Value As Integer
            Value = CInt("&h" & Mid(EE3, 1 + Addr * 2, 2))
            If Value = 1 Then
                GetBit = True
            Else
                GetBit = False
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function
    Private Sub StoreByte(ByVal Addr As Long, ByVal Value As Integer)
        Try
            ' Values above 255 become 255. Only the last two Hex digits are kept, so -1 stores FF.
            If Value > 255 Then Value = 255
            Mid(EE3, 1 + Addr * 2, 2) = Strings.Right("00" & Hex(Value), 2)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Function GetByte(ByVal Addr As Long) As Byte
        Try
            GetByte = CInt("&h" & Mid(EE3, 1 + Addr * 2, 2))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function
    Private Sub StoreWord(ByVal Addr As Long, ByVal Value As Long)
        Try
            ' The word is written high byte first, e.g. 1024 as "0400", and GetWord reads it back
            ' in the same order. Values above 65535 become 65535.
            If Value > 65535 Then Value = 65535
            Mid(EE3, 1 + Addr * 2, 4) = Strings.Right("0000" & Hex(Value), 4)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Sub StoreLong(ByVal Addr As Long, ByVal Value As Long)
        Try
            ' Four bytes are written high byte first, keeping the last eight hex digits of Value.
            Mid(EE3, 1 + Addr * 2, 8) = Strings.Right("00000000" & Hex(Value), 8)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Function GetWord(ByVal Addr As Long) As Integer
        Try
            ' The result is the byte at Addr times 256 plus the byte at Addr+1.
            GetWord = CInt("&h" & Mid(EE3, 1 + Addr * 2, 2)) * 256
            GetWord = GetWord + CInt("&h" & Mid(EE3, 1 + Addr * 2 + 2, 2))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function
    Private Function GetLong(ByVal Addr As Long) As Long
        Try
            ' This is the big-endian four-byte read matching StoreLong's layout.
            GetLong = CInt("&h" & Mid(EE3, 1 + Addr * 2, 2)) * 256 * 256 * 256
            GetLong = GetLong + CInt("&h" & Mid(EE3, 1 + Addr * 2 + 2, 2)) * 256 * 256
            GetLong = GetLong + CInt("&h" & Mid(EE3, 1 + Addr * 2 + 4, 2)) * 256
            GetLong = GetLong + CInt("&h" & Mid(EE3, 1 + Addr * 2 + 6, 2))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function
    Private Function GetString(ByVal Addr As Long, ByVal Length As Integer) As String
        Dim I As Integer
        Dim S As String
        Dim Local As String
        Try
            Local = ""
            S = Mid(EE3, 1 + Addr * 2, Length * 2)
            For I = 1 To Length * 2 Step 2
                ' Each byte becomes one character through Chr, so padding spaces and zero bytes
                ' come back as characters.
                Local = Local + Chr(CInt("&h" & Mid(S, I, 2)))
            Next
            GetString = Local
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function
    Private Sub StoreString(ByVal Addr As Long, ByVal Value As String, ByVal Length As Integer)
        Try

            Dim I As Integer
            Dim S As String
            S = ""
            ' Exactly Length characters of Value are encoded as hex pairs. Callers pad Value with
            ' spaces so that each position has a character.
            For I = 1 To Length
                S = S + Strings.Right("00" & Hex(Asc(Mid(Value, I, 1))), 2)
            Next
            ' The Mid statement replaces characters in place, so EE3 keeps its length.
            Mid(EE3, 1 + Addr * 2, Length * 2) = S
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Sub StorePhone(ByVal Addr As Long, ByVal Value As String, ByVal Length As Integer)
        Try

            ' Value is copied as raw characters, not hex-encoded. Length counts characters, so it
            ' covers Length/2 bytes.
            Mid(EE3, 1 + Addr * 2, Length) = Value
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Keeps each checkbox cell's Tag at 1 or 0 to match its True/False text. It also ties the scan
    ''' type to the scan box: ticking it picks Hold and clearing it blanks the type. It is ignored
    ''' during loading and for the header row.
    ''' </summary>
    Private Sub flPMR_CellValueChanged(ByVal sender As System.Object, ByVal e As MstGrid.CellEventArgs) Handles flPMR.CellValueChanged
        If flPMRLoading Then
            Exit Sub
        End If
        Try
            If e.Row = 0 Then
                Exit Sub
            End If
            Select Case e.Col - 1
                Case 0 'in use
                Case 5 'tx tone invert
                Case 6 'rx tone invert
                Case 7 'scan
                Case 9 'tx power
            End Select
            ' Columns are matched as e.Col - 1, so column 1 is case 0; the case comments name each
            ' column.
            Select Case e.Col - 1
                Case 0 'in use
                    If flPMR.Cell(e.Row, e.Col).Text = "True" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If
                Case 5 'tx tone invert
                    If flPMR.Cell(e.Row, e.Col).Text = "True" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If
                Case 6 'rx tone invert
                    If flPMR.Cell(e.Row, e.Col).Text = "True" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If
                ' Turning scan on sets scan type position 1 (Hold), and turning it off sets
                ' position 0 (blank). CalculatePMR therefore sees a scan type consistent with the
                ' box.
                Case 7 'scan
                    If flPMR.Cell(e.Row, e.Col).Text = "True" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Tag = 1 'scantype
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(e.Row, PMR_COL.ScanType).Tag)
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Tag = 0 'scantype
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(e.Row, PMR_COL.ScanType).Tag)
                    End If
                Case 8 'scan type
                    ' The text-to-Tag mapping follows the order in which flpmrset adds the items:
                    ' blank 0, Hold 1, Drop 2.
                    If flPMR.Cell(e.Row, e.Col).Text = "" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If
                    If flPMR.Cell(e.Row, e.Col).Text = "Hold" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    End If
                    If flPMR.Cell(e.Row, e.Col).Text = "Drop" Then
                        flPMR.Cell(e.Row, e.Col).Tag = 2
                    End If
                Case 9 'tx power
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Sub flPMR_ComboSelectedIndexChanged(ByVal sender As Object, ByVal e As MstGrid.CellEventArgs) Handles flPMR.ComboSelectedIndexChanged
        Try
            ' The chosen combo position is copied into the cell's Tag, which CalculatePMR reads
            ' for tones. Columns are matched as e.Col - 4, so case 0 is column 4.
            Select Case e.Col - 4
                Case 0 'tx tone
                    flPMR.Cell(e.Row, e.Col).Tag = flPMR.ComboBox(e.Col).ListIndex
                Case 1 'rx tone
                    flPMR.Cell(e.Row, e.Col).Tag = flPMR.ComboBox(e.Col).ListIndex
                Case 5 'scantype
                    flPMR.Cell(e.Row, e.Col).Tag = flPMR.ComboBox(e.Col).ListIndex
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Sub cmdCopyToKM4000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToKM4000.Click
        Try
            Copy3to4()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Loads a .3CP file into EE3 and unpacks it onto the form. The file's first line becomes EE3
    ''' as is, so the file holds the same hex-digit text the Store helpers write.
    ''' </summary>
    Private Sub cmdImportKM3000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As Integer
        Try
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Complete Files (*.3CP)|*.3CP"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.ShowDialog()
            ' A cancelled dialog leaves FileName empty, and nothing is loaded.
            If OpenFileDialog1.FileName <> "" Then
                CompleteFileName = OpenFileDialog1.FileName
                I = FreeFile()
                I = FreeFile()
                FileOpen(I, OpenFileDialog1.FileName, OpenMode.Binary)
                EE3 = ""
                EE3 = EE4.PadRight(65536, "0"c)
                EE3 = LineInput(I)
                FileClose(I)
                UnPackEE3(True)
                ' The current product is marked loaded only after unpacking returns.
                ProductLoaded(Product) = True
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
            ' The file number is closed here when opening, reading or unpacking fails.
            FileClose(I)
        End Try
    End Sub
End Class
