' Edits the 256-channel table and the global settings for a radio programmer. The radio's memory
' image is kept as a hex string in EE4, where byte n sits at characters 2n + 1 and 2n + 2. Grid
' flPMR holds one row per channel, with cell Tags carrying combo indices and checkbox states.
' CalculatePMR turns a row into hex N and A values, feature bits and a name in PMRChannels and
' Dial4000, and PackEE42 then writes those and the settings controls into a fresh EE4 through the
' Store helpers. UnpackEE42 reverses that layout, and UnPackEE4 reads the wider image that
' cmdImportKM4000_Click loads; each rebuilds the grid through flPMRLoad.
Imports Key_Programmer_MDI.functions
Imports Key_Programmer_MDI.vars
Imports System.Math

''' <summary>
''' EE4, PMRChannels, Dial4000, PMRMuteValue, flPMR4000Loading, ToneInfo and the IF tables are
''' declared outside this class and are only read and written here.
''' </summary>
Public Class frmProgKM4000


    ''' <summary>
    ''' Gives the grid its licence key before any other grid call, then sizes the form and builds
    ''' the empty channel table. Any exception is logged by GetExceptionInfo and swallowed, so the
    ''' handler never throws.
    ''' </summary>
    Private Sub frmProgKM4000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            tcKM4000.SelectedTab = tcKM4000.TabPages.Item("PMR")
            flPMR.LicenseKey = MSTGridLicenceKey
            formShow()
            flpmrset()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Pins the form at (0, 30), just below the parent's top edge, and sizes it from MDIParent1,
    ''' taking 100 off the parent's height.
    ''' </summary>
    Public Sub formShow()
        Try
            Me.Location = New System.Drawing.Point(0, 30)
            Me.Width = MDIParent1.Width
            Me.Height = MDIParent1.Height - 100
            Me.Show()
            Me.Visible = True
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try

    End Sub
    ''' <summary>
    ''' StartupKM4000 catches its own exceptions, so ShortRow is reset to -1 even when that step
    ''' fails part-way.
    ''' </summary>
    Public Sub KM4000Startup()
        Try


            StartupKM4000()

            ShortRow = -1

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds flPMR from scratch: 257 rows give a header row plus one row per channel, so channel
    ''' Ch lives in row Ch + 1 everywhere else in the form. Redraw stays off until the end. Every
    ''' channel row ends with In Use 'False' and its tone and scan-type cells at Tag 0, showing list
    ''' entry 0; frequencies, names and the other checkboxes are left blank.
    ''' </summary>
    Public Sub flpmrset()
        Try
            flPMR.AutoRedraw = False

            ' Clears with the old size before ColCount and RowCount change, so contents from a
            ' previous load do not survive.
            flPMR.Range(0, 0, flPMR.RowCount - 1, flPMR.ColCount - 1).Clear()

            flPMR.ColCount = 12
            flPMR.RowCount = 257
            flPMR.FixedCols = 1
            flPMR.FixedRows = 1
            flPMR.Editable = True
            flPMR.ScrollBars = MstGrid.ScrollBars.Vertical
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

            ' Row headers show 1 to 256, one more than the 0-based channel index used by
            ' CalculatePMR and PMRChannels.
            For i = 1 To 256
                flPMR.Cell(i, 0).Text = CStr(i)
            Next

            flPMR.ComboBox(PMR_COL.TXTone).Clear()
            flPMR.ComboBox(PMR_COL.RXTone).Clear()

            flPMR.ComboBox(PMR_COL.ScanType).Clear()

            ' Entry 1 of ToneInfo is always kept and later entries only when not '0', so a combo
            ' ListIndex counts kept entries and equals i - 1 only while no earlier entry was
            ' skipped. ToneInfo and Maxtones must be filled before this runs, and the tone Tag and
            ' the stored tone byte are this ListIndex.
            For i = 1 To Maxtones
                If i = 1 Or (i > 1 And ToneInfo(i) <> "0") Then
                    flPMR.ComboBox(PMR_COL.TXTone).AddItem(ToneInfo(i), -1)
                    flPMR.ComboBox(PMR_COL.RXTone).AddItem(ToneInfo(i), -1)
                End If
            Next


            ' The list order fixes the scan-type Tag codes used elsewhere: 0 blank, 1 'Hold', 2
            ' 'Drop'.
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("", -1)
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("Hold", -1)
            flPMR.ComboBox(PMR_COL.ScanType).AddItem("Drop", -1)

            flPMR.ComboBox(PMR_COL.TXTone).ListIndex = 0
            flPMR.ComboBox(PMR_COL.RXTone).ListIndex = 0
            flPMR.ComboBox(PMR_COL.ScanType).ListIndex = 0

            ' Runs after the combo lists are filled, because each cell's Text is looked up from
            ' List(Tag).
            For i = 1 To 256

                flPMR.Cell(i, PMR_COL.InUse).Text = "False"


                flPMR.Cell(i, PMR_COL.TXTone).Tag = 0
                flPMR.Cell(i, PMR_COL.TXTone).Text = flPMR.ComboBox(PMR_COL.TXTone).List(flPMR.Cell(i, PMR_COL.TXTone).Tag)

                flPMR.Cell(i, PMR_COL.RXTone).Tag = 0

                flPMR.Cell(i, PMR_COL.RXTone).Text = flPMR.ComboBox(PMR_COL.RXTone).List(flPMR.Cell(i, PMR_COL.RXTone).Tag)

                flPMR.Cell(i, PMR_COL.ScanType).Tag = 0
                flPMR.Cell(i, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(i, PMR_COL.ScanType).Tag)

            Next i
            flPMR.AutoRedraw = True

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to defaults. EE4 becomes 8192 '0' characters, i.e. 4096 zero bytes; the
    ''' band list is refilled; Ref and Divider get 1024 and 32; and the three numeric combos get
    ''' their items before flpmrset clears the grid.
    ''' </summary>
    Public Sub StartupKM4000()
        Try

            EE4 = ""
            EE4 = EE4.PadRight(8192, "0")

            cboBand4000.Items.Clear()

            ' Band names come from KM3000IFInfo entries 1 to MaxKM3000IFInfo, so combo index k
            ' pairs with entry k + 1. CalculatePMR and the unpack routines look up KM4000IFInfo
            ' with the same +1 offset.
            For i = 1 To MaxKM3000IFInfo

                cboBand4000.Items.Add(KM3000IFInfo(i).Band)
            Next

            txtRef_4000.Text = "1024"
            txtDivider_4000.Text = "32"


            cboPMR0.Items.Clear()
            cboPMR2.Items.Clear()
            ' Items run '1' to '10'. Index 4 selects '5', the same fallback the unpack routines
            ' use for an out-of-range stored index.
            For i = 1 To 10
                cboPMR0.Items.Add(CStr(i))
                cboPMR2.Items.Add(CStr(i))
            Next
            cboPMR0.SelectedIndex = 4
            cboPMR2.SelectedIndex = 4

            cboPMR1.Items.Clear()
            ' Items are i / 10, so the list runs 0.1 to 1 and index 4 is 0.5. PackEE42 stores the
            ' index, not the value.
            For i = 1 To 10
                cboPMR1.Items.Add(CStr(i / 10))
            Next
            cboPMR1.SelectedIndex = 4

            flpmrset()

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Sets or clears one bit of the byte at Addr and leaves the other bits as they were. The mask
    ''' 2 ^ Bitnum is built by doubling. Example: stored '05', Bitnum 1, Value True gives mask 2,
    ''' then 5 Or 2 = 7, written back as '07'. Clearing uses 255 - mask, so the result stays within
    ''' two hex digits.
    ''' </summary>
    Private Sub StoreBit(ByVal Addr As Long, ByVal Bitnum As Integer, ByVal Value As Boolean)
        Try
            Dim Data As Integer

            Data = CInt("&h" & Mid$(EE4, 1 + (Addr * 2), 2))
            Dim tempVal As Integer = 1
            If Bitnum <> 0 Then
                For i = 0 To Bitnum - 1
                    tempVal = tempVal * 2
                Next
            End If
            If (Value) Then
                Data = Data Or tempVal
            Else
                tempVal = 255 - tempVal
                Data = Data And tempVal
            End If
            Mid$(EE4, 1 + (Addr * 2), 2) = Strings.Right("00" & Hex(Data), 2)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the whole byte at Addr equals 1. Any other value, including 3 or
    ''' &amp;H81, gives False, and a read error leaves the initial False.
    ''' </summary>
    Private Function GetBit(ByVal Addr As Long) As Boolean
        GetBit = False
        Try
            Dim Data As Integer

            Data = CInt("&h" & Mid$(EE4, 1 + (Addr * 2), 2))
            If (Data = 1) Then
                GetBit = True
            Else
                GetBit = False
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Writes Value as two hex digits at Addr, after clamping anything over 255 to 255. A negative
    ''' value is not clamped: Hex of -1 is 'FFFFFFFF' and Right-2 keeps 'FF', so an unselected combo
    ''' (SelectedIndex -1) stores FF.
    ''' </summary>
    Private Sub StoreByte(ByVal Addr As Long, ByVal Value As Integer)
        Try
            If (Value > 255) Then Value = 255
            Mid$(EE4, 1 + (Addr * 2), 2) = Strings.Right("00" & Hex(Value), 2)

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Parses the two hex digits at Addr. A non-hex pair throws inside the Try, is logged, and the
    ''' function returns 0.
    ''' </summary>
    Private Function GetByte(ByVal Addr As Long) As Byte
        GetByte = 0
        Try
            GetByte = CInt("&h" & Mid$(EE4, 1 + (Addr * 2), 2))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Writes a 16-bit value big-endian, high byte at Addr and low byte at Addr + 1, after clamping
    ''' to 65535. Example: 1024 is Hex '400', padded to '0400', so byte Addr holds 04 and Addr + 1
    ''' holds 00.
    ''' </summary>
    Private Sub StoreWord(ByVal Addr As Long, ByVal Value As Long)
        Try
            If (Value > 65535) Then Value = 65535
            Mid$(EE4, 1 + (Addr * 2), 4) = Strings.Right("0000" & Hex(Value), 4)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Writes four bytes big-endian from Addr with no clamp. Right-8 keeps only the low 32 bits of
    ''' the hex text.
    ''' </summary>
    Private Sub StoreLong(ByVal Addr As Long, ByVal Value As Long)
        Try
            Mid$(EE4, 1 + (Addr * 2), 8) = Strings.Right("00000000" & Hex(Value), 8)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Reverses StoreWord by taking the first byte times 256 plus the second, so '0400' reads back
    ''' as 4 * 256 + 0 = 1024.
    ''' </summary>
    Private Function GetWord(ByVal Addr As Long) As Integer
        GetWord = 0
        Try
            GetWord = CInt("&h" & Mid$(EE4, 1 + (Addr * 2), 2)) * 256
            GetWord = GetWord + CInt("&h" & Mid$(EE4, 1 + (Addr * 2) + 2, 2))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Reverses StoreLong by weighting the four bytes from Addr by 256 ^ 3, 256 ^ 2, 256 and 1.
    ''' </summary>
    Private Function GetLong(ByVal Addr As Long) As Long
        GetLong = 0
        Try
            GetLong = (CInt("&h" & Mid$(EE4, 1 + (Addr * 2), 2)) * 256 * 256) * 256
            GetLong = GetLong + (CInt("&h" & Mid$(EE4, 1 + (Addr * 2) + 2, 2)) * 256) * 256
            GetLong = GetLong + (CInt("&h" & Mid$(EE4, 1 + (Addr * 2) + 4, 2)) * 256)
            GetLong = GetLong + (CInt("&h" & Mid$(EE4, 1 + (Addr * 2) + 6, 2)))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Encodes Length characters as two hex digits each, so the field takes Length bytes and 2 *
    ''' Length characters of EE4. Value needs at least Length characters: Asc of the empty string
    ''' past its end throws and the whole write is skipped. Callers pad with spaces for that reason.
    ''' </summary>
    Private Sub StoreString(ByVal Addr As Long, ByVal Value As String, ByVal Length As Integer)
        Try
            Dim Disp As String
            Dim i As Integer

            Disp = ""
            For i = 1 To Length
                Disp = Disp & Strings.Right("00" & Hex(Asc(Mid$(Value, i, 1))), 2)
            Next
            Mid$(EE4, 1 + (Addr * 2), Length * 2) = Disp
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Copies Value into EE4 without hex encoding, so Length counts characters, not bytes. Length 8
    ''' fills four byte slots from Addr.
    ''' </summary>
    Private Sub StorePhone(ByVal Addr As Long, ByVal Value As String, ByVal Length As Integer)
        Try
            Mid$(EE4, 1 + (Addr * 2), Length) = Value
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Hex-encodes the first six characters of Value into the first twelve characters of a copy of
    ''' it, then writes Length characters of that copy at Addr. Value needs at least twelve
    ''' characters so all six pairs fit in the copy; characters after the twelfth are written
    ''' unencoded.
    ''' </summary>
    Private Sub StoreOpenInfo(ByVal Addr As Long, ByVal Value As String, ByVal Length As Integer)
        Try
            Dim Disp As String

            Disp = Value
            Debug.Print(Hex(Asc(Mid$(Value, 1, 1))))
            Mid$(Disp, 1, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 1, 1))), 2)
            Mid$(Disp, 3, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 2, 1))), 2)
            Mid$(Disp, 5, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 3, 1))), 2)
            Mid$(Disp, 7, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 4, 1))), 2)
            Mid$(Disp, 9, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 5, 1))), 2)
            Mid$(Disp, 11, 2) = Strings.Right("00" & Hex(Asc(Mid$(Value, 6, 1))), 2)
            Mid$(EE4, 1 + (Addr * 2), Length) = Disp
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Returns Length raw characters from Addr, the counterpart of StorePhone. On error the result
    ''' stays Nothing.
    ''' </summary>
    Private Function GetPhone(ByVal Addr As Long, ByVal Length As Integer) As String
        Try
            GetPhone = Mid$(EE4, 1 + (Addr * 2), Length)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Reverses StoreOpenInfo on the first six bytes. Step k reads the hex pair at characters 2k -
    ''' 1 and 2k and writes character k. Because k is never right of that pair, no pair is
    ''' overwritten before it is read. The first six characters come back decoded and the rest stay
    ''' as stored text.
    ''' </summary>
    Private Function GetOpenInfo(ByVal Addr As Long, ByVal Length As Integer) As String
        Try
            Dim st As String
            st = Mid$(EE4, 1 + (Addr * 2), Length)
            Mid$(st, 1, 1) = Chr(CInt("&h" & Mid$(st, 1, 2)))
            Mid$(st, 2, 1) = Chr(CInt("&h" & Mid$(st, 3, 2)))
            Mid$(st, 3, 1) = Chr(CInt("&h" & Mid$(st, 5, 2)))
            Mid$(st, 4, 1) = Chr(CInt("&h" & Mid$(st, 7, 2)))
            Mid$(st, 5, 1) = Chr(CInt("&h" & Mid$(st, 9, 2)))
            Mid$(st, 6, 1) = Chr(CInt("&h" & Mid$(st, 11, 2)))
            GetOpenInfo = st
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Reverses StoreString: it reads 2 * Length characters from Addr and turns each hex pair back
    ''' into one character. A 10-byte name therefore yields a 10-character string, trailing spaces
    ''' included.
    ''' </summary>
    Private Function GetString(ByVal Addr As Long, ByVal Length As Integer) As String
        Try
            Dim i As Integer
            Dim Disp, Disp2 As String

            Disp = ""
            Disp2 = Mid$(EE4, 1 + (Addr * 2), Length * 2)
            For i = 1 To Length * 2 Step 2
                Disp = Disp & Chr(CInt("&h" & Mid$(Disp2, i, 2)))
            Next
            GetString = Disp

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Converts grid row Ch + 1 into the PMRChannels(Ch) record and the Dial4000(Ch) name. It
    ''' refuses to run without a non-zero reference, a non-zero divider and a selected band. When
    ''' either frequency is not numeric it shows a message and changes nothing. PackEE42 calls it
    ''' once per in-use row, so one bad setting can raise a message for each row.
    ''' </summary>
    Public Sub CalculatePMR(ByVal Ch As Integer)
        Try
            Dim feature1, feature2 As Integer
            Dim Steps, NValue As Double
            Dim Ref, Div As Integer
            Dim rx_string As String
            Dim tx_string As String

            tx_string = ""
            rx_string = ""

            ' Val of empty or non-numeric text is 0, so a blank box hits these guards too.
            If Val(txtRef_4000.Text) = 0 Then
                MsgBox("Value not set", MsgBoxStyle.OkOnly, "Reference")
                Exit Sub
            End If

            If Val(txtDivider_4000.Text) = 0 Then
                MsgBox("Value not set", MsgBoxStyle.OkOnly, "Divider")
                Exit Sub
            End If

            If cboBand4000.SelectedIndex < 0 Then
                MsgBox("Value not set", MsgBoxStyle.OkOnly, "Band")
                Exit Sub
            End If

            ' Ref is taken from the text by implicit conversion. The step size used below is 12.8
            ' / Ref, which is 0.0125 with the default 1024.
            Ref = txtRef_4000.Text
            Div = CInt(txtDivider_4000.Text)
            tx_string = flPMR.Cell(Ch + 1, PMR_COL.TXFreq).Text
            rx_string = flPMR.Cell(Ch + 1, PMR_COL.RXFreq).Text

            If IsNumeric(tx_string) And IsNumeric(rx_string) Then
                ' The receive side adds the band's IF offset before dividing; UnpackEE42 and
                ' UnPackEE4 subtract it again.
                IFOffset2 = KM4000IFInfo(cboBand4000.SelectedIndex + 1).Freq
                PMRChannels(Ch).TXFreq = Val(tx_string)
                PMRChannels(Ch).RXFreq = Val(rx_string)
                ' Steps counts steps of 12.8 / Ref from zero. The \ operator rounds Steps to a
                ' whole number before dividing by 32, so N is the quotient and A the remainder,
                ' written as four and two hex digits.
                Steps = (PMRChannels(Ch).RXFreq + IFOffset2) / (12.8 / Ref)
                NValue = Steps \ 32
                PMRChannels(Ch).RX_N2 = Strings.Right("0000" & Hex(NValue), 4)
                PMRChannels(Ch).RX_A2 = Strings.Right("00" & Hex(Steps - (NValue * 32)), 2)
                ' Example with the default Ref 1024 and TX 150: Steps = 150 / 0.0125 = 12000, N =
                ' 12000 \ 32 = 375 = '0177', and A = 12000 - 375 * 32 = 0 = '00'. The unpack
                ' routines rebuild 375 * 0.0125 * 32 + 0 = 150.
                Steps = PMRChannels(Ch).TXFreq / (12.8 / Ref)
                NValue = Steps \ 32
                PMRChannels(Ch).TX_N2 = Strings.Right("0000" & Hex(NValue), 4)
                PMRChannels(Ch).TX_A2 = Strings.Right("00" & Hex(Steps - (NValue * 32)), 2)

                'feature 1

                feature1 = 0
                feature2 = 0

                ' Bit &H80 marks the channel as in use and is always set here; flPMRLoad shows
                ' only rows whose Feature1 has it. Scan adds bit 1, and only with Scan checked
                ' does the type add 2 for Hold or 4 for Drop. Scan with Hold gives 128 + 1 + 2 =
                ' &H83.
                feature1 = feature1 + 128
                If (flPMR.Cell(Ch + 1, PMR_COL.Scan).Text = "True") Then
                    feature1 = feature1 + 1
                    If (flPMR.Cell(Ch + 1, PMR_COL.ScanType).Text = "Hold") Then feature1 = feature1 + 2
                    If (flPMR.Cell(Ch + 1, PMR_COL.ScanType).Text = "Drop") Then feature1 = feature1 + 4
                End If
                'feature 2
                If (flPMR.Cell(Ch + 1, PMR_COL.TXInv).Text = "True") Then feature2 = feature2 + 8
                If (flPMR.Cell(Ch + 1, PMR_COL.RXInv).Text = "True") Then feature2 = feature2 + 4
                If (flPMR.Cell(Ch + 1, PMR_COL.TXPwr).Text = "True") Then feature2 = feature2 + 1

                ' Feature2 collects TX tone invert as 8, RX tone invert as 4 and TX power as 1,
                ' the same masks flPMRLoad tests.
                PMRChannels(Ch).Feature1 = feature1
                PMRChannels(Ch).Feature2 = feature2

                ' Tones are stored as the combo list index held in the cell Tag, not as the tone
                ' text.
                PMRChannels(Ch).TXTone = flPMR.Cell(Ch + 1, PMR_COL.TXTone).Tag

                PMRChannels(Ch).RXTone = flPMR.Cell(Ch + 1, PMR_COL.RXTone).Tag

                ' Names are cut to 10 characters, the width of the name field the pack routine
                ' writes.
                Dial4000(Ch).DISPLAY = Strings.Left(flPMR.Cell(Ch + 1, PMR_COL.ChanName).Text, 10)
            Else
                MsgBox("Incorrect Values Set", MsgBoxStyle.OkOnly, "Frequency")
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try


    End Sub

    Private Sub flPMR_CellMouseUp(ByVal sender As System.Object, ByVal e As MstGrid.CellMouseEventArgs) Handles flPMR.CellMouseUp
        Try
            Dim OpenBand As String

            OpenBand = flPMR.Cell(e.Row, e.Col).Tag
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps each cell's Tag in step with its Text after an edit. flPMRLoad sets flPMR4000Loading
    ''' while filling rows, so the handler returns at once during a load; header-row changes are
    ''' ignored.
    ''' </summary>
    Private Sub flPMR_CellValueChanged(sender As Object, e As MstGrid.CellEventArgs) Handles flPMR.CellValueChanged
        If flPMR4000Loading Then Exit Sub
        Try
            If e.Row = 0 Then Exit Sub

            Select Case e.Col - 1
                Case 0
                Case 5
                Case 6
                Case 7
                Case 9
            End Select

            ' Cases are e.Col - 1. Grid columns 1, 6, 7 and 8 are treated as checkboxes, mirroring
            ' 'True' into Tag 1 and anything else into 0, and column 9 as the scan-type combo.
            Select Case e.Col - 1
                Case 0
                    If (flPMR.Cell(e.Row, e.Col).Text = "True") Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If

                Case 5
                    If (flPMR.Cell(e.Row, e.Col).Text = "True") Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If

                Case 6
                    If (flPMR.Cell(e.Row, e.Col).Text = "True") Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                    End If

                ' Column 8 also drives the scan-type cell: checking it selects Tag 1, the 'Hold'
                ' entry, and unchecking it returns the cell to Tag 0, the blank entry, clearing
                ' any scan type.
                Case 7
                    If (flPMR.Cell(e.Row, e.Col).Text = "True") Then
                        flPMR.Cell(e.Row, e.Col).Tag = 1
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Tag = 1
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(e.Row, PMR_COL.ScanType).Tag)
                    Else
                        flPMR.Cell(e.Row, e.Col).Tag = 0
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Tag = 0
                        flPMR.Cell(e.Row, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(e.Row, PMR_COL.ScanType).Tag)
                    End If
                ' Maps scan-type text back to its list index: blank 0, 'Hold' 1, 'Drop' 2. Any
                ' other text leaves the Tag unchanged.
                Case 8
                    If (flPMR.Cell(e.Row, e.Col).Text = "") Then flPMR.Cell(e.Row, e.Col).Tag = 0
                    If (flPMR.Cell(e.Row, e.Col).Text = "Hold") Then flPMR.Cell(e.Row, e.Col).Tag = 1
                    If (flPMR.Cell(e.Row, e.Col).Text = "Drop") Then flPMR.Cell(e.Row, e.Col).Tag = 2
                Case 9
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub flPMR_ComboDropDown(sender As Object, e As MstGrid.CellEventArgs) Handles flPMR.ComboDropDown

    End Sub

    Private Sub flPMR_ComboDropDownClosed(sender As Object, e As MstGrid.CellEventArgs) Handles flPMR.ComboDropDownClosed

    End Sub
    ''' <summary>
    ''' Copies the chosen list index into the Tag of columns 4, 5 and 9, where e.Col - 4 is 0, 1 or
    ''' 5. CalculatePMR reads tone indices from cell Tags.
    ''' </summary>
    Private Sub flPMR_ComboSelectedIndexChanged(sender As Object, e As MstGrid.CellEventArgs) Handles flPMR.ComboSelectedIndexChanged
        Try
            Select Case e.Col - 4
                Case 0, 1, 5
                    flPMR.Cell(e.Row, e.Col).Tag = flPMR.ComboBox(e.Col).ListIndex
            End Select
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try

    End Sub

    Public Sub flPMRSave()

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from PMRChannels and Dial4000. flpmrset first resets every row to
    ''' defaults, then only channels whose Feature1 has bit &amp;H80 are filled, so cleared channels
    ''' stay blank. flPMR4000Loading is held True for the whole fill so CellValueChanged does not
    ''' react. Both the flag and AutoRedraw are restored after the Try blocks even if filling fails.
    ''' </summary>
    Public Sub flPMRLoad()
        flPMR4000Loading = True
        Try

            Dim scanBits As Integer
            flpmrset()
            flPMR.AutoRedraw = False
            Try
                For ch = 0 To 255
                    If (PMRChannels(ch).Feature1 And &H80) <> 0 Then
                        flPMR.Cell(ch + 1, PMR_COL.InUse).Text = "True"

                        ' Str$ writes frequencies with a period decimal point, which Val in
                        ' CalculatePMR reads back.
                        flPMR.Cell(ch + 1, PMR_COL.TXFreq).Text = Trim$(Str$(PMRChannels(ch).TXFreq))

                        flPMR.Cell(ch + 1, PMR_COL.RXFreq).Text = Trim$(Str$(PMRChannels(ch).RXFreq))

                        ' Tag is set before Text because Text is looked up from the list entry at
                        ' that index.
                        flPMR.Cell(ch + 1, PMR_COL.TXTone).Tag = PMRChannels(ch).TXTone

                        flPMR.Cell(ch + 1, PMR_COL.RXTone).Tag = PMRChannels(ch).RXTone

                        flPMR.Cell(ch + 1, PMR_COL.TXTone).Text = flPMR.ComboBox(PMR_COL.TXTone).List(flPMR.Cell(ch + 1, PMR_COL.TXTone).Tag)

                        flPMR.Cell(ch + 1, PMR_COL.RXTone).Text = flPMR.ComboBox(PMR_COL.RXTone).List(flPMR.Cell(ch + 1, PMR_COL.RXTone).Tag)

                        If (PMRChannels(ch).Feature2 And &H8) <> 0 Then flPMR.Cell(ch + 1, PMR_COL.TXInv).Text = "True"

                        If (PMRChannels(ch).Feature2 And &H4) <> 0 Then flPMR.Cell(ch + 1, PMR_COL.RXInv).Text = "True"

                        If (PMRChannels(ch).Feature1 And &H1) <> 0 Then

                            flPMR.Cell(ch + 1, PMR_COL.Scan).Text = "True"
                            ' Bits 2 and 4 of Feature1 hold the scan type: 2 gives Hold (Tag 1)
                            ' and 4 gives Drop (Tag 2). Neither bit or both bits leave the blank
                            ' default from flpmrset. Example: &H83 And &H6 = 2, so Hold.
                            scanBits = (PMRChannels(ch).Feature1 And &H6)
                            If (scanBits = 2) Then
                                flPMR.Cell(ch + 1, PMR_COL.ScanType).Tag = 1

                                flPMR.Cell(ch + 1, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(ch + 1, PMR_COL.ScanType).Tag)

                            End If


                            If (scanBits = 4) Then
                                flPMR.Cell(ch + 1, PMR_COL.ScanType).Tag = 2

                                flPMR.Cell(ch + 1, PMR_COL.ScanType).Text = flPMR.ComboBox(PMR_COL.ScanType).List(flPMR.Cell(ch + 1, PMR_COL.ScanType).Tag)

                            End If
                        End If

                        If (PMRChannels(ch).Feature2 And &H1) <> 0 Then flPMR.Cell(ch + 1, PMR_COL.TXPwr).Text = "True"

                        flPMR.Cell(ch + 1, PMR_COL.ChanName).Text = Dial4000(ch).DISPLAY
                    End If
                Next

                flPMR.AutoRedraw = True
            Catch

                Err.Clear()
            End Try

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
        flPMR.AutoRedraw = True
        flPMR4000Loading = False
    End Sub

    Private Sub cmdSaveMute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveMute.Click
        Dim st As String
        ' STX "m" ETX, sent only with the port open and ProgMode = ProgNone.
        st = Chr(STX) & "m" & Chr(ETX)
        If MDIParent1.MSComm.PortOpen Then
            If ProgMode = ProgNone Then MDIParent1.MSComm.Output = st
        End If
    End Sub

    Private Sub cmdMuteInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMuteInc.Click
        Try

            ' Range 0–255 fits the two hex digits sent: 26 sends Chr(STX) & "M1A" & Chr(ETX). The
            ' value changes even when the port is closed or ProgMode is not ProgNone and nothing is sent.
            If PMRMuteValue < 255 Then
                PMRMuteValue = PMRMuteValue + 1
                lblPMRMuteLevel.Text = CStr(PMRMuteValue)

                Dim st As String

                st = Chr(STX) & "M" & Strings.Right("00" & Trim$(Hex(PMRMuteValue)), 2) & Chr(ETX)

                If MDIParent1.MSComm.PortOpen Then
                    If ProgMode = ProgNone Then MDIParent1.MSComm.Output = st
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdMuteInc with a floor of 0; a step down from 16 sends Chr(STX) &amp; "M0F" &amp;
    ''' Chr(ETX).
    ''' </summary>
    Private Sub cmdMuteDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMuteDec.Click
        Try

            If PMRMuteValue > 0 Then
                PMRMuteValue = PMRMuteValue - 1
                lblPMRMuteLevel.Text = CStr(PMRMuteValue)
                Dim st As String

                st = Chr(STX) & "M" & Strings.Right("00" & Trim$(Hex(PMRMuteValue)), 2) & Chr(ETX)

                If MDIParent1.MSComm.PortOpen Then
                    If ProgMode = ProgNone Then MDIParent1.MSComm.Output = st
                End If
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    Private Sub cmdCopyToKM3000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToKM3000.Click

        Try

            Copy4to3()


        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Builds a fresh EE4 from the grid and the settings controls. It first refreshes PMRChannels:
    ''' rows with In Use 'False' get zero frequencies, zero feature bytes and an empty name, and
    ''' other rows go through CalculatePMR. EE4 is then replaced by &amp;H4000 '0' characters, room
    ''' for 8192 zero bytes, so every address not stored below reads as 00.
    ''' </summary>
    Public Sub PackEE42()
        Dim i As Integer
        Dim rssiBox As TextBox


        Try

            For i = 0 To 255
                If flPMR.Cell(i + 1, PMR_COL.InUse).Text = "False" Then
                    PMRChannels(i).TXFreq = 0
                    PMRChannels(i).RXFreq = 0
                    PMRChannels(i).Feature1 = 0
                    PMRChannels(i).Feature2 = 0
                    Dial4000(i).DISPLAY = ""
                Else
                    CalculatePMR(i)
                End If
            Next i

            EE4 = StrDup(&H4000, "00")


            ' Settings block: band index at 16, reference word at 17-18, divider at 19, the two
            ' numeric combo indices at 20 and 21, RSSI values at 22-31, then flags and tone combo
            ' indices at 38-43. UnpackEE42 reads the same addresses.
            StoreByte(16, cboBand4000.SelectedIndex)
            ' Only the last four digits of the reference text are kept, so '12345' becomes 2345.
            ' The divider keeps its last two digits, so '128' is stored as 28.
            StoreWord(17, CInt(Strings.Right("0000" & Trim$(txtRef_4000.Text), 4)))
            StoreByte(19, Strings.Right("00" & Trim$(txtDivider_4000.Text), 2))
            StoreByte(20, cboPMR0.SelectedIndex)
            StoreByte(21, cboPMR1.SelectedIndex)

            ' RSSI boxes are found by name, txtRssi0 to txtRssi9 inside gbRSSI. If one is renamed
            ' or removed, the lookup returns nothing and the Catch skips the rest of the pack.
            For i = 0 To 9
                rssiBox = CType(gbRSSI.Controls("txtRssi" & i), TextBox)
                StoreByte(22 + i, Val(rssiBox.Text))
            Next

            ' checkboxes
            If chk23Digit.Checked Then
                StoreByte(38, 1)
            Else
                StoreByte(38, 0)
            End If
            StoreByte(39, cboPMR2.SelectedIndex)
            StoreByte(40, cboToneStartScan.SelectedIndex)
            StoreByte(41, cboToneStopScan.SelectedIndex)
            StoreByte(42, cboToneTXExpiry.SelectedIndex)
            StoreByte(43, cboToneChannelChange.SelectedIndex)

            ' With i = 1 the power-up text goes to bytes 64-79 and the fixed 'PROGRAM' text to
            ' 80-95, each padded with spaces to the 16 characters StoreString needs.
            i = 1
            StoreString(48 + (i * 16), Strings.Left(Trim$(txtPowerup.Text) & "                ", 16), 16)
            StoreString(64 + (i * 16), Strings.Left("PROGRAM" & "                ", 16), 16)

            ' Channel records are 10 bytes each from &HE00: RX A at +0, RX N word at +1, TX A at
            ' +3, TX N word at +4, TX tone at +6, RX tone at +7, Feature1 at +8 and Feature2 at
            ' +9. Channel 3 starts at &HE00 + 30 = &HE1E, and channel 255 ends at &H17FF, inside
            ' the 8192 bytes.
            For i = 0 To 255
                StoreByte(&HE00 + (i * 10), Val("&h" & PMRChannels(i).RX_A2))
                StoreWord(&HE01 + (i * 10), Val("&h" & PMRChannels(i).RX_N2))
                StoreByte(&HE03 + (i * 10), Val("&h" & PMRChannels(i).TX_A2))
                StoreWord(&HE04 + (i * 10), Val("&h" & PMRChannels(i).TX_N2))

                StoreByte(&HE06 + (i * 10), PMRChannels(i).TXTone)

                StoreByte(&HE07 + (i * 10), PMRChannels(i).RXTone)

                StoreByte(&HE08 + (i * 10), PMRChannels(i).Feature1)
                StoreByte(&HE09 + (i * 10), PMRChannels(i).Feature2)
                ' Names take 10 bytes each from &H400 and end at &HDFF, just before the channel
                ' records. Ten spaces are appended so StoreString always has 10 characters, and an
                ' empty name is written as blanks.
                If (Dial4000(i).DISPLAY = "") Then Dial4000(i).DISPLAY = "          "
                StoreString(&H400 + (i * 10), Dial4000(i).DISPLAY & "          ", 10)

            Next

            ' Prints the first six channel records as hex to the console; the image itself is not
            ' changed.
            For i = 0 To 5

                Console.WriteLine(i & " " & 1 + (&HE00 + (i * 10)) * 2 & " " & Mid(EE4, 1 + (&HE00 + (i * 10)) * 2, 20))

            Next

            ' Byte 44 takes the mute level the Inc/Dec buttons set.
            StoreByte(44, PMRMuteValue)
            ' cboExternalPower goes to 48, chkCTCSSDefeat to 49 and chkButtonSwap to 50, after the
            ' mute byte and before the power-up text at 64.
            ExtPowerMode = FromCBOByte(cboExternalPower)
            StoreByte(48, ExtPowerMode)
            If chkCTCSSDefeat.Checked Then
                StoreByte(49, 1)
            Else
                StoreByte(49, 0)
            End If
            StoreByte(50, CBGetByte(chkButtonSwap))

            Console.WriteLine(CStr(Len(EE4)))
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Reverses PackEE42 on the same addresses, then redraws the grid through flPMRLoad and fills
    ''' the mute and flag controls. Reference and band are read first because every channel's
    ''' frequency is recomputed from txtRef_4000 and the selected band's IF offset.
    ''' </summary>
    Public Sub UnpackEE42()


        Dim rssiBox As TextBox
        Dim i, b As Integer

        Try

            CBORange(cboBand4000, GetByte(16))
            txtRef_4000.Text = GetWord(17)
            txtDivider_4000.Text = GetByte(19)

            ' A stored index at or past the combo's item count falls back to a fixed default.
            ' GetByte never returns a negative, so the FF (255) written for an unselected combo
            ' also takes the fallback.
            b = GetByte(20)
            If b < cboPMR0.Items.Count Then
                cboPMR0.SelectedIndex = b
            Else
                cboPMR0.SelectedIndex = 4
            End If

            b = GetByte(21)
            If b < cboPMR1.Items.Count Then
                cboPMR1.SelectedIndex = b
            Else
                cboPMR1.SelectedIndex = 4
            End If

            For i = 0 To 9
                rssiBox = CType(gbRSSI.Controls("txtRssi" & i), TextBox)
                rssiBox.Text = CStr(GetByte(22 + i))
            Next

            ' checkboxes
            If (GetByte(38) = 1) Then
                chk23Digit.Checked = True
            Else
                chk23Digit.Checked = False
            End If

            b = GetByte(39)
            If b < cboPMR2.Items.Count Then
                cboPMR2.SelectedIndex = b
            Else
                cboPMR2.SelectedIndex = 4
            End If

            b = GetByte(40)
            If b < cboToneStartScan.Items.Count Then
                cboToneStartScan.SelectedIndex = b
            Else
                cboToneStartScan.SelectedIndex = 27
            End If

            b = GetByte(41)
            If b < cboToneStopScan.Items.Count Then
                cboToneStopScan.SelectedIndex = b
            Else
                cboToneStopScan.SelectedIndex = 11
            End If

            b = GetByte(42)
            If b < cboToneTXExpiry.Items.Count Then
                cboToneTXExpiry.SelectedIndex = b
            Else
                cboToneTXExpiry.SelectedIndex = 17
            End If

            b = GetByte(43)
            If b < cboToneChannelChange.Items.Count Then
                cboToneChannelChange.SelectedIndex = b
            Else
                cboToneChannelChange.SelectedIndex = 1
            End If


            i = 1
            ' Reads the 16-byte power-up text from byte 64, where PackEE42 wrote it.
            txtPowerup.Text = GetString(48 + (i * 16), 16)
            For i = 0 To 255
                ' N and A come back as unpadded hex text, e.g. 375 as '177'; Val with '&h' parses
                ' them either way.
                PMRChannels(i).RX_A2 = Hex(GetByte(&HE00 + (i * 10)))
                PMRChannels(i).RX_N2 = Hex(GetWord(&HE01 + (i * 10)))
                PMRChannels(i).TX_A2 = Hex(GetByte(&HE03 + (i * 10)))
                PMRChannels(i).TX_N2 = Hex(GetWord(&HE04 + (i * 10)))
                PMRChannels(i).TXTone = GetByte(&HE06 + (i * 10))

                PMRChannels(i).RXTone = GetByte(&HE07 + (i * 10))
                PMRChannels(i).Feature1 = GetByte(&HE08 + (i * 10))
                PMRChannels(i).Feature2 = GetByte(&HE09 + (i * 10))
                Dial4000(i).DISPLAY = GetString(&H400 + (i * 10), 10)

                ' Inverse of CalculatePMR: N * step * 32 + A * step, with step = 12.8 / reference.
                ' The TX A byte is masked to its low 7 bits, and the RX result has the band's IF
                ' offset taken off. Example: N '177', A '0' and reference 1024 give 375 * 0.0125 *
                ' 32 = 150.
                PMRChannels(i).TXFreq = Val("&h" & PMRChannels(i).TX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32 + (Val("&h" & PMRChannels(i).TX_A2) And &H7F) * (12.8 / Val(txtRef_4000.Text))
                PMRChannels(i).RXFreq = (Val("&h" & PMRChannels(i).RX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32) + (Val("&h" & PMRChannels(i).RX_A2) * (12.8 / Val(txtRef_4000.Text))) - KM4000IFInfo(cboBand4000.SelectedIndex + 1).Freq

                ' A Feature1 of 0 or 255 marks an empty slot. 255 has bit &H80 set, so without
                ' this reset flPMRLoad would show such a slot as in use.
                If (PMRChannels(i).Feature1 = 255) Or (PMRChannels(i).Feature1 = 0) Then
                    PMRChannels(i).RX_A2 = "0"
                    PMRChannels(i).RX_N2 = "0"
                    PMRChannels(i).TX_A2 = "0"
                    PMRChannels(i).TX_N2 = "0"
                    PMRChannels(i).TXTone = 0
                    PMRChannels(i).RXTone = 0

                    PMRChannels(i).Feature1 = 0
                    PMRChannels(i).Feature2 = 0
                    Dial4000(i).DISPLAY = ""


                End If
            Next

            flPMRLoad()

            tcKM4000.SelectedTab = tcKM4000.TabPages.Item("PMR")
            ' The mute level comes from byte 44 and the flags from 48-50, matching PackEE42. A
            ' byte other than 1 at 49 or 50 leaves its box unchecked.
            PMRMuteValue = GetByte(44)
            lblPMRMuteLevel.Text = CStr(PMRMuteValue)
            ExtPowerMode = GetByte(48)
            CBORange(cboExternalPower, ExtPowerMode)
            If GetByte(49) = 1 Then
                chkCTCSSDefeat.Checked = True
            Else
                chkCTCSSDefeat.Checked = False
            End If
            If GetByte(50) = 1 Then
                chkButtonSwap.Checked = True
            Else
                chkButtonSwap.Checked = False
            End If

        Catch ex As Exception
            GetExceptionInfo(ex, "")

            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Imports a .4CP file. Its first line is taken as the hex image, padded with '0' to 65536
    ''' characters (32768 bytes), and decoded by UnPackEE4. CompleteFileName and the parent's
    ''' last-file label are set before the read, and ProductLoaded(Product) is set after unpacking.
    ''' </summary>
    Private Sub cmdImportKM4000_Click(sender As Object, e As EventArgs) Handles cmdImportKM4000.Click
        Dim i As Integer

        Try

            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Complete Files (*.4CP)|*.4CP"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.ShowDialog()
            ' FileName was cleared before ShowDialog, so an empty name means no file was chosen.
            If OpenFileDialog1.FileName <> "" Then
                CompleteFileName = OpenFileDialog1.FileName

                i = FreeFile()
                i = FreeFile()
                FileOpen(i, OpenFileDialog1.FileName, OpenMode.Binary)
                MDIParent1.lblLastFile.Visible = True
                MDIParent1.lblLastFile.Text = "Last File - " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                EE4 = ""
                EE4 = EE4.PadRight(65536, "0")

                EE4 = LineInput(i)
                ' The line and a '0'-padded copy of it are joined and the last 65536 characters
                ' kept, which leaves the line followed by '0' padding. A line longer than 65536
                ' keeps only its last 65536 characters.
                EE4 = Strings.Right(EE4 & EE4.PadRight(65536, "0"), 65536)
                Console.WriteLine(CStr(Len(EE4)))
                FileClose(i)
                UnPackEE4()

                ProductLoaded(Product) = True

            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
            ' Closed here as well, because an exception between FileOpen and FileClose skips the
            ' normal close.
            FileClose(i)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the imported .4CP image, whose layout differs from PackEE42's. Settings sit at
    ''' &amp;H15F-&amp;H162 and &amp;HBD9-&amp;HBF0, and the power-up text at 4112. Channels 0-99
    ''' are 10-byte records from &amp;H2200 with names every 21 bytes from &amp;H190B. Channels
    ''' 100-255 start at &amp;H4000 with names from &amp;H500B. The mute and flag controls that
    ''' UnpackEE42 fills at its end are not read here.
    ''' </summary>
    Public Sub UnPackEE4()


        Dim rssiBox As TextBox

        Dim i, b As Integer

        Dim st As String = ""
        Try

            ' Reference and band are read first because each channel's frequency below is
            ' recomputed from them.
            CBORange(cboBand4000, GetByte(&H15F))
            txtRef_4000.Text = GetWord(&H160)
            txtDivider_4000.Text = GetByte(&H162)

            b = GetByte(&HBD9)

            If (b < cboPMR0.Items.Count) Then
                cboPMR0.SelectedIndex = b
            Else
                cboPMR0.SelectedIndex = 4

            End If

            b = GetByte(&HBDA)

            If (b < cboPMR1.Items.Count) Then
                cboPMR1.SelectedIndex = b
            Else
                cboPMR1.SelectedIndex = 4

            End If

            For i = 0 To 9
                rssiBox = CType(gbRSSI.Controls("txtRssi" & i), TextBox)
                rssiBox.Text = CStr(GetByte(&HBDB + i))

            Next

            ' checkboxes
            If (GetByte(&HBEB) = 1) Then
                chk23Digit.Checked = True
            Else
                chk23Digit.Checked = False
            End If

            b = GetByte(&HBEC)
            If (b < cboPMR2.Items.Count) Then
                cboPMR2.SelectedIndex = b
            Else
                cboPMR2.SelectedIndex = 4

            End If

            b = GetByte(&HBED)
            If (b < cboToneStartScan.Items.Count) Then
                cboToneStartScan.SelectedIndex = b
            Else
                cboToneStartScan.SelectedIndex = 27

            End If

            b = GetByte(&HBEE)
            If (b < cboToneStopScan.Items.Count) Then
                cboToneStopScan.SelectedIndex = b
            Else
                cboToneStopScan.SelectedIndex = 11

            End If

            b = GetByte(&HBEF)
            If (b < cboToneTXExpiry.Items.Count) Then
                cboToneTXExpiry.SelectedIndex = b
            Else
                cboToneTXExpiry.SelectedIndex = 17

            End If

            b = GetByte(&HBF0)
            If (b < cboToneChannelChange.Items.Count) Then
                cboToneChannelChange.SelectedIndex = b
            Else
                cboToneChannelChange.SelectedIndex = 1

            End If


            i = 1
            txtPowerup.Text = GetString(4096 + (i * 16), 16)

            For i = 0 To 99
                PMRChannels(i).RX_A2 = Hex(GetByte(&H2200 + (i * 10)))
                PMRChannels(i).RX_N2 = Hex(GetWord(&H2201 + (i * 10)))
                PMRChannels(i).TX_A2 = Hex(GetByte(&H2203 + (i * 10)))
                PMRChannels(i).TX_N2 = Hex(GetWord(&H2204 + (i * 10)))

                ' Tone bytes for channels 0-99 go through ToneToRadioLookup before they become
                ' combo indices.
                PMRChannels(i).TXTone = ToneToRadioLookup(GetByte(&H2206 + (i * 10)))

                PMRChannels(i).RXTone = ToneToRadioLookup(GetByte(&H2207 + (i * 10)))

                PMRChannels(i).Feature1 = GetByte(&H2208 + (i * 10))

                PMRChannels(i).Feature2 = GetByte(&H2209 + (i * 10))
                ' Names are 10 characters read from 21-byte slots; channel 2's name starts at
                ' &H190B + 42 = &H1935.
                Dial4000(i).DISPLAY = GetString(&H190B + (i * 21), 10)


                PMRChannels(i).TXFreq = Val("&h" & PMRChannels(i).TX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32 + (Val("&h" & PMRChannels(i).TX_A2) And &H7F) * (12.8 / Val(txtRef_4000.Text))
                PMRChannels(i).RXFreq = (Val("&h" & PMRChannels(i).RX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32) + (Val("&h" & PMRChannels(i).RX_A2) * (12.8 / Val(txtRef_4000.Text))) - KM4000IFInfo(cboBand4000.SelectedIndex + 1).Freq

                If (PMRChannels(i).Feature1 = 255) Or (PMRChannels(i).Feature1 = 0) Then
                    PMRChannels(i).RX_A2 = "0"
                    PMRChannels(i).RX_N2 = "0"
                    PMRChannels(i).TX_A2 = "0"
                    PMRChannels(i).TX_N2 = "0"
                    PMRChannels(i).TXTone = 0
                    PMRChannels(i).RXTone = 0

                    PMRChannels(i).Feature1 = 0
                    PMRChannels(i).Feature2 = 0
                    Dial4000(i).DISPLAY = ""


                End If

            Next
            ' Channels 100-255 use the same 10-byte record layout from &H4000. The last record
            ' ends at &H4000 + 1559 = &H4617 and the last name at &H500B + 3264 = &H5CCB, both
            ' inside the 32768 bytes the import pads to.
            For i = 0 To 155
                PMRChannels(i + 100).RX_A2 = Hex(GetByte(&H4000 + (i * 10)))
                PMRChannels(i + 100).RX_N2 = Hex(GetWord(&H4001 + (i * 10)))
                PMRChannels(i + 100).TX_A2 = Hex(GetByte(&H4003 + (i * 10)))
                PMRChannels(i + 100).TX_N2 = Hex(GetWord(&H4004 + (i * 10)))
                PMRChannels(i + 100).TXTone = GetByte(&H4006 + (i * 10))
                PMRChannels(i + 100).RXTone = GetByte(&H4007 + (i * 10))
                PMRChannels(i + 100).Feature1 = GetByte(&H4008 + (i * 10))
                PMRChannels(i + 100).Feature2 = GetByte(&H4009 + (i * 10))
                Dial4000(i + 100).DISPLAY = GetString(&H500B + (i * 21), 10)


                PMRChannels(i + 100).TXFreq = Val("&h" & PMRChannels(i + 100).TX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32 + (Val("&h" & PMRChannels(i + 100).TX_A2) And &H7F) * (12.8 / Val(txtRef_4000.Text))
                PMRChannels(i + 100).RXFreq = (Val("&h" & PMRChannels(i + 100).RX_N2) * (12.8 / Val(txtRef_4000.Text)) * 32) + (Val("&h" & PMRChannels(i + 100).RX_A2) * (12.8 / Val(txtRef_4000.Text)) - KM4000IFInfo(cboBand4000.SelectedIndex + 1).Freq)
                If (PMRChannels(i + 100).Feature1 = 255) Or (PMRChannels(i + 100).Feature1 = 0) Then
                    PMRChannels(i + 100).RX_A2 = "0"
                    PMRChannels(i + 100).RX_N2 = "0"
                    PMRChannels(i + 100).TX_A2 = "0"
                    PMRChannels(i + 100).TX_N2 = "0"
                    PMRChannels(i + 100).TXTone = 0
                    PMRChannels(i + 100).RXTone = 0
                    PMRChannels(i + 100).Feature1 = 0
                    PMRChannels(i + 100).Feature2 = 0

                    Dial4000(i + 100).DISPLAY = ""
                End If
            Next

            ' Runs only after all 256 channels are decoded, since flPMRLoad reads every
            ' PMRChannels and Dial4000 entry.
            flPMRLoad()

        Catch ex As Exception
            GetExceptionInfo(ex, "")

            Err.Clear()

        End Try

    End Sub

End Class
