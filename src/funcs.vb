' Drives a serial link to a radio using Intel HEX-style text records, and holds the state that
' link shares. DoInits runs at startup and loads settings and lookup tables from data files beside
' the executable. SendIntel builds each request from the globals IntelCommand, IntelAddr,
' IntelAmount and IntelData, EncodeIntel frames and checksums it, and MDIParent1.Timer1 watches
' for the reply. ReceivedData passes received characters one at a time to DecodeIntelOld,
' CheckDespatch and CheckService, which keep partial frames in shared globals between calls. When
' DecodeIntelOld accepts a reply it stores read data through ActionIntel, moves IntelAddr to the
' next block and calls SendIntel again, so a transfer runs one block per reply up to IntelEndAddr,
' then resets the radio and returns the port to 4800. Tone indexing, input range checks and Morse
' conversion for repeater messages also live here.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports MT.Grid


Module funcs

    ''' <summary>
    ''' Must run before any transfer. It fills the settings, the tone and IF tables and the two
    ''' 8192-character image buffers, then loads the Morse table. Each file is opened with FileOpen
    ''' from the application directory. There is no handler here, so a missing file or a malformed
    ''' line throws out of this method to its caller.
    ''' </summary>
    Public Sub DoInits()

        Dim fnum As Integer
        Dim key As String
        Dim value As String
        Dim lineText As String = ""
        Dim cnt As Integer

        value = ""
        fnum = FreeFile()

        ' Lines are KEY=VALUE, and both halves are upper-cased. Keys that are not listed in the
        ' Select below are read and ignored.
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\config.dat", OpenMode.Input)


        Do Until EOF(fnum)
            lineText = LineInput(fnum)
            Dim eqPos As Integer = InStr(lineText, "=")
            If eqPos > 0 Then
                ' The key is the text before the first '=' and the value is the rest. For example,
                ' 'PORT=3' gives eqPos 5, key 'PORT' and value '3'.
                key = UCase(Left(lineText, eqPos - 1))
                value = UCase(Right(lineText, Len(lineText) - eqPos))
            Else
                ' value is not cleared on this path, so it keeps the previous line's value. The
                ' two flag keys below never read it.
                key = UCase(lineText)
            End If
            Select Case key
                Case "PORT"
                    ' The '0' prefix makes an empty value read as 0, and '3' becomes '03', which
                    ' is 3. TYPE and MODE have no such prefix, so an empty or non-numeric value
                    ' there makes CInt throw.
                    LastPort = CInt("0" & value)
                Case "TYPE"
                    LastType = CInt(value)
                Case "MODE"
                    LastMode = CInt(value)
                Case "MAXSER"
                    ' Any value other than the three listed leaves MAX_SER as it was before the
                    ' file was read.
                    If value = "19200" Then MAX_SER = MAX_19200
                    If value = "38400" Then MAX_SER = MAX_38400
                    If value = "57600" Then MAX_SER = MAX_57600
                ' The key's presence alone sets the flag, and any value after '=' is ignored.
                ' Nothing in this method sets the flag back to False.
                Case "KF510"
                    KF510 = True
                Case "KF510-B"
                    KF510_B = True
            End Select

        Loop
        FileClose(fnum)


        fnum = FreeFile()
        ' Each line is stored whole in ToneInfo(1), ToneInfo(2) and so on, so element 0 is left
        ' untouched. Maxtones ends as the number of lines read, and IndexTones later relies on
        ' this 1-based filling.
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\tones.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then ToneInfo(cnt) = LineInput(fnum)
        Loop
        FileClose(fnum)
        Maxtones = cnt

        fnum = FreeFile()
        ' Each line is split on commas into Band, Freq, StartFreq and RefFreq of the next
        ' KF510IFInfo entry, counting from 1. A line with fewer than four fields throws at the
        ' first missing index.
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\kf510iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then lineText = LineInput(fnum)
            Dim fields() As String = Split(lineText, ",")
            KF510IFInfo(cnt).Band = fields(0)
            KF510IFInfo(cnt).Freq = fields(1)
            KF510IFInfo(cnt).StartFreq = fields(2)
            KF510IFInfo(cnt).RefFreq = fields(3)
        Loop
        FileClose(fnum)
        MaxKF510IFInfo = cnt

        fnum = FreeFile()
        ' Same layout as the KF510 table but with only three fields and no RefFreq.
        ' MaxKM3000IFInfo ends as the line count.
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\km3000iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then lineText = LineInput(fnum)
            Dim fields() As String = Split(lineText, ",")
            KM3000IFInfo(cnt).Band = fields(0)
            KM3000IFInfo(cnt).Freq = fields(1)
            KM3000IFInfo(cnt).StartFreq = fields(2)
        Loop
        FileClose(fnum)
        MaxKM3000IFInfo = cnt

        fnum = FreeFile()
        ' The KM4000 table is read the same way as the KM3000 one, with three fields per line.
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\km4000iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then lineText = LineInput(fnum)
            Dim fields() As String = Split(lineText, ",")
            KM4000IFInfo(cnt).Band = fields(0)
            KM4000IFInfo(cnt).Freq = fields(1)
            KM4000IFInfo(cnt).StartFreq = fields(2)
        Loop
        FileClose(fnum)
        MaxKM4000IFInfo = cnt

        DataBuffer = ""
        EEDataBuffer = ""
        ' Elsewhere in this module two hex characters stand for one byte, so 8192 characters hold
        ' 4096 bytes. The Mid statement used by ActionIntel only overwrites characters and never
        ' lengthens a string, so these buffers must already be full length before any read lands
        ' in them.
        DataBuffer = DataBuffer.PadRight(8192, "0")
        EEDataBuffer = EEDataBuffer.PadRight(8192, "0")
        ' LoadMorse fills M_MessageLookup, which GetMorse, ConvertMorse and RepeaterToMorse read.
        LoadMorse()
    End Sub

    ''' <summary>
    ''' Routes each received character to the decoders for the current Mode and Product. Information
    ''' mode (10) writes the radio as Program mode does, so its replies go the same way. Any other
    ''' mode drops the data.
    ''' </summary>
    Sub ReceivedData(ByVal Data As String)
        Dim loopy As Integer
        Dim ch As String

        If Loggit Then LogFile(Timing / 10 & " ReceivedData " & Data)

        ' Characters are handled one at a time, so a record or frame may span several calls. Each
        ' decoder keeps its partial state in globals (DecodeIntelOld also in a Static) until its
        ' end marker arrives.
        For loopy = 1 To Len(Data)
            ch = Mid(Data, loopy, 1)
            Select Case Mode
                ' In the flash modes every character goes only to the record decoder.
                Case OperationMode.FlashKM4000, OperationMode.FlashKF510B, OperationMode.FlashKM3000
                    DecodeIntelOld(ch)
                Case OperationMode.Program, OperationMode.Info
                    Select Case Product
                        Case ProductType.KG510
                            DecodeIntelOld(ch)
                        Case ProductType.KG510B
                            DecodeIntelOld(ch)
                        ' For KM4000 and KM3000 the same character is offered to both the record
                        ' decoder and the despatch framer. Each one lets through anything outside
                        ' its own frame.
                        Case ProductType.KM4000
                            DecodeIntelOld(ch)
                            CheckDespatch(ch)
                        Case ProductType.KM3000
                            DecodeIntelOld(ch)
                            CheckDespatch(ch)
                    End Select
                ' Align mode never uses the record decoder. Service and despatch frames are
                ' collected side by side.
                Case OperationMode.Align
                    CheckService(ch)
                    CheckDespatch(ch)
                Case OperationMode.Desp
                    CheckDespatch(ch)
            End Select
        Next loopy

    End Sub

    ''' <summary>
    ''' Collects the characters between STX and ETX into Desp. STX clears Desp and is not stored.
    ''' ETX ends collection, is not stored either, and hands Desp to the decoder forms. Any
    ''' exception is swallowed, so a failing decoder form does not stop reception.
    ''' </summary>
    Public Sub CheckDespatch(ByVal ch As String)

        Try
            ' DespPos is one more than the number of stored characters. Past 5000 the text
            ' collected so far is dropped while DecDesp keeps its value, so collection carries on
            ' from empty.
            If DespPos > 5000 Then
                DespPos = 0
                Desp = ""
            End If
            ' STX restarts collection even in the middle of a frame, so a partial frame is
            ' dropped.
            If ch = Chr(STX) Then
                Desp = ""
                DecDesp = True
                DespPos = 1
                Exit Sub
            End If
            ' Every ETX calls frmDesp.DecodeDespatch, even when no STX came before it, so the form
            ' sees whatever Desp last held. A KM3000 in Align mode also gets
            ' frmAlignKM3000.DecodeDespatch first.
            If ch = Chr(ETX) Then
                DecDesp = False
                Select Case Product
                    Case ProductType.KM3000
                        If Mode = OperationMode.Align Then

                            frmAlignKM3000.DecodeDespatch()
                        End If

                End Select


                frmDesp.DecodeDespatch()
            End If

            If DecDesp Then
                DespPos = DespPos + 1
                Desp = Desp & ch
            End If
        Catch
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Frames service messages between SSM and ESM into Serv and passes each finished one to the
    ''' align form for the current Product. Products not listed get no decoder call.
    ''' </summary>
    Sub CheckService(ByVal ch As String)

        ' SSM clears Serv and is itself not stored, even if a message was already in progress.
        If ch = Chr(SSM) Then
            Serv = ""
            DecServ = True
            ServPos = 1
            Exit Sub
        End If
        ' Unlike the despatch framer, ESM does not stop collection. After the decoder runs,
        ' DecServ is still True, so the ESM character is appended and later characters keep adding
        ' to Serv until the next SSM clears it.
        If ch = Chr(ESM) Then
            If Left(Serv, 1) = "u" Then

                ch = ch
            End If
            Select Case Product
                Case ProductType.KM3000
                    frmAlignKM3000.DecodeService_3()
                Case ProductType.KM4000
                    frmAlignKM4000.DecodeService_4()
                Case ProductType.KG510B
                    frmAlignKF510_b.DecodeService_b()

                Case ProductType.KG510
                    frmAlignKF510_n.DecodeService_n()

            End Select
        End If

        If DecServ Then
            ServPos = ServPos + 1
            Serv = Serv & ch
        End If
        ' Only the counter wraps back to 0; Serv itself is not shortened here.
        If ServPos > 1000 Then ServPos = 0

    End Sub


    ''' <summary>
    ''' Sends the request described by IntelCommand, IntelAddr, IntelAmount and IntelData and arms
    ''' MDIParent1.Timer1 to watch for its reply. The per-command timeout chosen below is scaled by
    ''' ComDelay. DecodeIntelOld disables the timer when it accepts a reply. Exceptions are
    ''' swallowed, so a failed send leaves the timer in whatever state it had reached.
    ''' </summary>
    Public Sub SendIntel()
        Dim intelTimeout As Integer
        Dim recordBody As String
        Try
            If Loggit Then LogFile("SendIntel " & IntelCommand)
            MDIParent1.txtIn.Visible = True
            MDIParent1.txtOut.Visible = True
            ' The previous request's timer is stopped before the new interval is chosen.
            MDIParent1.Timer1.Enabled = False

            Select Case IntelCommand
                Case EraseSector  ' Erase
                    intelTimeout = 4000
                    If Loggit Then LogFile("EraseSector")
                Case WriteFlash ' Write Flash
                    intelTimeout = 1000
                    If Loggit Then LogFile("WriteFlash")
                Case ReadSector ' Read Flash
                    intelTimeout = 2000
                    If Loggit Then LogFile("ReadSector")
                Case ReadEEprom ' Read EEProm
                    intelTimeout = 1000
                    If Loggit Then LogFile("ReadEEprom")
                Case ReadVersion ' Read Version
                    intelTimeout = 1000
                    If Loggit Then LogFile("ReadVersion")
                Case WriteEEprom ' Write EEprom
                    If FirstTry Then
                        intelTimeout = 2000
                    Else
                        intelTimeout = 2000
                    End If
                    If Loggit Then LogFile("WriteEEprom")
                Case Set4800 ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set4800")
                Case Set57600 ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set57600")
                Case Set19200 ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set19200")
                Case CopyFlash ' copy buffer
                    intelTimeout = 1000
                    If Loggit Then LogFile("CopyFlash")
                Case RadioRFType
                    intelTimeout = 1000
                    If Loggit Then LogFile("RadioRFType")
                ' A timeout of 0 leaves the timer off after the send, so the flash erase requests
                ' run with no timer.
                Case EraseFlash, EraseFlash2 ' Erase
                    intelTimeout = 0
                    If Loggit Then LogFile("EraseFlash")
                Case WriteFile
                    intelTimeout = 1000
                    ' WriteFile sends the next prepared line of FileIn as it stands, adding no
                    ' framing or checksum. It arms frmFlashOld.Timer1 instead of Timer1 and
                    ' returns. DecodeIntelOld moves FileIndex on when a reply comes.
                    MDIParent1.WriteToSerial(FileIn(FileIndex))
                    Thread.Sleep(10)
                    frmFlashOld.Timer1.Enabled = True
                    If Loggit Then LogFile("WriteFile " & FileIn(FileIndex) & " " & FileIndex)
                    Exit Sub
                ' A command not listed keeps intelTimeout at 0, so it is sent with no timer.
                Case Else
            End Select

            ' Bytes holds the payload size of this request. Writes carry two hex digits per byte
            ' in IntelData, so 64 characters give 32; reads ask for IntelAmount bytes.
            Bytes = 0
            Select Case IntelCommand
                Case WriteFlash, WriteEEprom ' Write Flash
                    Bytes = Len(IntelData) / 2

                Case ReadSector, ReadEEprom, ReadVersion ' Read Flash
                    Bytes = IntelAmount
            End Select

            MDIParent1.Timer1.Enabled = False
            ' The interval is the timeout times ComDelay plus 1, which keeps it above zero even
            ' when the product is 0. For example, WriteFlash with ComDelay 2 gives 2001.
            MDIParent1.Timer1.Interval = (intelTimeout * ComDelay) + 1
            If Loggit Then LogFile(Timing / 10 & " Set Timer Interval " & Trim(Str(MDIParent1.Timer1.Interval)) & " Write to " & Trim(Hex(IntelAddr)))

            If intelTimeout > 0 Then MDIParent1.Timer1.Enabled = True
            ' The body is two hex digits for the byte count of IntelData, four for IntelAddr, then
            ' IntelCommand and the data. For example, IntelData 'AABB' at address &H10 starts
            ' '020010'. Right keeps only the low digits, so &H12345 goes out as 2345 and a count
            ' above 255 loses its top digit.
            recordBody = Right("00" & Hex(Len(IntelData) / 2), 2) & Right("0000" & Hex(IntelAddr), 4) & IntelCommand & IntelData
            EncodeIntel(recordBody)

            If Loggit Then LogFile(Timing / 10 & " Set Timer Interval  " & Trim(Str(MDIParent1.Timer1.Interval)))

            ' After a 26-byte request the globals are set for a 32-byte request at &H2000.
            ' IntelData '20' is 32 in hex, the same figure as the new IntelAmount. This only
            ' prepares the globals; a later call does the sending.
            If IntelAmount = 26 Then
                IntelAmount = 32
                IntelAddr = &H2000
                IntelData = "20"
            End If

        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Frames a hex body as ':' plus body plus checksum and writes it to the port. The checksum is
    ''' the low byte of the two's complement of the byte sum. For the body 000000FF the sum is 255,
    ''' Hex(-255) is FFFFFF01, and the frame is :000000FF01. Send must be whole hex pairs, because a
    ''' non-hex pair makes CInt throw to the caller.
    ''' </summary>
    Sub EncodeIntel(ByVal Send As String)
        Dim loopy As Integer
        Dim sum As Integer
        Dim frame As String
        sum = 0
        For loopy = 1 To Len(Send) Step 2
            sum = sum + CInt("&h" & Mid(Send, loopy, 2))
        Next loopy
        frame = ":" & Send & Right(Hex(0 - sum), 2)
        ' IntelOutgoing and IntelLen are kept so that DecodeIntelOld can compare a reply with the
        ' last frame sent. IntelLen is the body length plus 3.
        IntelOutgoing = frame
        IntelLen = Len(IntelOutgoing)
        MDIParent1.WriteToSerial(frame)
        MDIParent1.txtOut.Text = frame

        If Loggit Then LogFile(Timing / 10 & " Intel Write " & frame)
    End Sub


    ''' <summary>
    ''' Copies the data of the reply now in Message into the image buffer for the task, or records a
    ''' new port speed. Any exception ends the call with nothing stored.
    ''' </summary>
    Sub ActionIntel()
        Dim loopy As Integer
        If Loggit Then LogFile(Timing / 10 & " ActionIntel ")

        Try
            Select Case Message.Type
                ' Reply types with no statement under them are accepted but carry nothing to
                ' store.
                Case RadioRFType 'RFType reply

                Case IntelReset, EraseFlash, EraseSector
                Case WriteFlash
                Case ReadSector
                    ' Two hex characters stand for one byte, so Mid starts at address*2+1 and
                    ' writes count*2 characters. For example, address 0100 and count 20 write 64
                    ' characters from position 513. EE3 is also the image the WriteFlash path
                    ' takes its blocks from.
                    Mid(EE3, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                Case CopyFlash
                Case ReadEEprom


                    ' EEPROM reads go to a different image per product. KM3000 has no case here,
                    ' so an EEPROM read for it stores nothing.
                    Select Case Product
                        Case ProductType.KM4000
                            Mid(EE4, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                        Case ProductType.KG510B
                            Mid(EE5X, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                        Case ProductType.KG510
                            ' This equals (address - 5888) * 2, because the KG510 buffer
                            ' begins at radio address 5888.
                            Mid(EEDataBuffer, (((CInt("&h" & Message.Address) * 2)) - 11776) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                    End Select

                Case WriteEEprom
                Case Set4800 'SET SPEED 4800
                    ' Only ComSpeed changes; the port itself is not reopened here.
                    ComSpeed = "4800,N,8,1"
                Case Set19200 'SET SPEED 19200
                    ComSpeed = "19200,N,8,1"
            End Select
        Catch ex As Exception
            Err.Clear()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Switches both ends to 4800. Unlike the other speed commands, the port is reopened at 4800
    ''' both before and after the command is sent. SendIntel arms Timer1, but it is disabled at
    ''' once, so no timeout follows a speed change. The Delay calls wait around each reopen.
    ''' </summary>
    Sub cmd4800_Click()
        If Loggit Then LogFile(Timing / 10 & " cmd4800_Click ")
        ComSpeed = "4800,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)
        IntelAmount = 0
        IntelAddr = 0
        IntelEndAddr = 0
        IntelCommand = Set4800
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "4800,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)


    End Sub
    ''' <summary>
    ''' Sends Set19200 at the current speed, stops the timer that SendIntel armed, then reopens the
    ''' port at 19200 with a wait before and after. The 38400 and 57600 versions below follow the
    ''' same order.
    ''' </summary>
    Sub cmd19200_Click()
        If Loggit Then LogFile(Timing / 10 & " cmd19200_Click ")

        IntelAmount = 0
        IntelAddr = 0
        IntelEndAddr = 0
        IntelCommand = Set19200
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "19200,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)
    End Sub
    Sub cmd38400_Click()
        If Loggit Then LogFile(Timing / 10 & " cmd38400_Click ")

        IntelAmount = 0
        IntelAddr = 0
        IntelEndAddr = 0
        IntelCommand = Set38400
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "38400,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)
    End Sub
    Sub cmd57600_Click()
        If Loggit Then LogFile(Timing / 10 & " cmd57600_Click ")

        IntelAmount = 0
        IntelAddr = 0
        IntelEndAddr = 0
        IntelCommand = Set57600
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "57600,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)
    End Sub

    ''' <summary>
    ''' Appends one line to test.dat under appData\Key Programmer, first creating the file with the
    ''' line 'Create' if it does not exist. The file is opened and closed on every call, so no
    ''' handle is held between calls. The folder must already exist, or CreateText throws to the
    ''' caller.
    ''' </summary>
    Sub LogFile(ByVal Text As String)
        Dim path As String = (appData & "\Key Programmer\test.dat ")
        If Not System.IO.File.Exists(path) Then
            Dim sw As StreamWriter = System.IO.File.CreateText(path)
            sw.WriteLine("Create")
            sw.Flush()
            sw.Close()
        End If
        Dim w As StreamWriter = System.IO.File.AppendText(path)
        w.WriteLine(Text)
        w.Flush()
        w.Close()
    End Sub


    ''' <summary>
    ''' Shows the radio serial if the reply just decoded was a serial read, then sends the fixed
    ''' reset record. The Select has only Case Else, so the check runs for every product.
    ''' </summary>
    Sub ResetRadio()
        Dim serialLow As String

        Select Case Product
            Case Else
                ' A serial read is either a 6-byte read at address 409 or any read at 16128 while
                ' DoingESN is set. Any other reply hides the serial fields.
                If ((IntelAmount = 6) And (IntelAddr = 409)) Or (IntelAddr = 16128 And DoingESN) Then
                    MDIParent1.lblSerial.Visible = True
                    MDIParent1.txtSerial.Visible = True
                    ' Message.Buffer is hex text, two characters per byte. Byte 1 is shown as its
                    ' hex digits padded to 3, byte 2 as a 2-digit decimal, and bytes 3 to 5 as one
                    ' 24-bit big-endian number padded to 6. For example, buffer 1207000102 gives
                    ' 012/07/000258. Right keeps the last six digits, so values above 999999 lose
                    ' their leading digits.
                    MDIParent1.txtSerial.Text = Right("000" & Mid(Message.Buffer, 1, 2), 3)
                    MDIParent1.txtSerial.Text = MDIParent1.txtSerial.Text & "/" & Right("00" & Trim(Str(Val("&h" & Mid(Message.Buffer, 3, 2)))), 2) & "/"
                    serialLow = (Val("&H" & Mid(Message.Buffer, 5, 2)) * 65536) + (Val("&H" & Mid(Message.Buffer, 7, 2)) * 256) + Val("&H" & Mid(Message.Buffer, 9, 2))
                    MDIParent1.txtSerial.Text = MDIParent1.txtSerial.Text & Right("000000" & serialLow, 6)
                    DoingESN = False
                Else
                    MDIParent1.lblSerial.Visible = False
                    MDIParent1.txtSerial.Visible = False
                End If
        End Select
        ' The record :000000FF01 is sent whichever branch ran above, and tmrReset is then stopped.
        MDIParent1.WriteToSerial(":000000FF01")
        MDIParent1.tmrReset.Enabled = False
    End Sub

    ''' <summary>
    ''' Decodes one character of a ":CCAAAATT&lt;data&gt;KK" reply per call. DecodeStatus holds the
    ''' field (1 count, 2 address, 3 type, 4 data, 5 checksum), and the Static fieldCharCount counts
    ''' characters within it between calls. Any exception drops the character silently.
    ''' </summary>
    Sub DecodeIntelOld(ByVal ch As String)
        Static fieldCharCount As Integer
        Dim replyBody, sentBody As String
        Dim loop2, byteSum As Integer
        Dim Mins, Secs As Integer
        Dim elapsedText As String
        Dim replyOk As Boolean
        Dim versionText As String
        Try
            ' '*' is dropped unless AmProgramming is set. CR, LF and NUL are always dropped, so
            ' line endings never enter a field.
            If ch = "*" And AmProgramming = False Then Exit Sub
            If ch = Chr(10) Or ch = Chr(13) Or ch = Chr(0) Then Exit Sub

            ' The ':' test comes after this Select, so a ':' is first handled by the current state
            ' and only then restarts the record. In IntelIdle it falls to Case Else; inside a
            ' record it is added to the field before everything is cleared.
            Select Case DecodeStatus

                ' NumCountBytes and the other Num constants count hex characters per field, not
                ' bytes.
                Case IntelCount
                    Message.Count = Message.Count & ch

                    fieldCharCount = fieldCharCount + 1
                    If fieldCharCount = NumCountBytes Then
                        DecodeStatus = IntelAddress
                        fieldCharCount = 0

                    End If
                Case IntelAddress
                    Message.Address = Message.Address & ch

                    fieldCharCount = fieldCharCount + 1
                    If fieldCharCount = NumAddressBytes Then
                        DecodeStatus = IntelType
                        fieldCharCount = 0


                    End If
                Case IntelType
                    Message.Type = Message.Type & ch
                    fieldCharCount = fieldCharCount + 1
                    If fieldCharCount = NumTypeBytes Then
                        fieldCharCount = 0
                        ' A count of 00 has no data field, so decoding goes straight to the
                        ' checksum.
                        If Val("&h" & Message.Count) > 0 Then
                            DecodeStatus = IntelString
                        Else
                            DecodeStatus = IntelCRC
                        End If

                    End If
                Case IntelString
                    Message.Buffer = Message.Buffer & ch

                    fieldCharCount = fieldCharCount + 1
                    ' The data length in characters is twice the hex count. For example, count 10
                    ' means 16 bytes, which is 32 characters.
                    If fieldCharCount = CInt("&h" & Trim(Message.Count)) * 2 Then
                        fieldCharCount = 0
                        DecodeStatus = IntelCRC

                    End If
                Case IntelCRC
                    Message.Checksum = Message.Checksum & ch
                    fieldCharCount = fieldCharCount + 1
                    ' With SerialTask set to DummyTask the checksum characters are only gathered.
                    ' The status stays IntelCRC, and nothing else happens until the next ':'
                    ' clears the record.
                    If SerialTask = DummyTask Then
                        Exit Sub
                    End If
                    If fieldCharCount = NumCRCBytes Then
                        fieldCharCount = 0
                        DecodeStatus = IntelIdle
                        ' byteSum adds the count, both address bytes and the last two characters
                        ' of Type, then each data byte in the loop below. The test further down
                        ' compares this total against the same rule EncodeIntel uses.
                        byteSum = CInt("&h" & Message.Count)
                        byteSum = byteSum + CInt("&h" & Left(Message.Address, 2))
                        byteSum = byteSum + CInt("&h" & Right(Message.Address, 2))
                        byteSum = byteSum + CInt("&h" & Right(Message.Type, 2))
                        ' IntelIncoming rebuilds the reply as hex text without ':' or checksum, in
                        ' the layout EncodeIntel sends, so it can be set beside IntelOutgoing.
                        IntelIncoming = Message.Count & Message.Address & Message.Type
                        ' The loop runs Count+1 times. The last Mid lies past the data and gives
                        ' "", which adds nothing, so byteSum and IntelIncoming cover exactly Count
                        ' bytes.
                        For loop2 = 0 To CInt("&h" & Message.Count)
                            byteSum = byteSum + CInt(Val("&h" & Mid(Message.Buffer, (loop2 * 2) + 1, 2)))
                            IntelIncoming = IntelIncoming & Mid(Message.Buffer, (loop2 * 2) + 1, 2)

                        Next loop2
                        If Loggit Then LogFile(Timing / 10 & " IntelIncoming " & IntelIncoming)


                        MDIParent1.txtIn.Text = IntelIncoming

                        ' During a file flash each reply moves on to the next file line, skipping
                        ' the checksum and echo tests below. Lines whose data are all FF are
                        ' skipped. The data start at character 10, after ':', count, address and
                        ' type. The width tested is 32 characters when the reply count is 10, and
                        ' 64 otherwise.
                        If SerialTask = WriteFile Then
                            FileIndex = FileIndex + 1
                            If Message.Count = "10" Then
                                Do Until Mid(FileIn(FileIndex), 10, 32) <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                    FileIndex = FileIndex + 1
                                Loop
                            Else
                                Do Until Mid(FileIn(FileIndex), 10, 64) <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                    FileIndex = FileIndex + 1
                                Loop
                            End If


                            ' Progress shows one decimal place. For example, FileIndex 50 of
                            ' FileInLen 400 gives Int(125)/10, which is 12.5%.
                            If FileIndex < LastFileIndex Then
                                frmFlashOld.proFlash.Value = FileIndex
                                frmFlashOld.lblProgress.Text = "Progress - " & FileIndex & "/" & FileInLen & " - " & Int((FileIndex / FileInLen) * 1000) / 10 & "% "
                                frmFlashOld.Timer1.Enabled = False

                                MDIParent1.Timer1.Enabled = False
                                SerialRetry = 10
                                frmFlashOld.Refresh()
                                frmFlashOld.proFlash.Refresh()
                                SendIntel()

                            Else


                                ' Past LastFileIndex the last line is sent, the radio is reset and
                                ' SerialTask becomes DummyTask. From then on, later replies are
                                ' only gathered up to their checksum.
                                frmFlashOld.Timer1.Enabled = False
                                SendIntel()
                                ' EndTime is seconds since midnight. Str puts a space before
                                ' positive numbers, so 135 seconds gives Mins 2, Secs 15 and ' 2
                                ' min 15 sec'. Each completion branch below splits the time the
                                ' same way.
                                EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                If Int(EndTime - StartTime) > 59 Then
                                    Mins = Int(EndTime - StartTime) \ 60
                                    Secs = (EndTime - StartTime) - (Mins * 60)
                                    elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                Else
                                    elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                End If
                                Beep()
                                MDIParent1.WriteToSerial(":000000FF01")
                                frmFlashOld.Timer1.Enabled = False
                                SerialTask = DummyTask
                                MsgBox("Programming Time " & elapsedText, , "Flash Programming Completed")
                                MDIParent1.Timer1.Enabled = False
                                frmFlashOld.Timer1.Enabled = False
                                frmFlashOld.proFlash.Visible = False
                                frmFlashOld.lblProgress.Visible = False
                                frmFlashOld.cmdProgramFlash.Enabled = False
                                frmFlashOld.cmdEraseFlash.Enabled = False
                            End If
                            Exit Sub
                        End If

                        ' Hex of a negative Integer gives eight digits, so the last two are the
                        ' two's-complement checksum. Hex yields upper-case digits, so a reply that
                        ' sends its checksum in lower case does not match.
                        If Right("00" & Hex(0 - byteSum), 2) = Message.Checksum Then
                            ' IntelLen is the length of the last sent frame, which is the body
                            ' plus 3. So replyBody is the reply cut to the sent body's length, and
                            ' sentBody is that body without ':' and checksum. Equality means the
                            ' reply begins exactly like the request that was sent.
                            replyBody = Left(IntelIncoming, IntelLen - 3)
                            sentBody = Left(IntelOutgoing, IntelLen - 2)
                            sentBody = Right(sentBody, Len(sentBody) - 1)
                            ' replyOk is a fresh local, so a reply identical to the sent frame leaves
                            ' it False and skips the type check below.
                            If replyBody <> sentBody Then
                                replyOk = False
                                Select Case Message.Type
                                    ' RFType becomes 1 only when a KM3000 replies 01. A reply
                                    ' other than 01 sets it to 0, and 01 from another product
                                    ' leaves it as it was. The pending read or write then starts.
                                    Case RadioRFType
                                        If Loggit Then LogFile(Timing / 10 & " RadioRFType Reply to " & Trim(Hex(IntelAddr)))
                                        MDIParent1.tmrRFType.Enabled = False
                                        If Message.Buffer = "01" Then
                                            Select Case Product
                                                Case ProductType.KM3000
                                                    RFType = 1
                                            End Select


                                        Else
                                            RFType = 0
                                        End If
                                        Select Case ActionType
                                            Case ACTION_READ
                                                MDIParent1.DoRead()
                                            Case ACTION_WRITE
                                                MDIParent1.DoWrite()
                                        End Select
                                        ' DoRead and DoWrite have sent the first request and armed its
                                        ' timer, so the address advance below is skipped.
                                        Exit Sub
                                    ' The same RFType rule applies here. A KM3000 erase task
                                    ' continues with DoWriteKM3000, and during WriteFlash the
                                    ' reply ends here without moving the address.
                                    Case EraseSector
                                        If Message.Buffer = "01" Then
                                            Select Case Product
                                                Case ProductType.KM3000
                                                    RFType = 1
                                            End Select


                                        Else
                                            RFType = 0
                                        End If

                                        If SerialTask = EraseSector Then
                                            MDIParent1.DoWriteKM3000()

                                            Exit Sub
                                        End If
                                        If SerialTask = WriteFlash Then
                                            Exit Sub
                                        End If
                                        replyOk = True
                                    ' A Message.Type not listed in this Select leaves replyOk
                                    ' False and raises the failure box below.
                                    Case ReadEEprom, ReadSector, WriteEEprom, ReadVersion, EraseFlash, EraseFlash2, IntelReset
                                        replyOk = True
                                    Case Set19200
                                        replyOk = True
                                        ' During WriteFlash a speed reply ends the call here,
                                        ' before the address advance.
                                        If SerialTask = WriteFlash Then
                                            Exit Sub
                                        End If
                                    Case Set4800
                                        replyOk = True
                                        If SerialTask = WriteFlash Then
                                            Exit Sub
                                        End If
                                    Case CopyFlash
                                        replyOk = True
                                End Select


                                If replyOk = False Then
                                    MDIParent1.Timer1.Enabled = False
                                    MsgBox("Incorrect Reply - Programming Failure", , "Intel Write")
                                Else
                                    MDIParent1.Timer1.Enabled = False
                                End If
                            End If

                            '  RESPONSE OK
                            If replyOk Then
                                MDIParent1.Timer1.Enabled = False
                                SerialRetry = 20
                            End If
                            ' This test is reached for every reply whose checksum matches. A block
                            ' remains while IntelAddr + IntelAmount is below IntelEndAddr. For
                            ' example, with start 0, amount 32 and end 128, the replies for 0, 32
                            ' and 64 advance, and the reply for 96 takes the completion branch.
                            If (IntelAddr + IntelAmount) < IntelEndAddr Then
                                ' Reads only advance the address here. ActionIntel stores the
                                ' reply data using the address carried in the reply itself, so the
                                ' advance does not move where that data lands.
                                If SerialTask = ReadSector Then
                                    IntelAddr = IntelAddr + IntelAmount
                                End If


                                If SerialTask = ReadEEprom Then
                                    IntelAddr = IntelAddr + IntelAmount
                                End If
                                ' Flash writes take the next block from EE3 and skip blocks that
                                ' are all FF. The skip compares against a 64-character string, so
                                ' it only applies when IntelAmount is 32. A Mid past the end of
                                ' EE3 gives '', which ends the loop.
                                If SerialTask = WriteFlash Then 'ACTION THE WRITING TO NOVRAM

                                    IntelAddr = IntelAddr + IntelAmount
                                    IntelData = Mid(EE3, (IntelAddr * 2) + 1, IntelAmount * 2)
                                    Do Until IntelData <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                        IntelAddr = IntelAddr + IntelAmount
                                        IntelData = Mid(EE3, (IntelAddr * 2) + 1, IntelAmount * 2)
                                    Loop

                                End If

                                If SerialTask = WriteEEprom Then
                                    If Product = ProductType.KM4000 Then
                                        ' For the KM4000, once a write reaches the window &H3D00 to
                                        ' &H3FFF, the next block goes to &H4000 and the rest of
                                        ' the window is left unwritten. With 32-byte blocks the
                                        ' sequence is &H3CE0, &H3D00, then &H4000.
                                        If InRange(IntelAddr, &H3D00, &H3FFF) Then
                                            IntelAddr = &H4000
                                        Else
                                            IntelAddr = IntelAddr + IntelAmount
                                        End If
                                    Else
                                        IntelAddr = IntelAddr + IntelAmount
                                    End If

                                    Select Case Product
                                        Case ProductType.KG510B, ProductType.KM4000
                                            IntelData = Mid(EEDataBuffer, (IntelAddr * 2) + 1, IntelAmount * 2)
                                        Case ProductType.KG510
                                            ' The KG510's image starts at radio address 5888, so
                                            ' address 5920 maps to buffer position 65.
                                            IntelData = Mid(EEDataBuffer, ((IntelAddr - 5888) * 2) + 1, IntelAmount * 2)
                                    End Select
                                End If
                                ' This reply's data is stored first, then the request for the new
                                ' address is sent.
                                ActionIntel()
                                SerialRetry = 20
                                SendIntel()

                                ' And binds tighter than Or, so the last part reads SerialTask =
                                ' ReadSector And SerialTask <> ''. The display is updated after
                                ' the next request has gone, so a progress value outside the bar's
                                ' range throws into the Catch without stopping the transfer. For
                                ' example, a KG510 with ProgStart 5888, ProgEnd 9984 and IntelAddr
                                ' 6912 shows 25%.
                                If SerialTask = ReadEEprom Or SerialTask = WriteEEprom Or SerialTask = WriteFlash Or SerialTask = ReadSector And SerialTask <> "" Then
                                    Select Case Product
                                        Case ProductType.KG510
                                            MDIParent1.txtProg.Text = Str(Int((IntelAddr - ProgStart) / (ProgEnd - ProgStart) * 100)) & "%"
                                            MDIParent1.ProgressBar1.Value = (((IntelAddr - ProgStart) / (ProgEnd - ProgStart)) * 100)
                                        Case Else
                                            MDIParent1.txtProg.Text = Str(Int(IntelAddr / (ProgEnd - ProgStart) * 100)) & "%"
                                            MDIParent1.ProgressBar1.Value = (((IntelAddr - ProgStart) / (ProgEnd - ProgStart)) * 100)

                                    End Select
                                End If

                            Else

                                ' Last block. Its data is stored, then the first matching
                                ' completion branch below resets the radio, returns the port to
                                ' 4800 and reports the time.
                                MDIParent1.Timer1.Enabled = False


                                ' An IntelReset reply carries nothing to store.
                                If Message.Type <> IntelReset Then ActionIntel()

                                ' KG510B completes here for any task except the two erases and the
                                ' version read. On a read, EE5X is unpacked before the time is
                                ' shown.
                                If Product = ProductType.KG510B And SerialTask <> EraseFlash And SerialTask <> EraseFlash2 And SerialTask <> ReadVersion Then

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    MDIParent1.txtProg.Visible = False
                                    MDIParent1.ProgressBar1.Visible = False
                                    ResetRadio()
                                    ' Set up speed for next read - 4800
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()

                                    If Int(EndTime - StartTime) > 59 Then
                                        Mins = Int(EndTime - StartTime) \ 60
                                        Secs = (EndTime - StartTime) - (Mins * 60)
                                        elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = ProgRead Then
                                        frmProgKF510_b.UnPackEE5X()
                                        MsgBox("Read Time " & elapsedText, , "Reading Completed")
                                    ElseIf ProgMode = ProgWrite Then
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If

                                    ProgMode = ProgNone
                                    Exit Sub
                                End If


                                ' KG510 completes here only for EEPROM reads. Its writes reach the
                                ' general EEPROM branch further down.
                                If Product = ProductType.KG510 And SerialTask = ReadEEprom And SerialTask <> ReadVersion Then

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    MDIParent1.txtProg.Visible = False
                                    MDIParent1.ProgressBar1.Visible = False
                                    ResetRadio()
                                    ' Set up speed for next read - 4800
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()

                                    If Int(EndTime - StartTime) > 59 Then
                                        Mins = Int(EndTime - StartTime) \ 60
                                        Secs = (EndTime - StartTime) - (Mins * 60)
                                        elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = ProgRead Then
                                        ' The KG510 reads into EEDataBuffer, so the image is
                                        ' copied into EE5N before unpacking.
                                        EE5N = EEDataBuffer
                                        frmProgKF510_n.UnPackEE5N()
                                        MsgBox("Read Time " & elapsedText, , "Reading Completed")
                                    ElseIf ProgMode = ProgWrite Then
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If

                                    ProgMode = ProgNone
                                    Exit Sub
                                End If


                                ' KM4000 completes under the same rule as KG510B, unpacking
                                ' through frmProgKM4000 on a read.
                                If Product = ProductType.KM4000 And SerialTask <> EraseFlash And SerialTask <> EraseFlash2 And SerialTask <> ReadVersion Then
                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    MDIParent1.txtProg.Visible = False
                                    MDIParent1.ProgressBar1.Visible = False
                                    ResetRadio()

                                    ' Set up speed for next read - 4800
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()

                                    If Int(EndTime - StartTime) > 59 Then
                                        Mins = Int(EndTime - StartTime) \ 60
                                        Secs = (EndTime - StartTime) - (Mins * 60)
                                        elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = ProgRead Then

                                        frmProgKM4000.UnpackEE42()
                                        MsgBox("Read Time " & elapsedText, , "Reading Completed")
                                    ElseIf ProgMode = ProgWrite Then
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If
                                    ProgMode = ProgNone
                                    Exit Sub


                                End If
                                ' KM3000 completes here only after sector reads; its other tasks
                                ' continue below.
                                If Product = ProductType.KM3000 And SerialTask = ReadSector Then

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    MDIParent1.txtProg.Visible = False
                                    MDIParent1.ProgressBar1.Visible = False
                                    ResetRadio()
                                    ' Set up speed for next read - 4800
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()

                                    If Int(EndTime - StartTime) > 59 Then
                                        Mins = Int(EndTime - StartTime) \ 60
                                        Secs = (EndTime - StartTime) - (Mins * 60)
                                        elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = ProgRead Then
                                        frmProgKM3000.UnPackEE3(False)
                                        MsgBox("Read Time " & elapsedText, , "Reading Completed")
                                    ElseIf ProgMode = ProgWrite Then
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If
                                    ProgMode = ProgNone
                                    Exit Sub
                                End If
                                MDIParent1.txtProg.Visible = False
                                MDIParent1.ProgressBar1.Visible = False

                                ' General EEPROM completion. SerialTask is cleared, so the
                                ' WriteFlash, ReadVersion and EraseFlash tests below cannot also
                                ' match. On a read, a reset reply ends the call; otherwise
                                ' ProgMode is cleared with no message.
                                If SerialTask = ReadEEprom Or SerialTask = WriteEEprom Then
                                    If SerialTask <> ReadVersion Then
                                        ResetRadio()
                                        ComSpeed = "4800,N,8,1"
                                        MDIParent1.OpenACommPort()
                                        SerialTask = ""
                                    End If

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    If ProgMode = ProgRead Then
                                        If Message.Type = IntelReset Then Exit Sub
                                    ElseIf ProgMode = ProgWrite Then
                                        If Int(EndTime - StartTime) > 59 Then
                                            Mins = Int(EndTime - StartTime) \ 60
                                            Secs = (EndTime - StartTime) - (Mins * 60)
                                            elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                        Else
                                            elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                        End If
                                        Beep()
                                        MDIParent1.Timer1.Enabled = False
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If
                                    ProgMode = ProgNone
                                End If


                                ' Flash-write completion follows the same steps as the EEPROM
                                ' branch above.
                                If SerialTask = WriteFlash Then


                                    '  Return to 4800

                                    ResetRadio()
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()
                                    SerialTask = ""

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    If ProgMode = ProgRead Then
                                        If Message.Type = IntelReset Then Exit Sub
                                    ElseIf ProgMode = ProgWrite Then
                                        If Int(EndTime - StartTime) > 59 Then
                                            Mins = Int(EndTime - StartTime) \ 60
                                            Secs = (EndTime - StartTime) - (Mins * 60)
                                            elapsedText = Str(Mins) & " min" & Str(Secs) & " sec"
                                        Else
                                            elapsedText = Str(Int(EndTime - StartTime)) & " secs"
                                        End If
                                        Beep()
                                        MDIParent1.Timer1.Enabled = False
                                        MsgBox("Write Time " & elapsedText, , "Programming Completed")
                                    End If
                                    ProgMode = ProgNone
                                End If

                                If SerialTask = ReadVersion Then

                                    versionText = ""
                                    ' Version text starts after the 8 header digits of
                                    ' IntelIncoming, and bytes outside 32 to 127 become spaces.
                                    ' The loop covers every data byte but the last: a 4-byte reply
                                    ' has length 16, so the loop runs to 6 and gives 3 characters.
                                    For loop2 = 1 To Len(IntelIncoming) - 10 Step 2
                                        If Val("&h" & Mid(IntelIncoming, loop2 + 8, 2)) < 32 Or Val("&h" & Mid(IntelIncoming, loop2 + 8, 2)) > 127 Then
                                            If (loop2 + 7) < Len(IntelIncoming) Then
                                                Mid(IntelIncoming, loop2 + 8, 2) = "20"
                                            End If
                                        End If
                                        versionText = versionText & Chr(CInt("&h" & Mid(IntelIncoming, loop2 + 8, 2)))
                                    Next loop2
                                    If Product = ProductType.KG510B Then
                                        MDIParent1.lblVersion.Visible = True
                                        MDIParent1.txtVersion.Visible = True
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & versionText
                                        ResetRadio()

                                    ElseIf Product = ProductType.KM4000 Then
                                        MDIParent1.lblVersion.Visible = True
                                        MDIParent1.txtVersion.Visible = True
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & versionText
                                        Console.WriteLine(MDIParent1.txtVersion.Text)
                                        ' The KM4000 expects DoingVersion replies, and the radio is
                                        ' reset only after the last one.
                                        DoingVersion = DoingVersion - 1
                                        If DoingVersion = 0 Then
                                            MDIParent1.lblRetryCount.Visible = False
                                            MDIParent1.txtRetryCount.Visible = False
                                            ResetRadio()
                                        End If
                                    Else
                                        MDIParent1.lblVersion.Visible = True
                                        MDIParent1.txtVersion.Visible = True
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & versionText
                                        ResetRadio()
                                    End If
                                End If

                                ' Only the EraseFlash task reports here; EraseFlash2 ends without
                                ' a message.
                                If SerialTask = EraseFlash Then
                                    frmFlashOld.Timer1.Enabled = False
                                    MsgBox("Flash Erased")
                                End If
                            End If
                        Else
                            ' A bad checksum only returns the decoder to idle. Timer1 is left
                            ' running, and no retry is sent from here.
                            DecodeStatus = IntelIdle
                        End If
                    End If

                    Exit Select
                ' Characters outside a record land here and keep the decoder idle.
                Case Else

                    DecodeStatus = IntelIdle

            End Select

            ' A ':' starts a new record, clearing every field and the Static counter. Except when
            ' Mode is 9, SerialRetry is also reset to 10. FirstTry is cleared as well.
            If ch = ":" Then
                If Mode <> 9 Then
                    SerialRetry = 10
                End If

                DecodeStatus = IntelCount
                Message.Count = ""
                Message.Address = ""
                Message.Buffer = ""
                Message.Type = ""
                Message.Checksum = ""
                fieldCharCount = 0
                FirstTry = False
            End If


        Catch
            ' The Catch keeps DecodeStatus and the field counter, so decoding resumes in the same
            ' field with the next character.
            Err.Clear()
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Returns the 1-based start of the last match of sFind, or 0 when there is none. Each search
    ''' starts one past the previous match, so overlapping matches count. For example, 'a.b.c' with
    ''' '.' gives 4, and 'aaa' with 'aa' gives 2.
    ''' </summary>
    Public Function InStrR(ByVal sTarget As String, ByVal sFind As String, _
                                        ByVal iCompare As CompareMethod) As Long
        Dim lngResult As Long
        Dim lngStart As Long

        lngStart = InStr(1, sTarget, sFind, iCompare)
        Do While lngStart > 0
            lngResult = lngStart
            lngStart = InStr(lngResult + 1, sTarget, sFind, iCompare)
        Loop
        InStrR = lngResult

    End Function

    ''' <summary>
    ''' A count of 0 or less gives "".
    ''' </summary>
    Public Function RepeatString(ByVal count As Int16, ByVal text As String) As String
        Dim loopy As Int16
        Dim strg As String
        strg = ""
        ' Each pass appends one copy, so count 3 and 'ab' give 'ababab'.
        For loopy = 1 To count
            strg = strg & text
        Next loopy
        Return strg
    End Function

    ''' <summary>
    ''' Gives each tones.dat line a radio code, skipping lines that read exactly '0'. Because
    ''' tones.dat fills ToneInfo from 1, ToneLookup(i) describes ToneInfo(i + 1), and index 0 always
    ''' gets code 0. Skipped indexes are not written and keep their old value. For example, with
    ''' lines 'a', '0', 'b', index 0 gets 0, index 1 is skipped and index 2 gets 1. Unfilled
    ''' ToneInfo entries compare equal to '' in VB string comparison, so they are not '0' and get
    ''' codes too.
    ''' </summary>
    Public Sub IndexTones()
        Dim loopy As Integer
        Dim radioCode As Integer
        radioCode = 0
        For loopy = 0 To UBound(ToneInfo) - 1
            If loopy = 0 Or (loopy > 0 And ToneInfo(loopy + 1) <> "0") Then
                ToneLookup(loopy) = radioCode
                radioCode = radioCode + 1
            End If
        Next loopy


    End Sub

    ''' <summary>
    ''' A direct index: a tone position goes in and its radio code comes out. A position outside
    ''' ToneLookup's bounds throws.
    ''' </summary>
    Public Function ToneToRadioLookup(ByVal Tone As Integer) As Integer
        Return ToneLookup(Tone)
    End Function
    Public Function RadioToToneLookup(ByVal Radio As Integer) As Integer
        Return ToneLookup(ToneLookup(Radio))
    End Function


    ''' <summary>
    ''' The reverse of ToneToRadioLookup. It returns the lowest index from 0 to 255 whose code
    ''' equals Tone, or 0 when Tone is 0 or nothing matches. For example, with codes 0, 0, 1, a Tone
    ''' of 1 gives index 2.
    ''' </summary>
    Public Function CTCSSDCSToneLookup(ByVal Tone As Integer) As Integer
        Dim loopy As Integer
        Dim rval As Integer = 0
        If Tone = 0 Then Return rval

        For loopy = 0 To 255
            If ToneLookup(loopy) = Tone Then
                rval = loopy
                Exit For
            End If
        Next loopy
        Return rval
    End Function

    ''' <summary>
    ''' Accepts 0 to 127. The '0' prefix makes an empty entry read as 0 and pass. Text that is not a
    ''' whole number, including a minus sign, makes CInt throw to the caller.
    ''' </summary>
    Function CheckPfix(ByVal PfixStr As String) As Boolean
        Dim pval As Integer
        pval = CInt("0" & PfixStr)
        If pval < 128 Then
            Return True
        Else
            MsgBox("Prefix out of range - Should be 0 to 127")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Accepts 1 to 8191. Unlike the prefix check, an empty entry reads as 0 and is refused with a
    ''' message.
    ''' </summary>
    Function CheckIdent(ByVal IdentStr As String) As Boolean
        Dim pval As Integer
        pval = CInt("0" & IdentStr)
        If pval > 0 And pval <= 8191 Then
            Return True
        Else
            MsgBox("Ident out of range - Should be 1 to 8191")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the text before the first F. For example, '1234FFFF' gives '1234' and 'F12' gives
    ''' ''.
    ''' </summary>
    Public Function RemoveF(ByVal text As String) As String
        Dim fpos As Integer = InStr(1, text, "F")
        If fpos > 0 Then
            Return Mid(text, 1, fpos - 1)
        Else
            Return text
        End If

    End Function
    Public Function GetIPv4Address() As String
        ' Returns the first address the local host name resolves to, as text. An empty address
        ' list would throw at index 0.
        GetIPv4Address = System.Net.Dns.Resolve(System.Net.Dns.GetHostName()).AddressList(0).ToString()
    End Function


    ''' <summary>
    ''' DBNull becomes ''. Anything else goes through implicit conversion to String. If that
    ''' conversion throws, the Catch leaves ts at '', and Nothing passes through as Nothing.
    ''' </summary>
    Function ObjToStr(ByVal Inp As Object) As String
        Dim ts As String = ""
        Try
            If IsDBNull(Inp) Then
                ts = ""
            Else
                ts = Inp
            End If
        Catch
            Err.Clear()
        End Try
        Return ts
    End Function

    ''' <summary>
    ''' Fills entries 1 to 38 of M_MessageLookup, where C is the character and L its Morse pattern.
    ''' '.' and '-' are the marks, and '_' sits between the marks of one character. Entry 37 maps a
    ''' space to seven '_', and entry 38 pairs '' with ''.
    ''' </summary>
    Sub LoadMorse()

        Try
            M_MessageLookup(1).C = "A"
            M_MessageLookup(1).L = "._-"
            M_MessageLookup(2).C = "B"
            M_MessageLookup(2).L = "-_._._."
            M_MessageLookup(3).C = "C"
            M_MessageLookup(3).L = "-_._-_."
            M_MessageLookup(4).C = "D"
            M_MessageLookup(4).L = "-_._."
            M_MessageLookup(5).C = "E"
            M_MessageLookup(5).L = "."
            M_MessageLookup(6).C = "F"
            M_MessageLookup(6).L = "._._-_."
            M_MessageLookup(7).C = "G"
            M_MessageLookup(7).L = "-_-_."
            M_MessageLookup(8).C = "H"
            M_MessageLookup(8).L = "._._._."
            M_MessageLookup(9).C = "I"
            M_MessageLookup(9).L = "._."
            M_MessageLookup(10).C = "J"
            M_MessageLookup(10).L = "._-_-_-"
            M_MessageLookup(11).C = "K"
            M_MessageLookup(11).L = "-_._-"
            M_MessageLookup(12).C = "L"
            M_MessageLookup(12).L = "._-_._."
            M_MessageLookup(13).C = "M"
            M_MessageLookup(13).L = "-_-"
            M_MessageLookup(14).C = "N"
            M_MessageLookup(14).L = "-_."
            M_MessageLookup(15).C = "O"
            M_MessageLookup(15).L = "-_-_-"
            M_MessageLookup(16).C = "P"
            M_MessageLookup(16).L = "._-_-_."
            M_MessageLookup(17).C = "Q"
            M_MessageLookup(17).L = "-_-_._-"
            M_MessageLookup(18).C = "R"
            M_MessageLookup(18).L = "._-_."
            M_MessageLookup(19).C = "S"
            M_MessageLookup(19).L = "._._."
            M_MessageLookup(20).C = "T"
            M_MessageLookup(20).L = "-"
            M_MessageLookup(21).C = "U"
            M_MessageLookup(21).L = "._._-"
            M_MessageLookup(22).C = "V"
            M_MessageLookup(22).L = "._._._-"
            M_MessageLookup(23).C = "W"
            M_MessageLookup(23).L = "._-_-"
            M_MessageLookup(24).C = "X"
            M_MessageLookup(24).L = "-_._._-"
            M_MessageLookup(25).C = "Y"
            M_MessageLookup(25).L = "-_._-_-"
            M_MessageLookup(26).C = "Z"
            M_MessageLookup(26).L = "-_-_._."
            M_MessageLookup(27).C = "0"
            M_MessageLookup(27).L = "-_-_-_-_-"
            M_MessageLookup(28).C = "1"
            M_MessageLookup(28).L = "._-_-_-_-"
            M_MessageLookup(29).C = "2"
            M_MessageLookup(29).L = "._._-_-_-"
            M_MessageLookup(30).C = "3"
            M_MessageLookup(30).L = "._._._-_-"
            M_MessageLookup(31).C = "4"
            M_MessageLookup(31).L = "._._._._-"
            M_MessageLookup(32).C = "5"
            M_MessageLookup(32).L = "._._._._."
            M_MessageLookup(33).C = "6"
            M_MessageLookup(33).L = "-_._._._."
            M_MessageLookup(34).C = "7"
            M_MessageLookup(34).L = "-_-_._._."
            M_MessageLookup(35).C = "8"
            M_MessageLookup(35).L = "-_-_-_._."
            M_MessageLookup(36).C = "9"
            M_MessageLookup(36).L = "-_-_-_-_."
            M_MessageLookup(37).C = " "
            M_MessageLookup(37).L = "_______"
            M_MessageLookup(38).C = ""
            M_MessageLookup(38).L = ""

        Catch
            Err.Clear()

        End Try

    End Sub
    ''' <summary>
    ''' Scans all 38 entries with no early exit, so the last match wins. A character that is not in
    ''' the table gives ''.
    ''' </summary>
    Public Function GetMorse(ByVal C As String) As String
        Dim index As Integer
        Try
            GetMorse = ""
            For index = 1 To 38
                If M_MessageLookup(index).C = C Then
                    GetMorse = M_MessageLookup(index).L
                End If
            Next index

        Catch
            Err.Clear()

        End Try

    End Function

    ''' <summary>
    ''' Checks the text, converts it to Morse with a space added at each end, clears Tones(1) to
    ''' Tones(300), then writes one tone code per Morse symbol into Tones(1), Tones(2) and so on.
    ''' For 'E' the Morse string is seven '_', a space, '.', a space, seven '_' and three spaces, 20
    ''' symbols in all. So Tones 1 to 7 are 1, Tones 8 is 3, Tones 9 is 17, Tones 10 is 3, Tones 11
    ''' to 17 are 1, and Tones 18 to 20 are 3.
    ''' </summary>
    Function RepeaterToMorse(ByVal txt As String) As Boolean
        Dim loopy As Integer
        Dim morse As String
        Dim symbol As String
        Try
            RepeaterToMorse = True
            If Not IsAlphaNumeric(txt) Then
                MsgBox("Not alphanumeric", , "Repeater Message")
                RepeaterToMorse = False
                Exit Function
            End If
            morse = ConvertMorse(" " & txt & " ")

            For loopy = 1 To 300
                Tones(loopy) = 0
            Next loopy

            Console.WriteLine(Len(morse))
            For loopy = 1 To Len(morse)

                symbol = Mid(morse, loopy, 1)
                If symbol = "." Then
                    Tones(loopy) = 17
                ElseIf symbol = "-" Then
                    Tones(loopy) = 19
                ElseIf symbol = " " Then
                    Tones(loopy) = 3
                ElseIf symbol = "_" Then
                    Tones(loopy) = 1
                End If

            Next loopy

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()

        End Try

    End Function

    ''' <summary>
    ''' Joins the pattern of each character with one space between characters and ends with three
    ''' spaces. A character with no pattern adds nothing, but its separating space is still written.
    ''' </summary>
    Function ConvertMorse(ByVal txt As String) As String
        Dim loopy As Integer
        Dim morse As String
        Try

            morse = ""
            For loopy = 1 To Len(txt)
                morse = morse & GetMorse(Mid(txt, loopy, 1))
                If loopy < Len(txt) Then morse = morse & " "

            Next loopy
            morse = morse & "   "
            Return morse
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()

        End Try

    End Function

    ''' <summary>
    ''' Returns True when every character is an ASCII letter, digit or space. An empty string also
    ''' gives True, because the pattern finds nothing to match.
    ''' </summary>
    Function IsAlphaNumeric(ByVal strToCheck As String) As Boolean

        Dim objAlphaNumericPattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9 ]")

        Return Not objAlphaNumericPattern.IsMatch(strToCheck)

    End Function
End Module
