' Stand-in for the radio (KF510, KF510X, KM4000 and KM3000) on the far end of Key Programmer's
' serial line. It opens the other end of a pseudo-terminal pair, reads the bytes as Windows-1252
' and answers as the program's decoders expect a radio to:
'   Intel frames  ":" count address type data checksum (upper-case hex, no line end)
'   service frames 0x82 text 0x83 (the Align screens)
'   despatch frames STX text ETX (the Despatcher screen and the KM3000 EEPROM checklist)
' Usage: mono Radio.exe [line, default /tmp/radio-line] [memory file, raw bytes or hex text]
' Every request and every answer is written to stdout, one line each.
Imports System.IO
Imports System.Text
Imports System.Threading

Module StandIn

    Private ReadOnly Enc As Encoding = Encoding.GetEncoding(1252)
    Private ReadOnly SSM As Char = Enc.GetChars(New Byte() {&H82})(0)
    Private ReadOnly ESM As Char = Enc.GetChars(New Byte() {&H83})(0)
    Private ReadOnly STX As Char = ChrW(2)
    Private ReadOnly ETX As Char = ChrW(3)

    ''' <summary>Version text, answered to Intel "0B" (first part) and service "Q".</summary>
    Private Const Version1 As String = "STAND-IN 1.0"
    ''' <summary>Second version frame, which only the KM4000 branch waits for.</summary>
    Private Const Version2 As String = "BOOT 1.0"
    ''' <summary>Idle readings for the "L" level frame: no signal, a healthy supply.</summary>
    Private Const IdleRSSI As Integer = &H20
    Private Const Battery As Integer = &HC0
    ''' <summary>The KM3000 flash area (0D/0E) that "0F" and "0A" erase to FF.</summary>
    Private Const FlashEnd As Integer = 5375
    ''' <summary>
    ''' Length of the settings block: KF510X reads indexes up to 181 (UnpackServArray_b), KM3000 up
    ''' to 80 (Serv position 163), KM4000 up to 38. It stays below 256 because the KF510X "update
    ''' all" addresses indexes 0 to the length with two hex digits.
    ''' </summary>
    Private Const SettingsLength As Integer = 192

    Private LinePath As String
    Private Line As FileStream
    Private ReadOnly Gate As New Object
    Private ReadOnly Mem(65535) As Byte
    ''' <summary>Working settings ("8" returns them, "I", "W" and "L8" change them) and the stored copy ("9").</summary>
    Private Settings(SettingsLength - 1) As Byte
    Private Stored(SettingsLength - 1) As Byte
    Private ReadOnly Tune As New Dictionary(Of String, String)
    Private TxOn As Boolean
    Private FlashMode As Boolean
    Private VersionPending As Boolean

    Private Kind As Char = " "c
    Private ReadOnly Frame As New StringBuilder

    Function Main(ByVal args() As String) As Integer
        LinePath = If(args.Length > 0, args(0), "/tmp/radio-line")
        Stored = Defaults()
        Settings = Defaults()
        If args.Length > 1 Then LoadMemory(args(1))
        Try
            OpenLine()
        Catch ex As Exception
            Console.Error.WriteLine("Radio: cannot open " & LinePath & ": " & ex.Message)
            Return 1
        End Try
        Log("radio stand-in on " & LinePath)
        Dim buf(1023) As Byte
        Do
            Dim n As Integer = 0
            Try
                n = Line.Read(buf, 0, buf.Length)
            Catch ex As IOException
                n = 0
            End Try
            If n = 0 Then
                ' The far end went away (socat restarted or the port was reopened): open again.
                ReopenLine()
                Continue Do
            End If
            For Each c As Char In Enc.GetString(buf, 0, n)
                SyncLock Gate
                    Try
                        Take(c)
                    Catch ex As Exception
                        Log("   (request not understood: " & ex.Message & ")")
                    End Try
                End SyncLock
            Next
        Loop
    End Function

    Private Sub OpenLine()
        Line = New FileStream(LinePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Sub

    Private Sub ReopenLine()
        Try
            Line.Close()
        Catch
        End Try
        Do
            Thread.Sleep(200)
            Try
                OpenLine()
                Exit Do
            Catch
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' A blank radio reads as all 00: KM3000 channels then show as unused and every product's
    ''' settings fall back to their defaults. A file holding only hex digits (as the program's own
    ''' image files do) is read as hex; any other file as raw bytes. Either way it starts at 0.
    ''' </summary>
    Private Sub LoadMemory(ByVal FileName As String)
        Dim raw() As Byte = File.ReadAllBytes(FileName)
        Dim text As String = System.Text.RegularExpressions.Regex.Replace(Enc.GetString(raw), "\s", "")
        If text.Length > 0 AndAlso text.Length Mod 2 = 0 AndAlso System.Text.RegularExpressions.Regex.IsMatch(text, "^[0-9A-Fa-f]+$") Then
            ReDim raw(text.Length \ 2 - 1)
            For i As Integer = 0 To raw.Length - 1
                raw(i) = Convert.ToByte(text.Substring(i * 2, 2), 16)
            Next
        End If
        Array.Copy(raw, Mem, Math.Min(raw.Length, Mem.Length))
    End Sub

    ''' <summary>
    ''' Settings of a fresh radio: all 0 except the two that KM4000's up-downs need above 0
    ''' (udProd0_4 100 to 1000, udProd1_4 1 to 10).
    ''' </summary>
    Private Function Defaults() As Byte()
        Dim d(SettingsLength - 1) As Byte
        d(0) = 100
        d(1) = 1
        Return d
    End Function

    ''' <summary>Collects one character into the frame it belongs to and acts on complete frames.</summary>
    Private Sub Take(ByVal c As Char)
        If Kind = "S"c Then
            If c = ESM Then
                Kind = " "c
                Service(Frame.ToString)
            Else
                Frame.Append(c)
            End If
            Exit Sub
        End If
        If Kind = "D"c Then
            If c = ETX Then
                Kind = " "c
                Despatch(Frame.ToString)
            Else
                Frame.Append(c)
            End If
            Exit Sub
        End If
        ' Line breaks between Intel records are ignored, as DecodeIntelOld does.
        If c = vbCr OrElse c = vbLf Then Exit Sub
        If c = SSM OrElse c = STX OrElse c = ":"c Then
            Kind = If(c = SSM, "S"c, If(c = STX, "D"c, ":"c))
            Frame.Clear()
            If c = ":"c Then Frame.Append(c)
            Exit Sub
        End If
        If Kind = ":"c Then
            If Not Uri.IsHexDigit(c) Then
                ' Not a hex digit: the Intel frame is broken and dropped.
                Kind = " "c
                Exit Sub
            End If
            Frame.Append(Char.ToUpperInvariant(c))
            ' ":" + count, address and type (8 digits) + the data + 2 checksum digits.
            If Frame.Length >= 9 AndAlso Frame.Length = 11 + 2 * Convert.ToInt32(Frame.ToString(1, 2), 16) Then
                Kind = " "c
                Intel(Frame.ToString)
            End If
        End If
    End Sub

#Region " Intel frames "

    Private Sub Intel(ByVal f As String)
        Dim count As Integer = HexVal(Mid(f, 2, 2))
        Dim addr As Integer = HexVal(Mid(f, 4, 4))
        Dim type As String = Mid(f, 8, 2)
        Dim data As String = Mid(f, 10, count * 2)
        If Checksum(Mid(f, 2, 8 + count * 2)) <> Right(f, 2) Then
            Log("<- " & f & "   (bad checksum, ignored)")
            Exit Sub
        End If
        Log("<- " & f)
        VersionPending = False
        ' Between a flash erase and the reset, the raw Intel-hex records of the flash file are echoed.
        If FlashMode AndAlso (type = "00" OrElse (type = "01" And count = 0) OrElse type = "02" OrElse type = "03" OrElse type = "04" OrElse type = "05") Then
            Send(f)
            Exit Sub
        End If
        Select Case type
            Case "01", "0D" ' read EEPROM / flash: the data byte is the amount
                Dim amount As Integer = If(count > 0, HexVal(Left(data, 2)), 0)
                Dim sb As New StringBuilder
                For i As Integer = 0 To amount - 1
                    sb.Append(Mem((addr + i) And &HFFFF).ToString("X2"))
                Next
                SendIntel(addr, type, sb.ToString)
            Case "00", "0E" ' write EEPROM / flash: store and echo
                For i As Integer = 0 To count - 1
                    Mem((addr + i) And &HFFFF) = HexVal(Mid(data, i * 2 + 1, 2))
                Next
                Send(f)
            Case "81" ' RF type
                SendIntel(0, type, "01")
            Case "0F" ' erase the flash area; DecodeIntelOld reads the RF type from the reply
                EraseFlash()
                SendIntel(0, type, "01")
            Case "0B" ' version; the KM4000 branch waits for a second frame, the others reset first
                SendIntel(0, type, TextHex(Version1))
                VersionPending = True
                Dim later As New Thread(AddressOf SecondVersion)
                later.IsBackground = True
                later.Start()
            Case "10", "11", "13", "14" ' speed change: the program reopens the port at once
            Case "FF" ' reset
                FlashMode = False
            Case "FE", "FD" ' flash erase
                FlashMode = True
                Send(f)
            Case "0C", "0A" ' KM3000 align: EEPROM to factory settings / delete; tick the 16 items
                If type = "0A" Then EraseFlash()
                For i As Integer = 0 To 15
                    Send(STX & "#" & Right("0" & Hex(i), 2) & ETX)
                Next
            Case Else
                Send(f)
        End Select
    End Sub

    ''' <summary>Sends the second version frame unless a reset came within half a second.</summary>
    Private Sub SecondVersion()
        Thread.Sleep(500)
        SyncLock Gate
            If VersionPending Then
                VersionPending = False
                SendIntel(1, "0B", TextHex(Version2))
            End If
        End SyncLock
    End Sub

    Private Sub EraseFlash()
        For i As Integer = 0 To FlashEnd
            Mem(i) = &HFF
        Next
    End Sub

    ''' <summary>Sends ":" count address type data checksum, as EncodeIntel builds them.</summary>
    Private Sub SendIntel(ByVal Addr As Integer, ByVal Type As String, ByVal Data As String)
        Dim body As String = (Len(Data) \ 2).ToString("X2") & (Addr And &HFFFF).ToString("X4") & Type & Data
        Send(":" & body & Checksum(body))
    End Sub

    ''' <summary>Low byte of minus the byte sum, two upper-case hex digits (EncodeIntel's rule).</summary>
    Private Function Checksum(ByVal Body As String) As String
        Dim sum As Integer = 0
        For i As Integer = 1 To Len(Body) - 1 Step 2
            sum = sum + HexVal(Mid(Body, i, 2))
        Next
        Return ((256 - (sum And 255)) And 255).ToString("X2")
    End Function

    ''' <summary>Text as hex bytes with a 00 after it: DecodeIntelOld shows all data bytes but the last.</summary>
    Private Function TextHex(ByVal Text As String) As String
        Dim sb As New StringBuilder
        For Each b As Byte In Enc.GetBytes(Text)
            sb.Append(b.ToString("X2"))
        Next
        Return sb.ToString & "00"
    End Function

#End Region

#Region " Service frames "

    Private Sub Service(ByVal s As String)
        Log("<- " & Show(SSM & s & ESM))
        Dim arg As String = Mid(s, 2)
        Select Case Left(s, 1)
            Case "A" ' enter service mode: the working settings come from the stored ones
                Settings = CType(Stored.Clone, Byte())
            Case "Q"
                Reply("Q" & Version1)
            Case "8"
                Reply("8" & SettingsHex(SettingsLength))
            Case "R"
                ' The same request is KF510's "get EEPROM load" (an "R" frame) and the KM3000 and
                ' KM4000 RSSI poll (an "L" frame); each decoder ignores the frame meant for the other.
                Reply("R" & SettingsHex(23))
                Reply(Levels())
            Case "9" ' store
                If s = "9" Then Stored = CType(Settings.Clone, Byte())
            Case "r" ' reload defaults
                Settings = Defaults()
            Case "6", "Y" ' KM4000 reformat: back to a fresh radio's settings
                If s = "6" Or s = "Y" Then
                    Stored = Defaults()
                    Settings = Defaults()
                End If
            Case "I" ' I index value [flag]
                SetSetting(HexVal(Mid(s, 2, 2)), HexVal(Mid(s, 4, 2)))
            Case "W"
                ' KF510X: G/H mute RSSI high/low, P/U deviation high/low (UnpackServArray_b);
                ' KF510: C tone level, E/F volumes, I TX power, J squelch, M RSSI mute (the "R" frame).
                Dim value As Integer = HexVal(Mid(s, 3, 2))
                Select Case Mid(s, 2, 1)
                    Case "G" : SetSetting(177, value)
                    Case "H" : SetSetting(178, value)
                    Case "P" : SetSetting(180, value)
                    Case "U" : SetSetting(181, value)
                    Case "C"
                        SetSetting(4, value)
                        SetSetting(5, HexVal(Mid(s, 5, 2)))
                    Case "E" : SetSetting(8, value)
                    Case "F" : SetSetting(9, value)
                    Case "I" : SetSetting(12, value)
                    Case "J" : SetSetting(13, value)
                    Case "M" : SetSetting(22, value)
                End Select
                Reply(s)
            Case "L" ' KF510 "L8": TX0 to TX3 and RX0 to RX3, kept where its "R" frame shows them
                If Mid(s, 2, 1) = "8" Then
                    For i As Integer = 0 To 7
                        SetSetting(14 + i, HexVal(Mid(s, 3 + 2 * i, 2)))
                    Next
                End If
            Case "B" ' channel, sent in decimal, shown from hex by DecodeService_3 and _4
                Reply("B" & Right("0000" & Hex(CInt(Val(arg))), 4))
            Case "O", "T", "V" ' tone decode state, tone/toggle commands, KM3000 volume: echoed
                Reply(s)
            Case "C", "G", "M", "0", "1", "m", "D"
                ' Transmitter keyed (or released): the PTT indicators follow.
                If Len(s) = 1 Then
                    TxOn = (s <> "D")
                    Reply(If(s = "D", "P-", If(s = "m", "P+2", "P+1")))
                End If
            Case "u"
                Dim band As String = Mid(s, 3, 2)
                If Mid(s, 2, 1) = "W" Then
                    ' uW band, then the start value in 4 hex digits and 30 values in 2 each.
                    Tune(band) = Mid(s, 5)
                ElseIf Mid(s, 2, 1) = "R" Then
                    Dim table As String = Nothing
                    If Not Tune.TryGetValue(band, table) Then table = New String("0"c, 64)
                    Reply("uR" & band & table)
                End If
        End Select
    End Sub

    Private Sub SetSetting(ByVal Index As Integer, ByVal Value As Integer)
        If Index >= 0 And Index < SettingsLength Then Settings(Index) = CByte(Value And 255)
    End Sub

    Private Function SettingsHex(ByVal Length As Integer) As String
        Dim sb As New StringBuilder
        For i As Integer = 0 To Length - 1
            sb.Append(Settings(i).ToString("X2"))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' One "L" frame that all four decoders read: KM3000/KM4000 take the level state at 2, RSSI at
    ''' 3-4, battery at 5-6 and the ext exp bytes at 23-26; KF510 and KF510X take five hex bytes at
    ''' 2-11 and the TX, reverse, low power and squelch flags at 12-15.
    ''' </summary>
    Private Function Levels() As String
        Return "L0" & IdleRSSI.ToString("X2") & Battery.ToString("X2") & "00000" & If(TxOn, "1", "0") & "00-" & "0000000" & "0000"
    End Function

    Private Sub Reply(ByVal Text As String)
        Send(SSM & Text & ESM)
    End Sub

#End Region

    ''' <summary>Despatch frames are answered with the same event and data, which frmDesp lists.</summary>
    Private Sub Despatch(ByVal d As String)
        Log("<- " & Show(STX & d & ETX))
        Send(STX & d & ETX)
    End Sub

    Private Sub Send(ByVal Text As String)
        SyncLock Gate
            Dim bytes() As Byte = Enc.GetBytes(Text)
            Try
                Line.Write(bytes, 0, bytes.Length)
                Line.Flush()
                Log("-> " & Show(Text))
            Catch ex As Exception
                Log("-> " & Show(Text) & "   (not sent: " & ex.Message & ")")
            End Try
        End SyncLock
    End Sub

    Private Function HexVal(ByVal Text As String) As Integer
        If Text = "" Then Return 0
        Return Convert.ToInt32(Text, 16)
    End Function

    ''' <summary>Control bytes and 0x82/0x83 are shown as &lt;hh&gt;.</summary>
    Private Function Show(ByVal Text As String) As String
        Dim sb As New StringBuilder
        For Each c As Char In Text
            Dim b As Byte = Enc.GetBytes(c.ToString)(0)
            If b < 32 Or b = &H82 Or b = &H83 Then sb.Append("<" & b.ToString("X2") & ">") Else sb.Append(c)
        Next
        Return sb.ToString
    End Function

    Private Sub Log(ByVal Text As String)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & Text)
        Console.Out.Flush()
    End Sub

End Module
