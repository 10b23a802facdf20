''' <summary>
''' Edits a radio configuration image held in the hex string EE5N, where each byte takes two hex
''' characters, so byte address A starts at string position 1 + A*2 and multi-byte values are stored
''' high byte first. PackEE5N rebuilds the image from the form's controls through the Store helpers,
''' and UnPackEE5N reads it back into the controls through the Get helpers, both using the same
''' fixed byte offsets. The two channel records pass through the shared KF510Chan_n array:
''' EncodeFreqs_n fills it from the controls and StoreKF510Chan_n writes it into the image, while
''' GetKF510Chan_n decodes it from the image and LoadFreqs_n shows it. KF510NStartup fills the band,
''' tone and bandwidth lists, which must exist before unpacking sets their SelectedIndex values.
''' Loading the form shows it and then unpacks whatever image EE5N currently holds.
''' </summary>
Public Class frmProgKF510_n

    ''' <summary>
    ''' Shows the form first and then fills its controls from EE5N. Any exception goes to
    ''' GetExceptionInfo and is cleared, so a failed unpack leaves the form open with only some
    ''' fields filled.
    ''' </summary>
    Private Sub frmProgKF510_n_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call formShow()
            Call UnPackEE5N()

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub

    Public Sub formShow()
        Try

            ' Places the form just under the parent's top edge. It takes the MDI parent's full
            ' width and its height minus 100.
            Me.Location = New Point(0, 30)
            Me.Width = MDIParent1.Width
            Me.Height = MDIParent1.Height - 100
            Me.Show()
            Me.Visible = True

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sets or clears one bit of the byte at Addr and leaves the other bits alone. It reads the two
    ''' hex characters, changes the value and writes them back in place. Bitnum is expected to be 0
    ''' to 7.
    ''' </summary>
    Private Sub StoreBit(ByVal Addr As Integer, ByVal Bitnum As Integer, ByVal Value As Boolean)

        Try

            Dim b As Integer = CInt("&h" & Mid$(EE5N, 1 + Addr * 2, 2))
            Dim i As Integer
            Dim BitPatt As Integer = 1

            If Bitnum <> 0 Then
                ' Builds the mask 2^Bitnum by doubling, so Bitnum 3 gives 8. Bitnum 0 skips the
                ' loop and keeps the mask at 1.
                For i = 0 To Bitnum - 1
                    BitPatt = BitPatt * 2
                Next
            End If

            If Value Then
                b = b Or BitPatt
            Else
                ' Inverts the mask within 8 bits: for Bitnum 3 this is 255 - 8 = 247, which clears
                ' only that bit.
                BitPatt = 255 - BitPatt
                b = b And BitPatt
            End If

            ' The Mid$ statement overwrites exactly two characters, so the image length never
            ' changes. The value is padded to two hex digits, so 5 becomes "05".
            Mid$(EE5N, 1 + Addr * 2, 2) = Microsoft.VisualBasic.Right("00" & Hex(b), 2)

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try


    End Sub



    ''' <summary>
    ''' Returns True only when the whole byte at Addr equals 1. It does not test a single bit, so a
    ''' stored 03 reads as False. This matches the 0/1 flag bytes that PackEE5N writes.
    ''' </summary>
    Private Function GetBit(ByVal Addr As Integer) As Boolean

        GetBit = False

        Try

            Dim byteval As Integer

            byteval = CInt("&h" & Mid$(EE5N, 1 + Addr * 2, 2))

            If byteval = 1 Then
                GetBit = True
            Else
                GetBit = False
            End If

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Function


    ''' <summary>
    ''' Writes one byte as two hex digits. Values above 255 are clamped to 255, and Right keeps only
    ''' the last two digits, so 10 is stored as "0A".
    ''' </summary>
    Private Sub StoreByte(ByVal Addr As Integer, ByVal Value As Integer)

        Try

            If Value > 255 Then
                Value = 255
            End If

            Mid$(EE5N, 1 + Addr * 2, 2) = Microsoft.VisualBasic.Right("00" & Hex(Value), 2)

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Parses the two hex characters at Addr. If they are missing or not valid hex, the exception
    ''' is reported and the function returns 0.
    ''' </summary>
    Private Function GetByte(ByVal Addr As Integer) As Byte

        GetByte = 0

        Try

            GetByte = CByte("&h" & Mid$(EE5N, 1 + Addr * 2, 2))

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Function

    ''' <summary>
    ''' Stores a 16-bit value high byte first across Addr and Addr+1, clamped to 65535. For example,
    ''' 1000 becomes "03E8": byte 03 at Addr and E8 at Addr+1.
    ''' </summary>
    Private Sub StoreWord(ByVal Addr As Integer, ByVal Value As Long)


        Try

            If Value > 65535 Then
                Value = 65535
            End If

            ' Writes four characters, so the next free byte address is Addr+2.
            Mid$(EE5N, 1 + Addr * 2, 4) = Microsoft.VisualBasic.Right("0000" & Hex(Value), 4)

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Stores 32 bits high byte first across Addr to Addr+3 with no clamping. Right keeps the last
    ''' eight hex digits.
    ''' </summary>
    Private Sub StoreLong(ByVal Addr As Integer, ByVal Value As Long)


        Try

            Mid$(EE5N, 1 + Addr * 2, 8) = Microsoft.VisualBasic.Right("00000000" & Hex(Value), 8)

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Reverses StoreWord: high byte * 256 + low byte, so "03E8" gives 3*256 + 232 = 1000.
    ''' </summary>
    Private Function GetWord(ByVal Addr As Integer) As Integer
        GetWord = 0

        Try
            GetWord = CInt("&h" & Mid$(EE5N, 1 + Addr * 2, 2)) * 256
            GetWord = GetWord + CInt("&h" & Mid$(EE5N, 1 + Addr * 2 + 2, 2))

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds a 4-byte big-endian value from Addr to Addr+3, the layout StoreLong writes. It
    ''' returns 0 if any step throws.
    ''' </summary>
    Private Function GetLong(ByVal Addr As Integer) As Long
        GetLong = 0
        Try


            GetLong = CInt("&h" & Mid$(EE5N, 1 + Addr * 2, 2)) * 256 * 256 * 256
            GetLong = GetLong + CInt("&h" & Mid$(EE5N, 1 + Addr * 2 + 2, 2)) * 256 * 256
            GetLong = GetLong + (CInt("&h" & Mid$(EE5N, 1 + Addr * 2 + 4, 2))) * 256
            GetLong = GetLong + (CInt("&h" & Mid$(EE5N, 1 + Addr * 2 + 6, 2)))
        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Function

    ''' <summary>
    ''' Writes Length characters of Value as one byte each, using their character codes. Value must
    ''' have at least Length characters: Mid$ past the end gives an empty string, and Asc on that
    ''' throws. Callers therefore pad the text or pass its exact length.
    ''' </summary>
    Private Sub StoreString(ByVal Addr As Integer, ByVal Value As String, ByVal Length As Integer)

        Try

            Dim tmpstring As String = ""
            Dim i As Integer

            For i = 1 To Length
                ' Each character code becomes two hex digits. A code above 255 keeps only its low
                ' two digits.
                tmpstring = tmpstring & Microsoft.VisualBasic.Right("00" & Hex(Asc(Mid$(Value, i, 1))), 2)
            Next
            ' Replaces Length*2 characters starting at the byte's position, which spans bytes Addr
            ' to Addr+Length-1.
            Mid$(EE5N, 1 + Addr * 2, Length * 2) = tmpstring


        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try


    End Sub

    ''' <summary>
    ''' Reverses StoreString: it takes Length*2 hex characters and turns each pair back into a
    ''' character with Chr. It always returns Length characters, including any zero bytes, which
    ''' come back as Chr(0).
    ''' </summary>
    Private Function GetString(ByVal Addr As Integer, ByVal Length As Integer) As String

        GetString = ""

        Try

            Dim tmpstring As String
            Dim tmpstring2 As String
            Dim i As Integer

            tmpstring = ""
            tmpstring2 = Mid$(EE5N, 1 + Addr * 2, Length * 2)

            For i = 1 To Length * 2 Step 2
                tmpstring = tmpstring & Chr(CInt("&h" & Mid$(tmpstring2, i, 2)))
            Next
            GetString = tmpstring

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds the whole image from the controls and returns True only when the frequency fields
    ''' and every Morse conversion succeed. Any exception, such as non-numeric DCS or tone text, is
    ''' caught and leaves the result False. The function can also return False partway through,
    ''' after some bytes are already written.
    ''' </summary>
    Function PackEE5N() As Boolean
        Try

            Dim LoopCtr, CallLen As Integer
            Dim CallStr As String

            ' Starts from 4096 zero bytes (8192 "0" characters), so every address not written
            ' below reads back as 0.
            EE5N = ""
            EE5N = EE5N.PadRight(8192, "0"c)

            ' Pads the trimmed name with spaces and cuts it to 16, because StoreString needs
            ' exactly 16 characters. The first name fills bytes 16 to 31 and the second fills 32
            ' to 47.
            StoreString(16, Microsoft.VisualBasic.Left(Trim$(txtChannelDisplay_b.Text) & "                ", 16), 16)
            StoreString(32, Microsoft.VisualBasic.Left(Trim$(txtChannelDisplay1_b.Text) & "                ", 16), 16)

            ' An unselected list (-1) defaults to index 5. The default is also pushed back into
            ' the control, so the form shows what was stored.
            LoopCtr = cboTX_DELAY_TIME_b.SelectedIndex
            If LoopCtr = -1 Then
                LoopCtr = 5
            End If
            cboTX_DELAY_TIME_b.SelectedIndex = LoopCtr
            ' The list index itself is what gets stored, as a word at bytes 58 and 59. UnPackEE5N
            ' reads it back as an index.
            StoreWord(58, LoopCtr)


            LoopCtr = cboDROP_CTCSS_TIME_b.SelectedIndex
            If LoopCtr = -1 Then
                LoopCtr = 5
            End If
            cboDROP_CTCSS_TIME_b.SelectedIndex = LoopCtr
            StoreWord(60, LoopCtr)


            LoopCtr = cboTX_TIMEOUT.SelectedIndex
            If LoopCtr = -1 Then
                LoopCtr = 5
            End If
            cboTX_TIMEOUT.SelectedIndex = LoopCtr
            StoreWord(62, LoopCtr)

            ' Index 0 stores 64 and index 1 stores 128. Any other selection keeps the preset 128.
            ' GetKF510Chan_n and EncodeFreqs_n decode the same two values as the frequency
            ' divider.
            LoopCtr = 128
            Select Case cboDivider.SelectedIndex
                Case 0
                    LoopCtr = 64
                Case 1
                    LoopCtr = 128
            End Select
            StoreByte(64, CByte(LoopCtr))


            LoopCtr = cboBand.SelectedIndex
            If LoopCtr = -1 Then
                LoopCtr = 0
            End If
            cboBand.SelectedIndex = LoopCtr
            StoreByte(65, CByte(LoopCtr))


            ' CByte throws on empty, non-numeric or out-of-range (over 255) text. The catch then
            ' ends packing with a False result.
            StoreByte(66, CByte(txtDCS_OPEN_b.Text))
            StoreByte(67, CByte(txtDCS_MAX_b.Text))
            ' Bytes 68 and 69 are written as zero explicitly, matching the zero-filled buffer.
            StoreByte(68, 0)
            StoreByte(69, 0)

            ' The inactivity index must be at least the callsign-inhibit index. This compares the
            ' raw selections before the -1 defaults below are applied. On failure the function
            ' exits with bytes 16 to 67 already rewritten and the rest still zero.
            If cboINACT_TIME.SelectedIndex < cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex Then
                MsgBox("TX Char inhibit has to be <= Inactivity time", , "Setting Error")
                PackEE5N = False
                Exit Function
            End If

            LoopCtr = cboINACT_TIME.SelectedIndex

            If LoopCtr = -1 Then
                LoopCtr = 5
            End If


            cboINACT_TIME.SelectedIndex = LoopCtr
            ' Byte 70 holds the inactivity index and byte 71 holds the callsign-inhibit index.
            StoreByte(70, LoopCtr)

            LoopCtr = cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex

            If LoopCtr = -1 Then
                LoopCtr = 5
            End If

            cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex = LoopCtr
            StoreByte(71, LoopCtr)

            ' Four words fill bytes 72 to 79: the tone frequency and three durations. CInt throws
            ' on non-numeric text, and StoreWord clamps values above 65535.
            StoreWord(72, CInt(txtToneFreq_b.Text))
            StoreWord(74, CInt(txtToneDur0.Text))
            StoreWord(76, CInt(txtToneDur1.Text))
            StoreWord(78, CInt(txtToneDur2.Text))

            ' EncodeFreqs_n fills KF510Chan_n from the controls. StoreKF510Chan_n runs even when
            ' that returns False, and then it writes whatever KF510Chan_n already held.
            PackEE5N = EncodeFreqs_n()
            StoreKF510Chan_n()


            If PackEE5N = True Then
                ' The callsign is limited to 20 characters, uppercased and written back to the
                ' text box. CallLen is taken before uppercasing, which does not change the length.
                CallStr = Microsoft.VisualBasic.Left(Trim$(txtBeacon0.Text), 20)
                CallLen = Len(CallStr)
                CallStr = UCase(CallStr)
                txtBeacon0.Text = CallStr

                ' The conversion result becomes the function's result. The tone bytes below are
                ' still copied even when it returns False, but the later Morse blocks are then
                ' skipped.
                PackEE5N = RepeaterToMorse(CallStr)

                ' Copies elements 1 to 300 of Tones, read right after RepeaterToMorse with this
                ' callsign, into bytes 80 to 379.
                For LoopCtr = 0 To 299
                    StoreByte(80 + LoopCtr, Tones(LoopCtr + 1))
                Next
                ' Stores only CallLen characters starting at byte 715. The rest of the 20-byte
                ' slot, up to byte 734, stays zero from the reset.
                StoreString(715, CallStr, CallLen)
            End If


            If PackEE5N = True Then
                ' Same steps for the second beacon: tones go to bytes 380 to 679 and the text to
                ' bytes 735 to 754.
                CallStr = Microsoft.VisualBasic.Left(Trim$(txtBeacon1.Text), 20)
                CallLen = Len(CallStr)
                CallStr = UCase(CallStr)
                txtBeacon1.Text = CallStr

                PackEE5N = RepeaterToMorse(CallStr)

                For LoopCtr = 0 To 299
                    StoreByte(380 + LoopCtr, Tones(LoopCtr + 1))
                Next
                StoreString(735, CallStr, CallLen)
            End If

            If PackEE5N = True Then
                ' The close character is a single letter. Only 32 tone entries are copied, to
                ' bytes 680 to 711, and the character itself goes to byte 755.
                CallStr = Microsoft.VisualBasic.Left(Trim$(txtCharRXClose.Text), 1)
                CallLen = Len(CallStr)
                CallStr = UCase(CallStr)
                txtCharRXClose.Text = CallStr

                PackEE5N = RepeaterToMorse(CallStr)

                For LoopCtr = 0 To 31
                    StoreByte(680 + LoopCtr, Tones(LoopCtr + 1))
                Next
                StoreString(755, CallStr, 1)
            End If


            ' These flag bytes are written whatever the earlier results were. Each stores 1 or 0,
            ' which UnPackEE5N tests against exactly 1.
            If chkCharRXClose.Checked = True Then
                StoreByte(712, 1)
            Else
                StoreByte(712, 0)
            End If

            If chkKeydownText.Checked = True Then
                StoreByte(713, 1)
            Else
                StoreByte(713, 0)
            End If

            LoopCtr = cboBEACON_TIME.SelectedIndex
            If LoopCtr = -1 Then
                LoopCtr = 5
            End If
            cboBEACON_TIME.SelectedIndex = LoopCtr
            ' Byte 714 holds the beacon-interval index, placed between the flags and the first
            ' beacon text.
            StoreByte(714, LoopCtr)

            If chkReduceLevel.Checked = True Then
                StoreByte(756, 1)
            Else
                StoreByte(756, 0)
            End If


            If chkBeaconCTCSS.Checked = True Then
                StoreByte(757, 1)
            Else
                StoreByte(757, 0)
            End If

            ' Byte 778 comes right after the two 10-byte channel records at 758 to 777.
            If chkRemoteControl.Checked = True Then
                StoreByte(778, 1)
            Else
                StoreByte(778, 0)
            End If


        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
    End Function


    ''' <summary>
    ''' Writes each channel as a 10-byte record: RX A byte, RX N word, TX A byte, TX N word, then TX
    ''' tone, RX tone, Feature1 and Feature2. Channel 0 starts at byte 758 and channel 1 at byte
    ''' 768. The hex strings come from EncodeFreqs_n or GetKF510Chan_n.
    ''' </summary>
    Private Sub StoreKF510Chan_n()
        Try

            ' Adding "&h0" in front lets an empty string parse as 0 instead of throwing, and it
            ' leaves values such as "38" unchanged.
            StoreByte(758, CByte(CInt("&h0" & KF510Chan_n(0).RX_A)))
            StoreWord(759, CInt("&h0" & KF510Chan_n(0).RX_N))
            StoreByte(761, CByte(CInt("&h0" & KF510Chan_n(0).TX_A)))
            StoreWord(762, CInt("&h0" & KF510Chan_n(0).TX_N))

            StoreByte(764, CByte(KF510Chan_n(0).TXTone))
            StoreByte(765, CByte(KF510Chan_n(0).RXTone))
            StoreByte(766, CByte(KF510Chan_n(0).Feature1))
            StoreByte(767, CByte(KF510Chan_n(0).Feature2))


            StoreByte(768, CByte(CInt("&h0" & KF510Chan_n(1).RX_A)))
            StoreWord(769, CInt("&h0" & KF510Chan_n(1).RX_N))
            StoreByte(771, CByte(CInt("&h0" & KF510Chan_n(1).TX_A)))
            StoreWord(772, CInt("&h0" & KF510Chan_n(1).TX_N))

            StoreByte(774, CByte(KF510Chan_n(1).TXTone))
            StoreByte(775, CByte(KF510Chan_n(1).RXTone))
            StoreByte(776, CByte(KF510Chan_n(1).Feature1))
            StoreByte(777, CByte(KF510Chan_n(1).Feature2))

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the two channel records at bytes 758 and 768 into KF510Chan_n. It works out
    ''' frequencies in MHz and finds tone names. It relies on cboDivider and cboBand being set
    ''' first, because they give the divider and the IF offset.
    ''' </summary>
    Public Sub GetKF510Chan_n()

        Dim i, Divider As Integer

        Try

            ' Divider stays 0 when neither list entry is selected, and the frequency sums then
            ' lose their N term.
            Select Case cboDivider.SelectedIndex
                Case 0
                    Divider = 64
                Case 1
                    Divider = 128
            End Select
            ' KF510IFInfo is indexed from 1, so band index 0 maps to entry 1.
            IFOffset_n = KF510IFInfo(cboBand.SelectedIndex + 1).Freq

            ' Stores the raw values as hex strings in the same form EncodeFreqs_n produces, so the
            ' record can be written back unchanged.
            KF510Chan_n(0).RX_A = Hex$(GetByte(758))
            KF510Chan_n(0).RX_N = Hex$(GetWord(759))
            KF510Chan_n(0).TX_A = Hex$(GetByte(761))
            KF510Chan_n(0).TX_N = Hex$(GetWord(762))

            KF510Chan_n(0).TXTone = GetByte(764)
            KF510Chan_n(0).RXTone = GetByte(765)
            KF510Chan_n(0).Feature1 = GetByte(766)
            KF510Chan_n(0).Feature2 = GetByte(767)

            ' The top two bits of Feature2 pick the reference: 0x00, 0x40, 0x80 or 0xC0.
            ' ChannelSpace gets the matching cboRefBW index, 0 to 3, the reverse of RefBits in
            ' EncodeFreqs_n.
            Select Case KF510Chan_n(0).Feature2 And &HC0
                Case 0
                    ' 2400 ref frequency
                    KF510Chan_n(0).REFERENCE = 2400
                    KF510Chan_n(0).ChannelSpace = 0
                Case 64
                    ' 1920 ref frequency
                    KF510Chan_n(0).REFERENCE = 1920
                    KF510Chan_n(0).ChannelSpace = 1
                Case 128
                    ' 1200 ref frequency
                    KF510Chan_n(0).REFERENCE = 1200
                    KF510Chan_n(0).ChannelSpace = 2
                Case 192
                    ' 960 ref frequency
                    KF510Chan_n(0).REFERENCE = 960
                    KF510Chan_n(0).ChannelSpace = 3
            End Select
            ' Channel 1 sets this list again below, so after decoding it shows channel 1's
            ' setting.
            cboRefBW.SelectedIndex = KF510Chan_n(0).ChannelSpace


            ' Bit 0x10 is the 12.5 kHz channel-bandwidth flag that EncodeFreqs_n sets for
            ' cboChanBW index 1. BW 1 therefore selects that list entry.
            If (KF510Chan_n(0).Feature2 And &H10) = &H10 Then
                KF510Chan_n(0).BW = 1
            Else
                KF510Chan_n(0).BW = 0
            End If


            ' calculate frequency 
            KF510Chan_n(0).TXFreq = (CInt("&h" & KF510Chan_n(0).TX_N) * (12 / KF510Chan_n(0).REFERENCE) * Divider) + _
              ((CInt("&h" & KF510Chan_n(0).TX_A)) And &H7F) * (12 / KF510Chan_n(0).REFERENCE)

            ' The step is 12 / REFERENCE, which equals the Ref BW label in MHz: 12 / 960 = 0.0125.
            ' Frequency = (N * Divider + A) * step. RX subtracts the IF offset that
            ' EncodeFreqs_n added. TX uses only the low 7 bits of A; RX uses A whole.
            KF510Chan_n(0).RXFreq = (CInt("&h" & KF510Chan_n(0).RX_N) * (12 / KF510Chan_n(0).REFERENCE) * Divider) + _
              (CInt("&h" & KF510Chan_n(0).RX_A)) * (12 / KF510Chan_n(0).REFERENCE) - IFOffset_n

            ' gets the names of the tones
            KF510Chan_n(0).TXToneStr = ""
            ' Tone names are found by scanning the lookup tables for the stored radio code. Only
            ' the first match is kept, and the name comes from cboTXTone1 or cboRXTone1 for both
            ' channels. Startup fills all four tone lists the same way.
            KF510Chan_n(0).RXToneStr = ""

            For i = 0 To 255
                If ToneLookup(i) = KF510Chan_n(0).TXTone Then
                    If KF510Chan_n(0).TXToneStr = "" Then
                        KF510Chan_n(0).TXToneStr = cboTXTone1.Items(RadioToToneLookup(i)).ToString
                    End If
                End If
                If ToneLookup(i) = KF510Chan_n(0).RXTone Then
                    If KF510Chan_n(0).RXToneStr = "" Then
                        KF510Chan_n(0).RXToneStr = cboRXTone1.Items(RadioToToneLookup(i)).ToString
                    End If
                End If
            Next i

            ' Channel 1's record starts 10 bytes later, at byte 768, with the same field order.
            KF510Chan_n(1).RX_A = Hex$(GetByte(768))
            KF510Chan_n(1).RX_N = Hex$(GetWord(769))
            KF510Chan_n(1).TX_A = Hex$(GetByte(771))
            KF510Chan_n(1).TX_N = Hex$(GetWord(772))

            KF510Chan_n(1).TXTone = GetByte(774)
            KF510Chan_n(1).RXTone = GetByte(775)
            KF510Chan_n(1).Feature1 = GetByte(776)
            KF510Chan_n(1).Feature2 = GetByte(777)


            Select Case KF510Chan_n(1).Feature2 And &HC0
                Case 0
                    ' 2400 ref frequency
                    KF510Chan_n(1).REFERENCE = 2400
                    KF510Chan_n(1).ChannelSpace = 0
                Case 64
                    ' 1920 ref frequency
                    KF510Chan_n(1).REFERENCE = 1920
                    KF510Chan_n(1).ChannelSpace = 1
                Case 128
                    ' 1200 ref frequency
                    KF510Chan_n(1).REFERENCE = 1200
                    KF510Chan_n(1).ChannelSpace = 2
                Case 192
                    ' 960 ref frequency
                    KF510Chan_n(1).REFERENCE = 960
                    KF510Chan_n(1).ChannelSpace = 3
            End Select
            cboRefBW.SelectedIndex = KF510Chan_n(1).ChannelSpace

            If (KF510Chan_n(1).Feature2 And &H10) = &H10 Then
                KF510Chan_n(1).BW = 1
            Else
                KF510Chan_n(1).BW = 0
            End If


            ' calculate frequency 
            KF510Chan_n(1).TXFreq = (CInt("&h" & KF510Chan_n(1).TX_N) * (12 / KF510Chan_n(1).REFERENCE) * Divider) + _
              ((CInt("&h" & KF510Chan_n(1).TX_A)) And &H7F) * (12 / KF510Chan_n(1).REFERENCE)

            ' Same decode as channel 0: (N * Divider + A) * step, minus the IF offset for RX.
            KF510Chan_n(1).RXFreq = (CInt("&h" & KF510Chan_n(1).RX_N) * (12 / KF510Chan_n(1).REFERENCE) * Divider) + _
                (CInt("&h" & KF510Chan_n(1).RX_A)) * (12 / KF510Chan_n(1).REFERENCE) - IFOffset_n

            ' gets the names of the tones
            KF510Chan_n(1).TXToneStr = ""
            KF510Chan_n(1).RXToneStr = ""

            For i = 0 To 255
                If ToneLookup(i) = KF510Chan_n(1).TXTone Then
                    If KF510Chan_n(1).TXToneStr = "" Then
                        KF510Chan_n(1).TXToneStr = cboTXTone1.Items(RadioToToneLookup(i)).ToString
                    End If
                End If
                If ToneLookup(i) = KF510Chan_n(1).RXTone Then
                    If KF510Chan_n(1).RXToneStr = "" Then
                        KF510Chan_n(1).RXToneStr = cboRXTone1.Items(RadioToToneLookup(i)).ToString
                    End If
                End If
            Next i

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Fills the controls from EE5N using the same offsets PackEE5N writes. Any stored index beyond
    ''' its list's item count resets to 0. The channel decode runs last because it reads the divider
    ''' and band selections set here.
    ''' </summary>
    Public Sub UnPackEE5N()

        Try

            Dim LoopCtr As Integer


            txtChannelDisplay_b.Text = GetString(16, 16)
            txtChannelDisplay1_b.Text = GetString(32, 16)

            ' Bytes are never negative, so only the upper bound needs checking before setting
            ' SelectedIndex.
            LoopCtr = GetWord(58)
            If LoopCtr >= cboTX_DELAY_TIME_b.Items().Count Then
                LoopCtr = 0
            End If
            cboTX_DELAY_TIME_b.SelectedIndex = LoopCtr

            LoopCtr = GetWord(60)
            If LoopCtr >= cboDROP_CTCSS_TIME_b.Items().Count Then
                LoopCtr = 0
            End If
            cboDROP_CTCSS_TIME_b.SelectedIndex = LoopCtr

            LoopCtr = GetWord(62)
            If LoopCtr >= cboTX_TIMEOUT.Items().Count Then
                LoopCtr = 0
            End If
            cboTX_TIMEOUT.SelectedIndex = LoopCtr

            ' Converts the stored divider value back into a list index: 128 becomes 1 and 64
            ' becomes 0. Any other value that is out of range falls back to 0, for example a
            ' zeroed image gives index 0.
            LoopCtr = GetByte(64)
            If LoopCtr = 128 Then
                LoopCtr = 1
            End If
            If LoopCtr = 64 Then
                LoopCtr = 0
            End If
            If LoopCtr >= cboDivider.Items().Count Then
                LoopCtr = 0
            End If
            cboDivider.SelectedIndex = LoopCtr

            ' Band must be set before GetKF510Chan_n, which reads it to look up the IF offset.
            LoopCtr = GetByte(65)
            If LoopCtr >= cboBand.Items().Count Then
                LoopCtr = 0
            End If
            cboBand.SelectedIndex = LoopCtr

            ' The byte values are converted implicitly to their decimal text.
            txtDCS_OPEN_b.Text = GetByte(66)
            txtDCS_MAX_b.Text = GetByte(67)

            LoopCtr = GetByte(70)
            If LoopCtr >= cboINACT_TIME.Items().Count Then
                LoopCtr = 0
            End If
            cboINACT_TIME.SelectedIndex = LoopCtr

            LoopCtr = GetByte(71)
            If LoopCtr >= cboCALLSIGN_INHIBIT_TIME_b.Items().Count Then
                LoopCtr = 0
            End If
            cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex = LoopCtr


            txtToneFreq_b.Text = GetWord(72)
            txtToneDur0.Text = GetWord(74)
            txtToneDur1.Text = GetWord(76)
            txtToneDur2.Text = GetWord(78)

            ' Reads the full 20-byte slots even when a shorter callsign was stored. The unused
            ' zero bytes come back as Chr(0) characters in the text box.
            txtBeacon0.Text = GetString(715, 20)
            txtBeacon1.Text = GetString(735, 20)
            txtCharRXClose.Text = GetString(755, 1)


            ' Each flag is checked only when the byte equals exactly 1, and any other value
            ' unchecks the box.
            LoopCtr = GetByte(712)
            If LoopCtr = 1 Then
                chkCharRXClose.Checked = True
            Else
                chkCharRXClose.Checked = False
            End If

            LoopCtr = GetByte(713)
            If LoopCtr = 1 Then
                chkKeydownText.Checked = True
            Else
                chkKeydownText.Checked = False
            End If


            LoopCtr = GetByte(714)
            If LoopCtr >= cboBEACON_TIME.Items().Count Then
                LoopCtr = 0
            End If
            cboBEACON_TIME.SelectedIndex = LoopCtr

            LoopCtr = GetByte(756)
            If LoopCtr = 1 Then
                chkReduceLevel.Checked = True
            Else
                chkReduceLevel.Checked = False
            End If


            LoopCtr = GetByte(757)
            If LoopCtr = 1 Then
                chkBeaconCTCSS.Checked = True
            Else
                chkBeaconCTCSS.Checked = False
            End If

            LoopCtr = GetByte(778)
            If LoopCtr = 1 Then
                chkRemoteControl.Checked = True
            Else
                chkRemoteControl.Checked = False
            End If


            ' Decodes first and then shows the result, because LoadFreqs_n reads the KF510Chan_n
            ' values that GetKF510Chan_n fills.
            GetKF510Chan_n()
            LoadFreqs_n()


        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Resets EE5N to 4096 zero bytes and fills the band, tone and bandwidth lists. It selects the
    ''' first entries, with 12.5 kHz for both bandwidths.
    ''' </summary>
    Public Sub KF510NStartup()

        Dim i As Integer

        Try

            EE5N = ""
            EE5N = EE5N.PadRight(8192, "0"c)

            ' setup the configuration objects
            cboBand.Items.Clear()
            ' The list is filled from the 1-based KF510IFInfo table, so list index i-1 maps to
            ' entry i, as GetKF510Chan_n and EncodeFreqs_n assume.
            For i = 1 To MaxKF510IFInfo
                cboBand.Items.Add(KF510IFInfo(i).Band)
            Next i
            cboBand.SelectedIndex = 0
            cboDivider.SelectedIndex = 0

            cboBand.Items.Clear()
            For i = 1 To MaxKF510IFInfo
                cboBand.Items.Add(KF510IFInfo(i).Band)
            Next i
            cboBand.SelectedIndex = 0

            cboTXTone0.Items.Clear()
            cboRXTone0.Items.Clear()
            cboTXTone1.Items.Clear()
            cboRXTone1.Items.Clear()

            ' setup the tone objects
            For i = 1 To Maxtones
                ' do not include the N/A tone
                If i = 1 Or (i > 1 And ToneInfo(i) <> "0") Then
                    ' Entry 1 is always added, and later entries are skipped when they are "0".
                    ' After any skip, a list index no longer equals ToneInfo index minus 1, so the
                    ' tone lookup tables must account for the gaps.
                    cboTXTone0.Items.Add(ToneInfo(i))
                    cboRXTone0.Items.Add(ToneInfo(i))
                    cboTXTone1.Items.Add(ToneInfo(i))
                    cboRXTone1.Items.Add(ToneInfo(i))

                End If
            Next i
            cboTXTone0.SelectedIndex = 0
            cboRXTone0.SelectedIndex = 0
            cboTXTone1.SelectedIndex = 0
            cboRXTone1.SelectedIndex = 0

            cboChanBW.Items.Clear()
            i = 1
            ' The order matters: index 0 is 25 kHz and index 1 is 12.5 kHz, the case that sets
            ' Feature2 bit 0x10.
            cboChanBW.Items.Add("25kHz")
            i = 2
            cboChanBW.Items.Add("12.5kHz")

            cboRefBW.Items.Clear()
            i = 1
            ' The order matches ChannelSpace and RefBits: 5, 6.25, 10 and 12.5 kHz equal 12/2400,
            ' 12/1920, 12/1200 and 12/960 MHz.
            cboRefBW.Items.Add("5kHz")
            i = 2
            cboRefBW.Items.Add("6.25kHz")
            i = 3
            cboRefBW.Items.Add("10kHz")
            i = 4
            cboRefBW.Items.Add("12.5kHz")

            cboChanBW.SelectedIndex = 1 'channel BW 12.5 kHz
            cboRefBW.SelectedIndex = 3 'reference BW 12.5 kHz

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Converts both channels' frequency text into synthesizer N and A hex strings plus feature and
    ''' tone bytes in KF510Chan_n. It returns False and changes nothing when any of the four
    ''' frequency fields is not numeric. Both channels share the reference, divider, band,
    ''' bandwidth, BPF and compander controls, so only their frequencies and tones differ.
    ''' </summary>
    Function EncodeFreqs_n() As Boolean


        Dim Feature2Bits As Integer

        Dim Reference, IFOffset As Double
        Dim RefBits, Divider As Integer
        Dim Freqword As Double
        Dim NWord As Double


        Try


            ' RefBits fills the top two bits of Feature2, which GetKF510Chan_n uses to recover the
            ' reference.
            Select Case cboRefBW.SelectedIndex
                Case 0
                    ' 2400 ref frequency
                    Reference = 2400
                    RefBits = 0
                Case 1
                    ' 1920 ref frequency
                    Reference = 1920
                    RefBits = 64
                Case 2
                    ' 1200 ref frequency
                    Reference = 1200
                    RefBits = 128
                Case 3
                    ' 960 ref frequency
                    Reference = 960
                    RefBits = 192
            End Select

            Select Case cboDivider.SelectedIndex
                Case 0
                    Divider = 64
                Case 1
                    Divider = 128
            End Select

            ' get the other parameters
            If IsNumeric(txtTXFreq0.Text) And IsNumeric(txtRXFreq0.Text) And IsNumeric(txtTXFreq1.Text) And IsNumeric(txtRXFreq1.Text) Then


                ' *********************************************************************************
                ' channel 1
                ' determine the BW parameter
                KF510Chan_n(0).BW = cboChanBW.SelectedIndex

                ' KF510IFInfo is indexed from 1. The offset is added to RX only, and
                ' GetKF510Chan_n subtracts it again.
                IFOffset = KF510IFInfo(cboBand.SelectedIndex + 1).Freq

                KF510Chan_n(0).TXFreq = CDbl(txtTXFreq0.Text)
                KF510Chan_n(0).RXFreq = CDbl(txtRXFreq0.Text)

                ' do the N and A conversions
                Freqword = KF510Chan_n(0).TXFreq / (12 / Reference)
                ' Worked example: TX 145.5 MHz with reference 960 gives step 0.0125 and Freqword
                ' 11640. With Divider 64, 11640 \ 64 = 181, so N = "00B5", and A = 11640 - 181*64
                ' = 56 = "38". Decoding gives 181*64*0.0125 + 56*0.0125 = 145.5. The \ operator
                ' and Hex round a fractional Double first, so an off-grid frequency snaps to the
                ' nearest step.
                NWord = Freqword \ Divider 'Divider 
                KF510Chan_n(0).TX_N = Microsoft.VisualBasic.Right("0000" & Hex(NWord), 4)
                ' A is the remainder below Divider, so it always fits in 7 bits. Decoding TX with
                ' And &H7F therefore loses nothing.
                KF510Chan_n(0).TX_A = Microsoft.VisualBasic.Right("00" & Hex(Freqword - NWord * Divider), 2)
                ' RX is encoded at the received frequency plus the band's IF offset.
                Freqword = ((KF510Chan_n(0).RXFreq + IFOffset) / (12 / Reference))
                NWord = Freqword \ Divider
                KF510Chan_n(0).RX_N = Microsoft.VisualBasic.Right("0000" & Hex(NWord), 4)
                KF510Chan_n(0).RX_A = Microsoft.VisualBasic.Right("00" & Hex(Freqword - NWord * Divider), 2)

                ' feature (BPF 2, Comp 2  etc) bytes
                Feature2Bits = 0

                ' Bit 0x08 is always set in Feature2.
                Feature2Bits = Feature2Bits + &H8

                If chkRXBPF2.Checked Then
                    Feature2Bits = Feature2Bits + &H20
                Else
                End If

                If cboChanBW.SelectedIndex = 1 Then
                    Feature2Bits = Feature2Bits + &H10
                Else
                End If

                If chkCompander.Checked Then
                    Feature2Bits = Feature2Bits + &H2
                Else
                End If
                ' Example: 12.5 kHz channel, 12.5 kHz reference, compander on and BPF off give
                ' 0x08 + 0x10 + 0x02 + 0xC0 = 0xDA. Feature1 is always written as 0.
                Feature2Bits = Feature2Bits + RefBits
                KF510Chan_n(0).Feature1 = 0
                KF510Chan_n(0).Feature2 = Feature2Bits

                ' CTCSSDCSToneLookup maps a list index to the radio's tone code.
                KF510Chan_n(0).TXTone = CTCSSDCSToneLookup(cboTXTone0.SelectedIndex)
                KF510Chan_n(0).RXTone = CTCSSDCSToneLookup(cboRXTone0.SelectedIndex)

                ' *********************************************************************************
                ' channel 2
                ' determine the BW parameter
                KF510Chan_n(1).BW = cboChanBW.SelectedIndex

                ' Channel 2 repeats the same steps with its own frequency and tone controls. It
                ' uses the same shared bandwidth, BPF, compander and reference settings.
                IFOffset = KF510IFInfo(cboBand.SelectedIndex + 1).Freq

                KF510Chan_n(1).TXFreq = CDbl(txtTXFreq1.Text)
                KF510Chan_n(1).RXFreq = CDbl(txtRXFreq1.Text)

                ' do the N and A conversions
                Freqword = KF510Chan_n(1).TXFreq / (12 / Reference)
                NWord = Freqword \ Divider
                KF510Chan_n(1).TX_N = Microsoft.VisualBasic.Right("0000" & Hex(NWord), 4)
                KF510Chan_n(1).TX_A = Microsoft.VisualBasic.Right("00" & Hex(Freqword - NWord * Divider), 2)
                Freqword = ((KF510Chan_n(1).RXFreq + IFOffset) / (12 / Reference))
                NWord = Freqword \ Divider
                KF510Chan_n(1).RX_N = Microsoft.VisualBasic.Right("0000" & Hex(NWord), 4)
                KF510Chan_n(1).RX_A = Microsoft.VisualBasic.Right("00" & Hex(Freqword - NWord * Divider), 2)

                ' feature (BPF 2, Comp 2  etc) bytes
                Feature2Bits = 0

                Feature2Bits = Feature2Bits + &H8

                If chkRXBPF2.Checked Then
                    Feature2Bits = Feature2Bits + &H20
                Else
                End If

                If cboChanBW.SelectedIndex = 1 Then
                    Feature2Bits = Feature2Bits + &H10
                Else
                End If

                If chkCompander.Checked Then
                    Feature2Bits = Feature2Bits + &H2
                Else
                End If
                Feature2Bits = Feature2Bits + RefBits
                KF510Chan_n(1).Feature1 = 0
                KF510Chan_n(1).Feature2 = Feature2Bits

                KF510Chan_n(1).TXTone = CTCSSDCSToneLookup(cboTXTone1.SelectedIndex)
                KF510Chan_n(1).RXTone = CTCSSDCSToneLookup(cboRXTone1.SelectedIndex)

                ' True is returned only when all four frequency fields are numeric and no step
                ' threw.
                EncodeFreqs_n = True

            Else
                EncodeFreqs_n = False
            End If

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try
        Exit Function

    End Function


    ''' <summary>
    ''' Copies the decoded KF510Chan_n values into the form. The controls shared by both channels
    ''' are set twice, so they end up showing channel 1's values.
    ''' </summary>
    Private Sub LoadFreqs_n()
        Dim bit_on As Boolean

        Try


            ' Frequencies are shown as the implicit string form of the computed MHz values.
            txtTXFreq0.Text = KF510Chan_n(0).TXFreq

            txtRXFreq0.Text = KF510Chan_n(0).RXFreq

            ' ChannelSpace and BW come from GetKF510Chan_n and are already valid list indexes, 0
            ' to 3 and 0 to 1.
            cboRefBW.SelectedIndex = KF510Chan_n(0).ChannelSpace
            cboChanBW.SelectedIndex = KF510Chan_n(0).BW

            ' Here ToneLookup is indexed by the stored radio code and its entry is used directly
            ' as the list index.
            cboTXTone0.SelectedIndex = ToneLookup(KF510Chan_n(0).TXTone)
            cboRXTone0.SelectedIndex = ToneLookup(KF510Chan_n(0).RXTone)

            bit_on = KF510Chan_n(0).Feature1 And &H40
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H20
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H10
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H8
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H4
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H2
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(0).Feature1 And &H1
            If bit_on Then
            Else
            End If

            ' A nonzero And result converts to True. Bit 0x20 is the BPF flag and bit 0x02 the
            ' compander flag, as set in EncodeFreqs_n.
            bit_on = KF510Chan_n(0).Feature2 And &H20
            If bit_on Then
                chkRXBPF2.Checked = True
            Else
                chkRXBPF2.Checked = False
            End If

            bit_on = KF510Chan_n(0).Feature2 And &H2
            If bit_on Then
                chkCompander.Checked = True
            Else
                chkCompander.Checked = False
            End If

            bit_on = KF510Chan_n(0).Feature2 And &H1
            If bit_on Then
            Else
            End If

            ' Channel 1's frequencies and tones go to its own controls. The shared reference and
            ' bandwidth lists are overwritten with channel 1's values.
            txtTXFreq1.Text = KF510Chan_n(1).TXFreq

            txtRXFreq1.Text = KF510Chan_n(1).RXFreq

            cboRefBW.SelectedIndex = KF510Chan_n(1).ChannelSpace
            cboChanBW.SelectedIndex = KF510Chan_n(1).BW

            cboTXTone1.SelectedIndex = ToneLookup(KF510Chan_n(1).TXTone)
            cboRXTone1.SelectedIndex = ToneLookup(KF510Chan_n(1).RXTone)

            bit_on = KF510Chan_n(1).Feature1 And &H40
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H20
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H10
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H8
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H4
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H2
            If bit_on Then
            Else
            End If

            bit_on = KF510Chan_n(1).Feature1 And &H1
            If bit_on Then
            Else
            End If

            ' These shared checkboxes end up reflecting channel 1's Feature2, replacing channel
            ' 0's values set above.
            bit_on = KF510Chan_n(1).Feature2 And &H20
            If bit_on Then
                chkRXBPF2.Checked = True
            Else
                chkRXBPF2.Checked = False
            End If

            bit_on = KF510Chan_n(1).Feature2 And &H2
            If bit_on Then
                chkCompander.Checked = True
            Else
                chkCompander.Checked = False
            End If

            bit_on = KF510Chan_n(1).Feature2 And &H1
            If bit_on Then
            Else
            End If

        Catch ex As Exception
            GetExceptionInfo(ex, "OK")
            Err.Clear()
        End Try

    End Sub
End Class
