''' <summary>
''' Edits a repeater configuration image held in the shared string EE5X, which stores two hex
''' characters per byte, so byte address Addr starts at character 1 + Addr * 2. On load, the tone
''' lists are filled and UnPackEE5X reads fixed addresses into the controls. GetKF510XChan_b then
''' decodes the two channel records into KF510XChan_b, and LoadFreqs_b shows them. PackEE5X works
''' the other way: it rebuilds a zero-filled 4096-byte image from the controls, EncodeFreqs_b turns
''' frequencies and tones into N/A values and feature bits, and StoreKF510XChan_b writes those
''' records from &amp;H3F7 on. Apart from whole-image resets, fields are written only through the
''' Store helpers, and each helper reports its own exceptions and leaves its field unchanged on
''' failure.
''' </summary>
Public Class frmProgKF510_b
    Inherits System.Windows.Forms.Form
    '
    Private Sub frmProgKF510_b_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Dim i As Integer
        '
        Try
            '
            cboTXTone0_b.Items.Clear()
            ' All four tone boxes are cleared first so that reloading the form does not append a
            ' second copy of the list.
            cboRXTone0_b.Items.Clear()
            cboTXTone1_b.Items.Clear()
            cboRXTone1_b.Items.Clear()
            '
            For i = 1 To Maxtones
                '               
                If (i = 1) Or ((i > 1) And (ToneInfo(i) <> "0")) Then
                    ' The first tone entry is always listed, even when its text is "0"; later "0"
                    ' entries are skipped. The same list feeds all four boxes, so their indexes
                    ' line up with one another.
                    cboTXTone0_b.Items.Add(ToneInfo(i))
                    cboRXTone0_b.Items.Add(ToneInfo(i))
                    cboTXTone1_b.Items.Add(ToneInfo(i))
                    cboRXTone1_b.Items.Add(ToneInfo(i))
                End If
                '
            Next
            '
            cboTXTone0_b.SelectedIndex = 0
            ' Index 0 exists because the loop always adds ToneInfo(1) when Maxtones is at least 1.
            ' LoadFreqs_b replaces these defaults once the image is decoded.
            cboRXTone0_b.SelectedIndex = 0
            '
            cboTXTone1_b.SelectedIndex = 0
            ' The boxes must hold their items before UnPackEE5X runs below, because
            ' GetKF510XChan_b reads tone names from their Items and LoadFreqs_b selects indexes in
            ' them.
            cboRXTone1_b.SelectedIndex = 0
            '
            UnPackEE5X()
            '
            formShow()
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            ' Err.Clear resets the Err object after the exception is reported; the form keeps
            ' whatever controls were filled before the failure.
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Sub formShow()
        '
        Try
            '
            Me.Location = New System.Drawing.Point(0, 30)
            '
            Me.Width = MDIParent1.Width
            ' The form takes the MDI parent's width and its height less 100 pixels, and sits 30
            ' pixels from the top.
            Me.Height = MDIParent1.Height - 100
            Me.Show()
            Me.Visible = True
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Sub StoreBit(ByVal Addr As Integer, ByVal Bitnum As Integer, ByVal Value As Boolean)
        '
        Dim tmp As Integer
        ' Reads the byte at Addr from its two hex characters, changes one bit and writes the two
        ' characters back.
        Dim bt As Integer
        Dim i As Integer
        '
        Try
            '
            tmp = CInt("&h" & Mid(EE5X, 1 + (Addr * 2), 2))
            '
            bt = 1
            ' bt becomes 2 to the power Bitnum, so Bitnum 3 gives 8. Setting ORs the mask in;
            ' clearing ANDs with 255 - bt (247 for bit 3), which keeps the other seven bits. A
            ' Bitnum above 7 changes nothing, because Right drops the extra digit when setting and
            ' the AND mask is -1 when clearing.
            If Bitnum = 0 Then

            Else
                For i = 0 To Bitnum - 1
                    bt = bt * 2
                Next
            End If
            If Value Then
                tmp = tmp Or bt
            Else
                bt = 255 - bt
                tmp = tmp And bt
            End If
            '
            Mid(EE5X, 1 + (Addr * 2), 2) = Microsoft.VisualBasic.Right("00" & Hex(tmp), 2)
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Function GetBit(ByVal Addr As Integer) As Boolean
        '
        Dim tmp As Integer
        GetBit = False
        '
        Try
            '
            tmp = CInt("&h" & Mid(EE5X, 1 + (Addr * 2), 2))
            ' Compares the whole byte with 1 rather than testing one bit, which fits the 0/1 flag
            ' bytes PackEE5X writes. Any other nonzero value reads as False.
            If tmp = 1 Then
                GetBit = True
            Else
                GetBit = False
            End If
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Function
    '
    Private Sub StoreByte(ByVal Addr As Integer, ByVal Value As Integer)
        '
        Try
            ' Values above 255 are clamped so the byte stays two hex digits; 300 is stored as FF.
            If Value > 255 Then Value = 255
            ' The "00" prefix pads single digits and Right keeps the last two, so 10 becomes 0A.
            Mid(EE5X, 1 + (Addr * 2), 2) = Microsoft.VisualBasic.Right("00" & Hex(Value), 2)
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Function GetByte(ByVal Addr As Integer) As Byte
        '
        GetByte = 0
        '
        Try
            ' If the two characters are not valid hex, or Addr lies past the end of EE5X, the
            ' conversion throws, the error is reported and 0 is returned.
            GetByte = CByte("&h" & Mid(EE5X, 1 + (Addr * 2), 2))
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Function
    '
    Private Sub StoreWord(ByVal Addr As Integer, ByVal Value As Long)
        '
        Try
            If Value > 65535 Then Value = 65535
            ' Words are big-endian: the high byte goes at Addr and the low byte at Addr + 1, so
            ' 300 is written as 01 2C. Values above 65535 are clamped to FFFF.
            Mid(EE5X, 1 + (Addr * 2), 4) = Microsoft.VisualBasic.Right("0000" & Hex(Value), 4)
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Sub StoreLong(ByVal Addr As Integer, ByVal Value As Long)
        '
        Try
            ' Writes four bytes, most significant first, with no clamp; Right keeps only the last
            ' eight hex digits.
            Mid(EE5X, 1 + (Addr * 2), 8) = Microsoft.VisualBasic.Right("00000000" & Hex(Value), 8)
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Function GetWord(ByVal Addr As Integer) As Integer
        '
        GetWord = 0
        '
        Try
            ' Reads the same big-endian order that StoreWord writes: the high byte times 256 plus
            ' the next byte, so 01 2C gives 300.
            GetWord = CInt("&h" & Mid(EE5X, 1 + (Addr * 2), 2)) * 256
            GetWord = GetWord + CInt("&h" & Mid(EE5X, 1 + (Addr * 2) + 2, 2))
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Function
    '
    Private Function GetLong(ByVal Addr As Integer) As Long
        '
        GetLong = 0
        '
        Try
            ' Rebuilds a value from four bytes, most significant first, the reverse of StoreLong.
            GetLong = CInt("&h" & Mid(EE5X, 1 + (Addr * 2), 2)) * 256 * 256 * 256
            GetLong = GetLong + CInt("&h" & Mid(EE5X, 1 + (Addr * 2) + 2, 2)) * 256 * 256
            GetLong = GetLong + CInt("&h" & Mid(EE5X, 1 + (Addr * 2) + 4, 2)) * 256
            GetLong = GetLong + CInt("&h" & Mid(EE5X, 1 + (Addr * 2) + 6, 2))
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Function
    '
    Private Sub StoreString(ByVal Addr As Integer, ByVal Value As String, ByVal Length As Integer)
        '
        Dim i As Integer
        Dim s As String
        '
        Try
            '
            s = ""
            ' Each of the first Length characters becomes its character code in two hex digits, so
            ' "AB" becomes 4142. Value needs at least Length characters: past its end Mid returns
            ' an empty string, and Asc of an empty string throws, which skips the write below.
            For i = 1 To Length
                s = s & Microsoft.VisualBasic.Right("00" & Hex(Asc(Mid(Value, i, 1))), 2)
            Next
            ' The image changes only after every character has converted, so a failure leaves the
            ' old bytes in place.
            Mid(EE5X, 1 + (Addr * 2), Length * 2) = s
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Sub StorePhone(ByVal Addr As Integer, ByVal Value As String, ByVal Length As Integer)
        '
        Try
            ' Copies Value into the image as it stands, without hex conversion. Length here counts
            ' hex characters, two per byte, unlike StoreString where it counts bytes.
            Mid(EE5X, 1 + (Addr * 2), Length) = Value
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Sub StoreOpenInfo(ByVal Addr As Integer, ByVal Value As String, ByVal Length As Integer)
        '
        Dim s As String
        '
        Try
            '
            s = Value
            ' Prints the first character's code to the debug output only; it does not touch the
            ' image.
            Debug.Print(Hex(Asc(Mid$(Value, 1, 1))))
            ' The first six characters of Value become twelve hex characters over the start of s.
            ' A Mid statement never lengthens s, so Value needs at least twelve characters for all
            ' six pairs to land before s is copied into Length characters of the image.
            Mid$(s, 1, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 1, 1))), 2))
            Mid$(s, 3, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 2, 1))), 2))
            Mid$(s, 5, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 3, 1))), 2))
            Mid$(s, 7, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 4, 1))), 2))
            Mid$(s, 9, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 5, 1))), 2))
            Mid$(s, 11, 2) = (Microsoft.VisualBasic.Right("00" + Hex(Asc(Mid$(Value, 6, 1))), 2))
            Mid(EE5X, 1 + (Addr * 2), Length) = s
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Private Function GetString(ByVal Addr As Integer, ByVal Length As Integer) As String
        '
        GetString = ""
        '
        Dim tmp As String
        Dim tmp1 As String
        Dim i As Integer
        '
        Try
            '
            tmp1 = ""
            tmp = Mid(EE5X, 1 + (Addr * 2), Length * 2)
            ' Reads Length bytes as 2 * Length hex characters and turns each pair back into a
            ' character with Chr, the reverse of StoreString.
            For i = 1 To Length * 2 Step 2
                tmp1 = tmp1 & Chr(CInt("&h" & Mid(tmp, i, 2)))
            Next
            GetString = tmp1
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Function
    '
    Public Function PackEE5X() As Boolean
        '
        Dim i As Integer
        Dim tmp As Integer
        ' Starts True and becomes False on a failed validation, a failed frequency or message
        ' encoding, or an exception. On False, the image may be only partly rebuilt.
        PackEE5X = True
        '
        Dim l As Integer
        '
        Try
            '
            EE5X = ""
            ' 8192 characters is 4096 bytes, all 00. Any byte not written below stays zero.
            EE5X = EE5X.PadRight(8192, "0")

            ' Names are trimmed, padded with spaces and cut to exactly 16 characters, so
            ' StoreString never reads past the end of the text.
            StoreString(&H110, Microsoft.VisualBasic.Left(Trim(txtChannelDisplay_b.Text) & Space(16), 16), 16)
            StoreString(&H120, Microsoft.VisualBasic.Left(Trim(txtChannelDisplay1_b.Text) & Space(16), 16), 16)
            i = cboTX_DELAY_TIME_b.SelectedIndex
            ' A box with no selection falls back to index 5, and the control is updated to show
            ' what was stored. The box needs at least six items, or the assignment throws and the
            ' function returns False. The index is saved as a two-byte word.
            If i = -1 Then i = 5
            cboTX_DELAY_TIME_b.SelectedIndex = i
            StoreWord(&H13A, i)
            '
            i = cboDROP_CTCSS_TIME_b.SelectedIndex
            If i = -1 Then i = 5
            cboDROP_CTCSS_TIME_b.SelectedIndex = i
            StoreWord(&H13C, i)
            '
            i = cboTX_TIMEOUT.SelectedIndex
            If i = -1 Then i = 5
            cboTX_TIMEOUT.SelectedIndex = i
            StoreWord(&H13E, i)
            '
            tmp = 128
            Select Case cboDivider.SelectedIndex
                Case 0
                    tmp = 64
                Case 1
                    tmp = 128
            End Select
            StoreByte(&H140, CByte(tmp))

            i = cboBand_b.SelectedIndex

            ' The band index is stored as one byte and defaults to 0. GetKF510XChan_b and
            ' EncodeFreqs_b add 1 to it to pick the IF offset.
            If i = -1 Then i = 0
            cboBand_b.SelectedIndex = i
            StoreByte(&H141, CByte(i))

            ' CByte throws for text that does not convert to a value from 0 to 255, which ends
            ' packing through the Catch with a False result.
            StoreByte(&H142, CByte(txtDCS_OPEN_b.Text))
            StoreByte(&H143, CByte(txtDCS_MAX_b.Text))

            ' Frequency Options (0 = Normal 1 = Class A1 2 = Class B)
            StoreByte(&H144, 0)
            StoreByte(&H145, 0)
            ' Compares list positions, not the times shown. On failure the function returns before
            ' anything from &H146 on is written, so the image holds only the fields above.
            If cboINACT_TIME.SelectedIndex < cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex Then
                MsgBox("TX Char inhibit has to be <= Inactivity time", MsgBoxStyle.OkOnly, "Setting Error")
                PackEE5X = False
                Exit Function

            Else
                i = cboINACT_TIME.SelectedIndex
            End If
            ' This line is reached only when the check passed, so -1 here means both boxes were
            ' unselected; each then falls back to index 5.
            If i = -1 Then i = 5
            cboINACT_TIME.SelectedIndex = i
            StoreByte(&H146, i)
            i = cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex
            If i = -1 Then i = 5
            cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex = i

            StoreByte(&H147, i)

            ' The tone frequency and the three durations are stored as big-endian words. StoreWord
            ' clamps text above 65535, and non-numeric text throws and ends packing with False.
            StoreWord(&H148, CInt(Me.txtToneFreq_b.Text))
            '
            StoreWord(&H14A, CInt(txtToneDur0.Text))
            StoreWord(&H14C, CInt(txtToneDur1.Text))
            StoreWord(&H14E, CInt(txtToneDur2.Text))

            ' EncodeFreqs_b fills KF510XChan_b from the controls, and its result becomes the
            ' running result. StoreKF510XChan_b then copies both records whether or not encoding
            ' succeeded.
            PackEE5X = EncodeFreqs_b()
            StoreKF510XChan_b()
            '
            ' Modifications for Overlength Beacon Message Bug in KF510 Firmware

            ' Trim Beacon text to 20 characters (Original Firmware Bug)         
            If PackEE5X Then
                '
                Dim bmsg0 As String = Microsoft.VisualBasic.Left(Trim(Me.txtBeacon0.Text), 20)
                ' The length is taken after trimming, so exactly that many bytes of text, at most
                ' 20, are stored at &H3CB.
                l = Len(bmsg0)

                bmsg0 = UCase(bmsg0)
                ' The upper-case text is written back to the box so the form shows exactly what
                ' goes into the image.
                Me.txtBeacon0.Text = bmsg0
                ' RepeaterToMorse sets the result. The loop below then copies Tones(1) to
                ' Tones(300) into bytes &H150 to &H27B whatever that result was, and StoreByte
                ' clamps any entry above 255.
                PackEE5X = RepeaterToMorse(bmsg0)
                ' Position 673 is 1 + &H150 * 2, so these lines print the first 150 bytes of this
                ' tone block as hex, before and after the copy.
                Console.WriteLine(Mid(EE5X, 673, 300))
                For i = 0 To 299
                    StoreByte(&H150 + i, Tones(i + 1))
                Next
                ' The text follows the tone blocks and the bytes &H3C8 to &H3CA, and takes up at
                ' most &H3CB to &H3DE.
                StoreString(&H3CB, bmsg0, l)
                Console.WriteLine(Mid(EE5X, 673, 300))
            End If
            '
            If PackEE5X Then
                '
                Dim bmsg1 As String = Microsoft.VisualBasic.Left(Trim(Me.txtBeacon1.Text), 20)
                l = Len(bmsg1)

                bmsg1 = UCase(bmsg1)
                Me.txtBeacon1.Text = bmsg1
                ' Same steps for the second message. Its tone block runs from &H27C to &H3A7, and
                ' its text starts at &H3DF, straight after the first message's 20 bytes.
                PackEE5X = RepeaterToMorse(bmsg1)
                For i = 0 To 299
                    StoreByte(&H27C + i, Tones(i + 1))
                Next
                StoreString(&H3DF, bmsg1, l)
                '
            End If
            '
            If PackEE5X Then
                '
                Dim bmsg2 As String = Microsoft.VisualBasic.Left(Trim(Me.txtCharRXClose.Text), 1)
                ' With an empty box, l is 0, but one byte is still requested below. Asc of the
                ' missing character then throws inside StoreString, which reports it and leaves
                ' &H3F3 at zero.
                l = Len(bmsg2)

                bmsg2 = UCase(bmsg2)
                Me.txtCharRXClose.Text = bmsg2
                PackEE5X = RepeaterToMorse(bmsg2)
                ' Only 32 tone bytes are copied here, &H3A8 to &H3C7, ending just before the flag
                ' bytes.
                For i = 0 To 31
                    StoreByte(&H3A8 + i, Tones(i + 1))
                Next
                ' &H3DF + 20 = &H3F3, just past the keydown text. The two flags follow at &H3F4
                ' and &H3F5.
                StoreString(&H3F3, bmsg2, 1)
                '
            End If
            '
            If chkCharRXClose.Checked = True Then
                '
                StoreByte(&H3C8, 1)
                '
            Else
                '
                StoreByte(&H3C8, 0)
                '
            End If
            '
            If chkKeydownText.Checked = True Then
                '
                StoreByte(&H3C9, 1)
                '
            Else
                '
                StoreByte(&H3C9, 0)
                '
            End If
            '
            i = cboBEACON_TIME.SelectedIndex
            ' The beacon time index goes in one byte at &H3CA, between the flags and the first
            ' message text; with no selection it falls back to index 5.
            If i = -1 Then i = 5
            cboBEACON_TIME.SelectedIndex = i
            StoreByte(&H3CA, i)

            ' These checkboxes are stored as 0/1 bytes, the form that GetBit and UnPackEE5X read
            ' back. PackEE5X leaves &H3F6 at zero, between these flags and the channel records.
            If chkReduceLevel.Checked = True Then
                '
                StoreByte(&H3F4, 1)
                '
            Else
                '
                StoreByte(&H3F4, 0)
                '
            End If
            '
            If chkBeaconCTCSS.Checked = True Then
                '
                StoreByte(&H3F5, 1)
                '
            Else
                '
                StoreByte(&H3F5, 0)
                '
            End If
            '
            If chkRemoteControl.Checked = True Then
                '
                StoreByte(&H40B, 1)
                '
            Else
                '
                StoreByte(&H40B, 0)
                '
            End If
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            ' A conversion that throws part way leaves the image unfinished.
            PackEE5X = False
            '
        End Try
        '
    End Function
    '
    Private Sub StoreKF510XChan_b()
        '
        Try
            '
            StoreByte(&H3F7, CByte(CInt("&h0" & KF510XChan_b(0).RX_A)))
            ' Each channel record is 10 bytes: RX A, RX N as a big-endian word, TX A, TX N, TX
            ' tone, RX tone, Feature1 and Feature2. Channel 1 starts at &H401, right after channel
            ' 0's &H3F7 to &H400. The "&h0" prefix lets an empty hex field parse as 0.
            StoreWord(&H3F8, CInt("&h0" & KF510XChan_b(0).RX_N))
            StoreByte(&H3FA, CByte(CInt("&h0" & KF510XChan_b(0).TX_A)))
            StoreWord(&H3FB, CInt("&h0" & KF510XChan_b(0).TX_N))
            StoreByte(&H3FD, CByte(KF510XChan_b(0).TXTone))
            StoreByte(&H3FE, CByte(KF510XChan_b(0).RXTone))
            StoreByte(&H3FF, CByte(KF510XChan_b(0).Feature1))
            StoreByte(&H400, CByte(KF510XChan_b(0).Feature2))
            '
            StoreByte(&H401, CByte(CInt("&h0" & KF510XChan_b(1).RX_A)))
            StoreWord(&H402, CInt("&h0" & KF510XChan_b(1).RX_N))
            StoreByte(&H404, CByte(CInt("&h0" & KF510XChan_b(1).TX_A)))
            StoreWord(&H405, CInt("&h0" & KF510XChan_b(1).TX_N))
            StoreByte(&H407, CByte(KF510XChan_b(1).TXTone))
            StoreByte(&H408, CByte(KF510XChan_b(1).RXTone))
            StoreByte(&H409, CByte(KF510XChan_b(1).Feature1))
            StoreByte(&H40A, CByte(KF510XChan_b(1).Feature2))
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Public Sub GetKF510XChan_b()
        '
        Dim i As Integer
        ' Divider stays 0 when cboDivider has no selection, which reduces both frequencies below
        ' to their A terms.
        Dim Divider As Integer
        '
        Try
            '
            Select Case cboDivider.SelectedIndex
                Case 0
                    Divider = 64
                Case 1
                    Divider = 128
            End Select
            '
            IFOffset_b = CDbl(KF510IFInfo(cboBand_b.SelectedIndex + 1).Freq)
            '
            KF510XChan_b(0).RX_A = Hex(GetByte(&H3F7))
            KF510XChan_b(0).RX_N = Hex(GetWord(&H3F8))
            KF510XChan_b(0).TX_A = Hex(GetByte(&H3FA))
            KF510XChan_b(0).TX_N = Hex(GetWord(&H3FB))
            KF510XChan_b(0).TXTone = GetByte(&H3FD)
            KF510XChan_b(0).RXTone = GetByte(&H3FE)
            KF510XChan_b(0).Feature1 = GetByte(&H3FF)
            KF510XChan_b(0).Feature2 = GetByte(&H400)
            ' The top two bits of Feature2 pick the reference divisor and the cboRefBW_b index.
            ' Each step is 12 / REFERENCE, so &H40 gives 12 / 1920 = 0.00625.
            Select Case KF510XChan_b(0).Feature2 And &HC0
                Case 0
                    KF510XChan_b(0).REFERENCE = 2400
                    KF510XChan_b(0).ChannelSpace = 0
                Case &H40
                    KF510XChan_b(0).REFERENCE = 1920
                    KF510XChan_b(0).ChannelSpace = 1
                Case &H80
                    KF510XChan_b(0).REFERENCE = 1200
                    KF510XChan_b(0).ChannelSpace = 2
                Case &HC0
                    KF510XChan_b(0).REFERENCE = 960
                    KF510XChan_b(0).ChannelSpace = 3
            End Select
            '
            cboRefBW_b.SelectedIndex = KF510XChan_b(0).ChannelSpace
            ' Bit &H10 set selects cboChanBW_b index 0 (25kHz), and clear selects index 1
            ' (12.5kHz), mirroring EncodeFreqs_b.
            If (KF510XChan_b(0).Feature2 And &H10) = 0 Then
                KF510XChan_b(0).BW = 1
            Else
                KF510XChan_b(0).BW = 0
            End If
            '
            KF510XChan_b(0).TXFreq = (CInt("&h" & KF510XChan_b(0).TX_N) * (12 / KF510XChan_b(0).REFERENCE)) * Divider + ((CInt("&h" & KF510XChan_b(0).TX_A) And &H7F) * (12 / KF510XChan_b(0).REFERENCE))
            ' Frequency = (N * Divider + A) * step. TX masks A to its low seven bits. RX subtracts
            ' IFOffset_b because EncodeFreqs_b added it when encoding. Example: N = &HE2
            ' (226), A = &H48 (72), step 0.005, Divider 128 gives 144.64 + 0.36 = 145.000.
            KF510XChan_b(0).RXFreq = (CInt("&h" & KF510XChan_b(0).RX_N) * (12 / KF510XChan_b(0).REFERENCE)) * Divider + (CInt("&h" & KF510XChan_b(0).RX_A) * (12 / KF510XChan_b(0).REFERENCE)) - IFOffset_b
            '
            KF510XChan_b(0).TXToneStr = ""
            ' The names are cleared so the loop keeps only the first ToneLookup position whose
            ' value equals the stored code.
            KF510XChan_b(0).RXToneStr = ""
            '
            Try
                ' Each match is mapped through RadioToToneLookup to an item of the channel 0 tone
                ' box. Errors such as an out-of-range item are swallowed without a report, so
                ' decoding continues with an empty name.
                For i = 0 To 255
                    If ToneLookup(i) = KF510XChan_b(0).TXTone Then
                        If KF510XChan_b(0).TXToneStr = "" Then KF510XChan_b(0).TXToneStr = ObjToStr(cboTXTone0_b.Items(RadioToToneLookup(i)))
                    End If
                    If ToneLookup(i) = KF510XChan_b(0).RXTone Then
                        If KF510XChan_b(0).RXToneStr = "" Then KF510XChan_b(0).RXToneStr = ObjToStr(cboRXTone0_b.Items(RadioToToneLookup(i)))
                    End If
                Next
            Catch
                Err.Clear()
            End Try
            '
            KF510XChan_b(1).RX_A = Hex(GetByte(&H401))
            ' Channel 1 is decoded just like channel 0, from its record at &H401 to &H40A, and
            ' takes its tone names from the channel 1 boxes.
            KF510XChan_b(1).RX_N = Hex(GetWord(&H402))
            KF510XChan_b(1).TX_A = Hex(GetByte(&H404))
            KF510XChan_b(1).TX_N = Hex(GetWord(&H405))
            KF510XChan_b(1).TXTone = GetByte(&H407)
            KF510XChan_b(1).RXTone = GetByte(&H408)
            KF510XChan_b(1).Feature1 = GetByte(&H409)
            KF510XChan_b(1).Feature2 = GetByte(&H40A)
            '
            Select Case KF510XChan_b(1).Feature2 And &HC0
                Case 0
                    KF510XChan_b(1).REFERENCE = 2400
                    KF510XChan_b(1).ChannelSpace = 0
                Case &H40
                    KF510XChan_b(1).REFERENCE = 1920
                    KF510XChan_b(1).ChannelSpace = 1
                Case &H80
                    KF510XChan_b(1).REFERENCE = 1200
                    KF510XChan_b(1).ChannelSpace = 2
                Case &HC0
                    KF510XChan_b(1).REFERENCE = 960
                    KF510XChan_b(1).ChannelSpace = 3
            End Select
            cboRefBW_b.SelectedIndex = KF510XChan_b(1).ChannelSpace
            If (KF510XChan_b(1).Feature2 And &H10) = 0 Then
                KF510XChan_b(1).BW = 1
            Else
                KF510XChan_b(1).BW = 0
            End If
            '
            KF510XChan_b(1).TXFreq = (CInt("&h" & KF510XChan_b(1).TX_N) * (12 / KF510XChan_b(1).REFERENCE)) * Divider + ((CInt("&h" & KF510XChan_b(1).TX_A) And &H7F) * (12 / KF510XChan_b(1).REFERENCE))
            ' Both channels subtract the same band IF offset.
            KF510XChan_b(1).RXFreq = (CInt("&h" & KF510XChan_b(1).RX_N) * (12 / KF510XChan_b(1).REFERENCE)) * Divider + (CInt("&h" & KF510XChan_b(1).RX_A) * (12 / KF510XChan_b(1).REFERENCE)) - IFOffset_b
            '
            KF510XChan_b(1).TXToneStr = ""
            KF510XChan_b(1).RXToneStr = ""

            Try
                For i = 0 To 255
                    If ToneLookup(i) = KF510XChan_b(1).TXTone Then
                        If KF510XChan_b(1).TXToneStr = "" Then KF510XChan_b(1).TXToneStr = ObjToStr(cboTXTone1_b.Items(RadioToToneLookup(i)))
                    End If
                    If ToneLookup(i) = KF510XChan_b(1).RXTone Then
                        If KF510XChan_b(1).RXToneStr = "" Then KF510XChan_b(1).RXToneStr = ObjToStr(cboRXTone1_b.Items(RadioToToneLookup(i)))
                    End If
                Next
            Catch
                Err.Clear()

            End Try
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Public Sub UnPackEE5X()
        '
        Try
            '
            Dim tmp As Integer
            '
            Me.txtChannelDisplay_b.Text = GetString(&H110, 16)
            Me.txtChannelDisplay1_b.Text = GetString(&H120, 16)
            '
            tmp = GetWord(&H13A)
            ' Every index read back is checked against its box's item count and falls back to 0,
            ' so a blank or foreign image still gives valid selections.
            If tmp >= cboTX_DELAY_TIME_b.Items.Count Then tmp = 0
            cboTX_DELAY_TIME_b.SelectedIndex = tmp
            '
            tmp = GetWord(&H13C)
            If tmp >= cboDROP_CTCSS_TIME_b.Items.Count Then tmp = 0
            cboDROP_CTCSS_TIME_b.SelectedIndex = tmp
            '
            tmp = GetWord(&H13E)
            If tmp >= cboTX_TIMEOUT.Items.Count Then tmp = 0
            cboTX_TIMEOUT.SelectedIndex = tmp
            '
            tmp = GetByte(&H140)
            ' The stored divider becomes an index again: 128 gives 1 and 64 gives 0. A zero-filled
            ' image gives 0, which selects the 64 entry.
            If tmp = 128 Then tmp = 1
            If tmp = 64 Then tmp = 0
            If tmp >= cboDivider.Items.Count Then tmp = 0
            cboDivider.SelectedIndex = tmp
            '
            tmp = GetByte(&H141)
            If tmp >= cboBand_b.Items.Count Then tmp = 0
            cboBand_b.SelectedIndex = tmp
            '
            Me.txtDCS_OPEN_b.Text = GetByte(&H142)
            ' The bytes are shown as decimal text, which PackEE5X converts back with CByte.
            Me.txtDCS_MAX_b.Text = GetByte(&H143)

            ' Frequency Options...skip
            '
            tmp = GetByte(&H146)
            If tmp >= cboINACT_TIME.Items.Count Then tmp = 0
            cboINACT_TIME.SelectedIndex = tmp
            '
            tmp = GetByte(&H147)
            If tmp >= cboCALLSIGN_INHIBIT_TIME_b.Items.Count Then tmp = 0
            cboCALLSIGN_INHIBIT_TIME_b.SelectedIndex = tmp

            ' Words are shown as decimal text and read back by PackEE5X with CInt.
            Me.txtToneFreq_b.Text = GetWord(&H148)
            '
            Me.txtToneDur0.Text = GetWord(&H14A)
            Me.txtToneDur1.Text = GetWord(&H14C)
            Me.txtToneDur2.Text = GetWord(&H14E)

            ' The full 20-byte fields are read, so the zero bytes after a shorter message come
            ' back as Chr(0) characters in the box.
            Me.txtBeacon0.Text = GetString(&H3CB, 20)
            Me.txtBeacon1.Text = GetString(&H3DF, 20)
            Me.txtCharRXClose.Text = GetString(&H3F3, 1)
            '
            If GetByte(&H3C8) = 1 Then Me.chkCharRXClose.Checked = True Else Me.chkCharRXClose.Checked = False
            '
            If GetByte(&H3C9) = 1 Then Me.chkKeydownText.Checked = True Else Me.chkKeydownText.Checked = False
            '
            tmp = GetByte(&H3CA)
            If tmp >= cboBEACON_TIME.Items.Count Then tmp = 0
            cboBEACON_TIME.SelectedIndex = tmp
            '
            If GetByte(&H3F4) = 1 Then Me.chkReduceLevel.Checked = True Else Me.chkReduceLevel.Checked = False
            '
            If GetByte(&H3F5) = 1 Then Me.chkBeaconCTCSS.Checked = True Else Me.chkBeaconCTCSS.Checked = False
            '
            If GetByte(&H40B) = 1 Then Me.chkRemoteControl.Checked = True Else Me.chkRemoteControl.Checked = False
            '
            GetKF510XChan_b()
            ' LoadFreqs_b only shows KF510XChan_b, so it must follow GetKF510XChan_b. The divider
            ' and band boxes are set earlier because GetKF510XChan_b reads them.
            LoadFreqs_b()
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Public Sub KF510BStartup()
        '
        Dim i As Integer
        '
        Try
            '
            ReDim XPer_b.Port(30)
            ' ReDim (n) gives n + 1 elements, 0 to n, and drops the previous contents of these
            ' arrays.
            ReDim XPer_b.DISPLAY(2)
            ReDim XPer_b.CONTROL_DEFAULT(32)
            ReDim XPer_b.POWER_SETTINGS(51)
            ReDim XPer_b.CODEC(10)
            ReDim XPer_b.GPS_CODE(10)
            ReDim XPer_b.TX_FORWARD(34)
            ReDim XPer_b.Channels(128)
            ReDim XPer_b.VOTE(9)
            ReDim XPer_b.REPEATER_TONES(32)
            ReDim XPer_b.PASSWORD(6)
            '
            EE5X = ""
            ' 8192 characters is 4096 bytes. PackEE5X rebuilds the image at the same length.
            EE5X = EE5X.PadRight(8192, "0")
            '
            cboDivider.SelectedIndex = 1
            '
            cboBand_b.Items.Clear()

            ' KF510IFInfo is read from 1, so band box index i holds entry i + 1; the frequency
            ' code therefore adds 1 to cboBand_b.SelectedIndex.
            For i = 1 To MaxKF510IFInfo
                '
                cboBand_b.Items.Add(KF510IFInfo(i).Band)
            Next

            cboBand_b.SelectedIndex = 0
            '
            cboChanBW_b.Items.Clear()
            ' Index 0 is 25kHz and index 1 is 12.5kHz; EncodeFreqs_b sets Feature2 bit &H10 only
            ' for index 0.
            cboChanBW_b.Items.Add("25kHz")
            cboChanBW_b.Items.Add("12.5kHz")
            '
            cboRefBW_b.Items.Clear()
            ' This order must match the reference Select Case in EncodeFreqs_b and the &HC0
            ' decode in GetKF510XChan_b.
            cboRefBW_b.Items.Add("5kHz")
            cboRefBW_b.Items.Add("6.25kHz")
            cboRefBW_b.Items.Add("10kHz")
            cboRefBW_b.Items.Add("12.5kHz")
            '
            cboChanBW_b.SelectedIndex = 1
            ' These defaults apply before any image is read: 12.5kHz channel bandwidth and the
            ' 12.5kHz reference, which EncodeFreqs_b maps to 960.
            cboRefBW_b.SelectedIndex = 3
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
    End Sub
    '
    Private Sub LoadFreqs_b()
        '
        Try
            '
            txtTXFreq0_b.Text = KF510XChan_b(0).TXFreq
            ' The decoded values are shown as they are, with RX already less the IF offset.
            txtRXFreq0_b.Text = KF510XChan_b(0).RXFreq
            ' Both spacing boxes are set for channel 0 and then again for channel 1 below, so
            ' channel 1's values remain shown.
            cboRefBW_b.SelectedIndex = KF510XChan_b(0).ChannelSpace
            cboChanBW_b.SelectedIndex = KF510XChan_b(0).BW

            ' ToneLookup, indexed by the stored code, gives the box index. A position outside the
            ' box's items throws, and the Catch skips the remaining lines.
            cboTXTone0_b.SelectedIndex = ToneLookup(KF510XChan_b(0).TXTone)
            cboRXTone0_b.SelectedIndex = ToneLookup(KF510XChan_b(0).RXTone)

            ' Only channel 0's Feature2 drives these checkboxes: &H20 sets chkRXBPF2 and &H2 sets
            ' chkCompander. Nonzero results count as True.
            If KF510XChan_b(0).Feature2 And &H20 Then

                chkRXBPF2.Checked = True
            Else
                chkRXBPF2.Checked = False
            End If
            '
            If KF510XChan_b(0).Feature2 And &H2 Then
                chkCompander.Checked = True
            Else
                chkCompander.Checked = False
            End If

            txtTXFreq1_b.Text = KF510XChan_b(1).TXFreq
            txtRXFreq1_b.Text = KF510XChan_b(1).RXFreq
            cboRefBW_b.SelectedIndex = KF510XChan_b(1).ChannelSpace
            cboChanBW_b.SelectedIndex = KF510XChan_b(1).BW

            cboTXTone1_b.SelectedIndex = ToneLookup(KF510XChan_b(1).TXTone)
            cboRXTone1_b.SelectedIndex = ToneLookup(KF510XChan_b(1).RXTone)
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            Err.Clear()
            '
        End Try
        '
    End Sub
    '
    Public Function EncodeFreqs_b() As Boolean
        '
        Dim steps As Double
        Dim nValue As Double
        Dim bandIFOffset As Double
        '
        Dim feature2 As Integer
        Dim Reference As Double
        Dim ChannelSpace As Integer
        ' Divider stays 0 with no cboDivider selection; the integer division below then throws,
        ' and the function returns False through the Catch.
        Dim Divider As Integer

        ' Reference is the divisor of 12 that sets the step, and ChannelSpace is that choice
        ' already placed in Feature2's top two bits. Index 2, for example, gives a step of 12 /
        ' 1200 = 0.01 and bits &H80.
        Try
            '
            Select Case cboRefBW_b.SelectedIndex
                Case 0
                    Reference = 2400
                    ChannelSpace = 0
                Case 1
                    Reference = 1920
                    ChannelSpace = &H40
                Case 2
                    Reference = 1200
                    ChannelSpace = &H80
                Case 3
                    Reference = 960
                    ChannelSpace = &HC0
            End Select
            '
            Select Case cboDivider.SelectedIndex
                Case 0
                    Divider = 64
                Case 1
                    Divider = 128
            End Select
            '
            If IsNumeric(Me.txtTXFreq0_b.Text) And IsNumeric(txtRXFreq0_b.Text) And IsNumeric(txtTXFreq1_b.Text) And IsNumeric(txtRXFreq1_b.Text) Then
                '
                KF510XChan_b(0).BW = cboChanBW_b.SelectedIndex
                ' One bandwidth choice applies to both channels.
                KF510XChan_b(1).BW = cboChanBW_b.SelectedIndex

                ' Get Frequencies
                ' Get the IF Offset information from the Band (actually baseband) selection
                bandIFOffset = CDbl(KF510IFInfo(cboBand_b.SelectedIndex + 1).Freq)
                '
                KF510XChan_b(0).TXFreq = CDbl(txtTXFreq0_b.Text)
                KF510XChan_b(0).RXFreq = CDbl(txtRXFreq0_b.Text)

                ' steps is the frequency in reference steps, e.g. 145.000 / 0.005 = 29000.
                steps = (KF510XChan_b(0).TXFreq) / (12 / Reference)

                ' N is the whole number of Divider blocks in steps, and A is the remainder: with
                ' Divider 64, 29000 \ 64 = 453 (&H1C5) and A = 29000 - 453 * 64 = 8. CLng rounds a
                ' fractional steps value first, and Hex rounds the remainder.
                nValue = CLng(steps) \ Divider
                KF510XChan_b(0).TX_N = Microsoft.VisualBasic.Right("0000" & Hex(nValue), 4)
                KF510XChan_b(0).TX_A = Microsoft.VisualBasic.Right("00" & Hex(steps - (nValue * Divider)), 2)

                ' The receive value is encoded with the band IF offset added, which
                ' GetKF510XChan_b subtracts again.
                steps = (KF510XChan_b(0).RXFreq + bandIFOffset) / (12 / Reference)

                nValue = CLng(steps) \ Divider
                KF510XChan_b(0).RX_N = Microsoft.VisualBasic.Right("0000" & Hex(nValue), 4)
                KF510XChan_b(0).RX_A = Microsoft.VisualBasic.Right("00" & Hex(steps - (nValue * Divider)), 2)
                '
                KF510XChan_b(1).TXFreq = CDbl(txtTXFreq1_b.Text)
                KF510XChan_b(1).RXFreq = CDbl(txtRXFreq1_b.Text)

                steps = (KF510XChan_b(1).TXFreq) / (12 / Reference)

                nValue = CLng(steps) \ Divider
                KF510XChan_b(1).TX_N = Microsoft.VisualBasic.Right("0000" & Hex(nValue), 4)
                KF510XChan_b(1).TX_A = Microsoft.VisualBasic.Right("00" & Hex(steps - (nValue * Divider)), 2)

                steps = (KF510XChan_b(1).RXFreq + bandIFOffset) / (12 / Reference)

                nValue = CLng(steps) \ Divider
                KF510XChan_b(1).RX_N = Microsoft.VisualBasic.Right("0000" & Hex(nValue), 4)
                KF510XChan_b(1).RX_A = Microsoft.VisualBasic.Right("00" & Hex(steps - (nValue * Divider)), 2)
                '
                feature2 = 0
                ' Feature2 is built from separate bits: &H20 and &H2 from the checkboxes, &H10 for
                ' 25kHz bandwidth, and the top two bits from ChannelSpace. Compander on, 12.5kHz
                ' bandwidth and the 6.25kHz reference give &H2 + &H40 = &H42.
                If chkRXBPF2.Checked Then
                    feature2 = feature2 + &H20
                Else

                End If
                '
                If chkCompander.Checked Then
                    feature2 = feature2 + &H2
                Else

                End If
                '
                If cboChanBW_b.SelectedIndex = 0 Then
                    feature2 = feature2 + &H10
                Else

                End If
                feature2 = feature2 + ChannelSpace
                '
                KF510XChan_b(0).Feature1 = 0
                ' Both channels get the same feature bits, and Feature1 is written as 0.
                KF510XChan_b(0).Feature2 = feature2
                KF510XChan_b(1).Feature1 = 0
                KF510XChan_b(1).Feature2 = feature2
                '
                KF510XChan_b(0).TXTone = CTCSSDCSToneLookup(cboTXTone0_b.SelectedIndex)

                ' CTCSSDCSToneLookup maps a box position to the code that StoreKF510XChan_b
                ' writes; LoadFreqs_b goes back through ToneLookup.
                KF510XChan_b(0).RXTone = CTCSSDCSToneLookup(cboRXTone0_b.SelectedIndex)

                KF510XChan_b(1).TXTone = CTCSSDCSToneLookup(cboTXTone1_b.SelectedIndex)

                KF510XChan_b(1).RXTone = CTCSSDCSToneLookup(cboRXTone1_b.SelectedIndex)
                '
                Return True
                '
            Else
                '
                Return False
                '
            End If
            '
        Catch ex As Exception
            '
            GetExceptionInfo(ex, "")
            ' After a reported exception the function falls through and returns its default,
            ' False.
            Err.Clear()
            '
        End Try
        '
    End Function

    ''' <summary>
    ''' The selection is read only when EncodeFreqs_b runs, so nothing happens on change.
    ''' </summary>
    Private Sub cboTXTone1_b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTXTone1_b.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The box is read only when PackEE5X runs, so nothing happens on change.
    ''' </summary>
    Private Sub chkCharRXClose_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCharRXClose.CheckedChanged

    End Sub
End Class
