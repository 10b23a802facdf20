Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports MT.Grid


Module funcs

    ''' <summary>
    ''' Loads config.dat, the tone list and three IF frequency tables from the program folder, then
    ''' sizes the image buffers and fills the Morse table. There is no Try, so a missing file, a
    ''' non-numeric TYPE or MODE, or a short table line raises to the caller.
    ''' </summary>
    Public Sub DoInits()

        Dim fnum As Integer
        Dim msg As String
        Dim value As String
        Dim tstr As String = ""
        Dim cnt As Integer

        value = ""
        fnum = FreeFile()

        FileOpen(fnum, My.Application.Info.DirectoryPath & "\config.dat", OpenMode.Input)


        Do Until EOF(fnum)
            tstr = LineInput(fnum)
            ' Lines are KEY=VALUE, both upper-cased. A line without "=" keeps the previous value,
            ' which only the flag keys KF510 and KF510-B ignore.
            Dim param As Integer = InStr(tstr, "=")
            If param > 0 Then
                msg = UCase(Left(tstr, param - 1))
                value = UCase(Right(tstr, Len(tstr) - param))
            Else
                msg = UCase(tstr)
            End If
            Select Case msg
                Case "PORT"
                    ' The "0" prefix turns an empty value into port 0.
                    LastPort = CInt("0" & value)
                Case "TYPE"
                    LastType = CInt(value)
                Case "MODE"
                    LastMode = CInt(value)
                Case "MAXSER"
                    ' Any other MAXSER value leaves MAX_SER unchanged.
                    If value = "19200" Then MAX_SER = 0
                    If value = "38400" Then MAX_SER = 1
                    If value = "57600" Then MAX_SER = 2
                Case "KF510"
                    KF510 = True
                Case "KF510-B"
                    KF510_B = True
            End Select

        Loop
        FileClose(fnum)


        fnum = FreeFile()
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\tones.dat", OpenMode.Input)
        ' Entries start at index 1, so ToneInfo(0) is never set. Maxtones counts every line, blank
        ' ones included.
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then ToneInfo(cnt) = LineInput(fnum)
        Loop
        FileClose(fnum)
        Maxtones = cnt

        fnum = FreeFile()
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\kf510iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then tstr = LineInput(fnum)
            ' Every line, the last included, needs four comma fields here (three in the KM
            ' tables), or the index throws.
            Dim tsstr() As String = Split(tstr, ",")
            KF510IFInfo(cnt).Band = tsstr(0)
            KF510IFInfo(cnt).Freq = tsstr(1)
            KF510IFInfo(cnt).StartFreq = tsstr(2)
            KF510IFInfo(cnt).RefFreq = tsstr(3)
        Loop
        FileClose(fnum)
        MaxKF510IFInfo = cnt

        fnum = FreeFile()
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\km3000iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then tstr = LineInput(fnum)
            Dim tsstr() As String = Split(tstr, ",")
            KM3000IFInfo(cnt).Band = tsstr(0)
            KM3000IFInfo(cnt).Freq = tsstr(1)
            KM3000IFInfo(cnt).StartFreq = tsstr(2)
        Loop
        FileClose(fnum)
        MaxKM3000IFInfo = cnt

        fnum = FreeFile()
        FileOpen(fnum, My.Application.Info.DirectoryPath & "\km4000iffreq.dat", OpenMode.Input)
        cnt = 0
        Do Until EOF(fnum)
            cnt = cnt + 1
            If Not EOF(fnum) Then tstr = LineInput(fnum)
            Dim tsstr() As String = Split(tstr, ",")
            KM4000IFInfo(cnt).Band = tsstr(0)
            KM4000IFInfo(cnt).Freq = tsstr(1)
            KM4000IFInfo(cnt).StartFreq = tsstr(2)
        Loop
        FileClose(fnum)
        MaxKM4000IFInfo = cnt

        DataBuffer = ""
        EEDataBuffer = ""
        ' Later Mid statements write into these strings in place and cannot extend them. 8192 hex
        ' digits hold 4096 bytes.
        DataBuffer = DataBuffer.PadRight(8192, "0")
        EEDataBuffer = EEDataBuffer.PadRight(8192, "0")
        LoadMorse()
    End Sub

    ''' <summary>
    ''' Routes each received character to the decoders for the current Mode and Product. Information
    ''' mode (10) writes the radio as Program mode does, so its replies go the same way. Any other
    ''' mode drops the data.
    ''' </summary>
    Sub ReceivedData(ByVal Data As String)
        Dim loopy As Integer
        Dim COL As String
        Dim start As Integer = 1

        If Loggit Then LogFile(Timing / 10 & " ReceivedData " & Data)

        For loopy = start To Len(Data)
            COL = Mid(Data, loopy, 1)
            Select Case Mode
                Case 7, 8, 9
                    DecodeIntelOld(COL)
                Case 1, 10
                    Select Case Product
                        Case 1
                            DecodeIntelOld(COL)
                        Case 2
                            DecodeIntelOld(COL)
                        Case 3
                            DecodeIntelOld(COL)
                            CheckDespatch(COL)
                        Case 4
                            DecodeIntelOld(COL)
                            CheckDespatch(COL)
                    End Select
                Case 2
                    CheckService(COL)
                    CheckDespatch(COL)
                Case 6
                    CheckDespatch(COL)
            End Select
        Next loopy

    End Sub

    ''' <summary>
    ''' Collects a despatch frame between STX (Chr 2) and ETX (Chr 3), storing neither marker.
    ''' frmDesp decodes every frame, and frmAlignKM3000 also decodes it when Product is 4 and Mode
    ''' is 2.
    ''' </summary>
    Public Sub CheckDespatch(ByVal ch As String)

        Try
            ' Caps the buffer when no ETX arrives; collecting carries on from empty.
            If DespPos > 5000 Then
                DespPos = 0
                Desp = ""
            End If
            If ch = Chr(2) Then
                Desp = ""
                DecDesp = True
                DespPos = 1
                Exit Sub
            End If
            If ch = Chr(3) Then
                ' DecDesp is cleared before the append below, which keeps ETX out of Desp.
                DecDesp = False
                Select Case Product
                    Case 4
                        If Mode = 2 Then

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
    ''' Collects a service frame between SSM and ESM and passes it to the alignment form for the
    ''' current product.
    ''' </summary>
    Sub CheckService(ByVal ch As String)

        If ch = Chr(SSM) Then
            Serv = ""
            DecServ = True
            ServPos = 1
            Exit Sub
        End If
        If ch = Chr(ESM) Then
            If Left(Serv, 1) = "u" Then

                ch = ch
            End If
            ' Decoding runs before the append below, so the form sees Serv without the ESM
            ' character.
            Select Case Product
                Case 4
                    frmAlignKM3000.DecodeService_3()
                Case 3
                    frmAlignKM4000.DecodeService_4()
                Case 2
                    frmAlignKF510_b.DecodeService_b()

                Case 1
                    frmAlignKF510_n.DecodeService_n()

            End Select
        End If

        If DecServ Then
            ServPos = ServPos + 1
            Serv = Serv & ch
        End If
        If ServPos > 1000 Then ServPos = 0

    End Sub


    ''' <summary>
    ''' Builds and sends one request from IntelCommand, IntelAddr and IntelData. It arms
    ''' MDIParent1.Timer1 as the reply timeout, which DecodeIntelOld turns off when it handles a
    ''' reply. Exceptions are swallowed.
    ''' </summary>
    Public Sub SendIntel()
        Dim intelTimeout As Integer
        Dim ctrlSend As String
        Try
            If Loggit Then LogFile("SendIntel " & IntelCommand)
            MDIParent1.txtIn.Visible = True
            MDIParent1.txtOut.Visible = True
            MDIParent1.Timer1.Enabled = False

            ' Sets a base timeout per command, later scaled by ComDelay. Commands not listed here,
            ' "13" among them, get 0 and no timer.
            Select Case IntelCommand
                Case "0F"  ' Erase
                    intelTimeout = 4000
                    If Loggit Then LogFile("EraseSector")
                Case "0E" ' Write Flash
                    intelTimeout = 1000
                    If Loggit Then LogFile("WriteFlash")
                Case "0D" ' Read Flash
                    intelTimeout = 2000
                    If Loggit Then LogFile("ReadSector")
                Case "01" ' Read EEProm
                    intelTimeout = 1000
                    If Loggit Then LogFile("ReadEEprom")
                Case "0B" ' Read Version
                    intelTimeout = 1000
                    If Loggit Then LogFile("ReadVersion")
                Case "00" ' Write EEprom
                    If FirstTry Then
                        intelTimeout = 2000
                    Else
                        intelTimeout = 2000
                    End If
                    If Loggit Then LogFile("WriteEEprom")
                Case "10" ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set4800")
                Case "14" ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set57600")
                Case "11" ' speed
                    intelTimeout = 2000
                    If Loggit Then LogFile("Set19200")
                Case "0C" ' copy buffer
                    intelTimeout = 1000
                    If Loggit Then LogFile("CopyFlash")
                Case "81" ' RadioRFType
                    intelTimeout = 1000
                    If Loggit Then LogFile("RadioRFType")
                Case "FE", "FD" ' Erase
                    intelTimeout = 0
                    If Loggit Then LogFile("EraseFlash")
                Case "80"
                    intelTimeout = 1000
                    ' "80" sends the prepared file line as it stands, with no framing or checksum
                    ' added, and uses frmFlashOld.Timer1 instead.
                    MDIParent1.WriteToSerial(FileIn(FileIndex))
                    Thread.Sleep(10)
                    frmFlashOld.Timer1.Enabled = True
                    If Loggit Then LogFile("WriteFile " & FileIn(FileIndex) & " " & CStr(FileIndex))
                    Exit Sub
                Case Else
            End Select

            Bytes = 0
            Select Case IntelCommand
                Case "0E", "00" ' Write Flash
                    Bytes = Len(IntelData) / 2

                Case "0D", "01", "0B" ' Read Flash
                    Bytes = IntelAmount
            End Select

            MDIParent1.Timer1.Enabled = False
            ' The +1 keeps Interval at 1 or more when intelTimeout is 0, because a Windows Forms
            ' Timer rejects 0. Example: 2000 with ComDelay 3 gives 6001.
            MDIParent1.Timer1.Interval = (intelTimeout * ComDelay) + 1
            If Loggit Then LogFile(Timing / 10 & " Set Timer Interval " & Trim(Str(MDIParent1.Timer1.Interval)) & " Write to " & Trim(Hex(IntelAddr)))

            If intelTimeout > 0 Then MDIParent1.Timer1.Enabled = True
            ' Count is the low byte of the data length and the address is cut to its low 16 bits;
            ' longer data or higher addresses are truncated by Right.
            ctrlSend = Right("00" & Hex(Len(IntelData) / 2), 2) & Right("0000" & Hex(IntelAddr), 4) & IntelCommand & IntelData
            EncodeIntel(ctrlSend)

            If Loggit Then LogFile(Timing / 10 & " Set Timer Interval  " & Trim(Str(MDIParent1.Timer1.Interval)))

            ' After a 26-byte request, the next one is set up as 32 bytes from &H2000. The data
            ' "20" is 32 in hex, the same length.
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
    ''' Frames Send as ":" + Send + checksum, where the checksum is the low byte of minus the byte
    ''' sum. Example: "0001990B" sums to 0xA5 and gets "5B". IntelOutgoing and IntelLen are kept so
    ''' DecodeIntelOld can compare the reply with this frame.
    ''' </summary>
    Sub EncodeIntel(ByVal Send As String)
        Dim loopy As Integer
        Dim sum As Integer
        Dim cntrl As String
        sum = 0
        For loopy = 1 To Len(Send) Step 2
            sum = sum + CInt("&h" & Mid(Send, loopy, 2))
        Next loopy
        cntrl = ":" & Send & Right(Hex(0 - sum), 2)
        IntelOutgoing = cntrl
        IntelLen = Len(IntelOutgoing)
        MDIParent1.WriteToSerial(cntrl)
        MDIParent1.txtOut.Text = cntrl

        If Loggit Then LogFile(Timing / 10 & " Intel Write " & cntrl)
    End Sub


    ''' <summary>
    ''' Copies the payload of the reply just decoded into the image strings. Mid used as a statement
    ''' overwrites in place and never lengthens a string, so each target must already be long
    ''' enough.
    ''' </summary>
    Sub ActionIntel()
        Dim loopy As Integer
        If Loggit Then LogFile(Timing / 10 & " ActionIntel ")

        Try
            Select Case Message.Type
                Case "81" 'RFType reply

                Case "FF", "FE", "0F"
                Case "0E"
                Case "0D"
                    ' Each byte is two hex digits and Mid is 1-based: address &H0040 with count
                    ' &H20 writes 64 characters from position 129.
                    Mid(EE3, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                Case "0C"
                Case "01"


                    Select Case Product
                        Case 3
                            Mid(EE4, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                        Case 2
                            Mid(EE5X, (CInt("&h" & Message.Address) * 2) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                        Case 1
                            ' This equals (address - 5888) * 2, because the product 1 buffer
                            ' begins at radio address 5888.
                            Mid(EEDataBuffer, (((CInt("&h" & Message.Address) * 2)) - 11776) + 1, CInt("&h" & Message.Count) * 2) = Message.Buffer
                    End Select

                Case "00"
                ' Only ComSpeed changes here; the port is not reopened.
                Case "10" 'SET SPEED 4800
                    ComSpeed = "4800,N,8,1"
                Case "11" 'SET SPEED 19200
                    ComSpeed = "19200,N,8,1"
            End Select
        Catch ex As Exception
            Err.Clear()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Opens the port at 4800 before sending speed command "10", then reopens it at 4800. Timer1 is
    ''' turned off right after each speed command so its reply timeout does not fire.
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
        IntelCommand = "10"
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "4800,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)


    End Sub
    ''' <summary>
    ''' The speed command goes out at the current rate, and only then is the port reopened at the
    ''' new rate. Reopening first would send the command at the new rate.
    ''' </summary>
    Sub cmd19200_Click()
        If Loggit Then LogFile(Timing / 10 & " cmd19200_Click ")

        IntelAmount = 0
        IntelAddr = 0
        IntelEndAddr = 0
        IntelCommand = "11"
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
        IntelCommand = "13"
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
        IntelCommand = "14"
        IntelData = ""
        SendIntel()
        MDIParent1.Timer1.Enabled = False
        ComSpeed = "57600,N,8,1"
        MDIParent1.Delay(100)
        MDIParent1.OpenACommPort()
        MDIParent1.Delay(100)
    End Sub

    ''' <summary>
    ''' Opens, writes and closes the file on each call, so each line reaches disk even if the
    ''' program stops. A new file starts with the line "Create".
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
    ''' Shows the serial number when the last request was the 6-byte read at 409 or the ESN read at
    ''' 16128, then sends the fixed reset frame.
    ''' </summary>
    Sub ResetRadio()
        Dim value As String

        Select Case Product
            Case Else
                If ((IntelAmount = 6) And (IntelAddr = 409)) Or (IntelAddr = 16128 And DoingESN) Then
                    MDIParent1.lblSerial.Visible = True
                    MDIParent1.txtSerial.Visible = True
                    ' Field 1 is the first byte's two hex digits as text, field 2 the second byte
                    ' in decimal, and field 3 the next three bytes as one big-endian number.
                    ' Example: "120C01E240" gives "012/12/123456".
                    MDIParent1.txtSerial.Text = Right("000" & Mid(Message.Buffer, 1, 2), 3)
                    MDIParent1.txtSerial.Text = MDIParent1.txtSerial.Text & "/" & Right("00" & Trim(Str(Val("&h" & Mid(Message.Buffer, 3, 2)))), 2) & "/"
                    value = (Val("&H" & Mid(Message.Buffer, 5, 2)) * 65536) + (Val("&H" & Mid(Message.Buffer, 7, 2)) * 256) + Val("&H" & Mid(Message.Buffer, 9, 2))
                    MDIParent1.txtSerial.Text = MDIParent1.txtSerial.Text & Right("000000" & value, 6)
                    DoingESN = False
                Else
                    MDIParent1.lblSerial.Visible = False
                    MDIParent1.txtSerial.Visible = False
                End If
        End Select
        ' This is type FF with no data; checksum 01 brings the byte sum to 0x100.
        MDIParent1.WriteToSerial(":000000FF01")
        MDIParent1.tmrReset.Enabled = False
    End Sub

    ''' <summary>
    ''' Decodes one character of a ":CCAAAATT&lt;data&gt;KK" reply per call. DecodeStatus holds the
    ''' field (1 count, 2 address, 3 type, 4 data, 5 checksum), and the Static loopy counts
    ''' characters within it between calls. Any exception drops the character silently.
    ''' </summary>
    Sub DecodeIntelOld(ByVal ch As String)
        Static loopy As Integer
        Dim cntrl, inp As String
        Dim loop2, key As Integer
        Dim Mins, Secs As Integer
        Dim msgB As String
        Dim rres As Boolean
        Dim dum As String
        Try
            ' "*" is ignored unless AmProgramming is set. CR, LF and NUL never reach the fields,
            ' so line breaks between frames are harmless.
            If ch = "*" And AmProgramming = False Then Exit Sub
            If ch = Chr(10) Or ch = Chr(13) Or ch = Chr(0) Then Exit Sub

            Select Case DecodeStatus

                Case 1
                    Message.Count = Message.Count & ch

                    loopy = loopy + 1
                    If loopy = 2 Then
                        DecodeStatus = 2
                        loopy = 0

                    End If
                Case 2
                    Message.Address = Message.Address & ch

                    loopy = loopy + 1
                    If loopy = 4 Then
                        DecodeStatus = 3
                        loopy = 0


                    End If
                Case 3
                    Message.Type = Message.Type & ch
                    loopy = loopy + 1
                    If loopy = 2 Then
                        loopy = 0
                        ' A count of zero goes straight to the checksum, with no data state.
                        If Val("&h" & Message.Count) > 0 Then
                            DecodeStatus = 4
                        Else
                            DecodeStatus = 5
                        End If

                    End If
                Case 4
                    Message.Buffer = Message.Buffer & ch

                    loopy = loopy + 1
                    If loopy = CInt("&h" & Trim(Message.Count)) * 2 Then
                        loopy = 0
                        DecodeStatus = 5

                    End If
                Case 5
                    Message.Checksum = Message.Checksum & ch
                    loopy = loopy + 1
                    ' After flashing ends (SerialTask "99"), checksum characters are still
                    ' collected but no frame is acted on.
                    If SerialTask = "99" Then
                        Exit Sub
                    End If
                    If loopy = 2 Then
                        loopy = 0
                        DecodeStatus = 0
                        key = CInt("&h" & Message.Count)
                        key = key + CInt("&h" & Left(Message.Address, 2))
                        key = key + CInt("&h" & Right(Message.Address, 2))
                        key = key + CInt("&h" & Right(Message.Type, 2))
                        IntelIncoming = Message.Count & Message.Address & Message.Type
                        ' The loop runs Count+1 times. The last Mid lies past the data and gives
                        ' "", which adds nothing, so key and IntelIncoming cover exactly Count
                        ' bytes.
                        For loop2 = 0 To CInt("&h" & Message.Count)
                            key = key + CInt(Val("&h" & Mid(Message.Buffer, (loop2 * 2) + 1, 2)))
                            IntelIncoming = IntelIncoming & Mid(Message.Buffer, (loop2 * 2) + 1, 2)

                        Next loop2
                        If Loggit Then LogFile(Timing / 10 & " IntelIncoming " & IntelIncoming)


                        MDIParent1.txtIn.Text = IntelIncoming

                        ' This flash-file path runs before the checksum test, so any complete
                        ' reply moves on to the next file line.
                        If SerialTask = "80" Then
                            FileIndex = FileIndex + 1
                            ' File lines are ":CCAAAATT" then data, so data starts at column 10. A
                            ' reply count of hex 10 means 16 bytes (32 digits) are compared;
                            ' otherwise 32 bytes (64 digits). Lines whose data is all FF are not
                            ' sent.
                            If Message.Count = "10" Then
                                Do Until Mid(FileIn(FileIndex), 10, 32) <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                    FileIndex = FileIndex + 1
                                Loop
                            Else
                                Do Until Mid(FileIn(FileIndex), 10, 64) <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                    FileIndex = FileIndex + 1
                                Loop
                            End If


                            If FileIndex < LastFileIndex Then
                                frmFlashOld.proFlash.Value = FileIndex
                                ' Progress shows one decimal place: 123 of 400 lines gives
                                ' Int(307.5)/10 = 30.7%.
                                frmFlashOld.lblProgress.Text = "Progress - " & CStr(FileIndex) & "/" & CStr(FileInLen) & " - " & Int((FileIndex / FileInLen) * 1000) / 10 & "% "
                                frmFlashOld.Timer1.Enabled = False

                                MDIParent1.Timer1.Enabled = False
                                SerialRetry = 10
                                frmFlashOld.Refresh()
                                frmFlashOld.proFlash.Refresh()
                                SendIntel()

                            Else


                                frmFlashOld.Timer1.Enabled = False
                                SendIntel()
                                ' EndTime and StartTime are whole seconds since midnight. 135
                                ' seconds shows as " 2 min 15 sec", with Str adding the leading
                                ' spaces.
                                EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                If Int(EndTime - StartTime) > 59 Then
                                    Mins = Int(EndTime - StartTime) \ 60
                                    Secs = (EndTime - StartTime) - (Mins * 60)
                                    msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                Else
                                    msgB = Str(Int(EndTime - StartTime)) & " secs"
                                End If
                                Beep()
                                MDIParent1.WriteToSerial(":000000FF01")
                                frmFlashOld.Timer1.Enabled = False
                                ' SerialTask "99" stops replies from being decoded any further.
                                SerialTask = "99"
                                MsgBox("Programming Time " & msgB, , "Flash Programming Completed")
                                MDIParent1.Timer1.Enabled = False
                                frmFlashOld.Timer1.Enabled = False
                                frmFlashOld.proFlash.Visible = False
                                frmFlashOld.lblProgress.Visible = False
                                frmFlashOld.cmdProgramFlash.Enabled = False
                                frmFlashOld.cmdEraseFlash.Enabled = False
                            End If
                            Exit Sub
                        End If

                        ' The checksum is compared as text with the low byte of minus the byte
                        ' sum, and Hex gives upper case, so lower-case digits fail. Example: count
                        ' 01, address 0199, type 0B, data 41 sum to 0xE7, which expects "19".
                        If Right("00" & Hex(0 - key), 2) = Message.Checksum Then
                            ' IntelIncoming has no ":" and no checksum, while IntelLen counts both
                            ' in the sent frame. Cutting 3 and 2 characters leaves the same count,
                            ' address, type and data span in each string.
                            cntrl = Left(IntelIncoming, IntelLen - 3)
                            inp = Left(IntelOutgoing, IntelLen - 2)
                            inp = Right(inp, Len(inp) - 1)
                            ' rres is a fresh local, so a reply identical to the sent frame leaves
                            ' it False and skips the type check below.
                            If cntrl <> inp Then
                                rres = False
                                Select Case Message.Type
                                    ' An RF type reply continues the pending read or write, chosen
                                    ' by ActionType. For products other than 4, a "01" reply
                                    ' leaves RFType as it was.
                                    Case "81"
                                        If Loggit Then LogFile(Timing / 10 & " RadioRFType Reply to " & Trim(Hex(IntelAddr)))
                                        MDIParent1.tmrRFType.Enabled = False
                                        If Message.Buffer = "01" Then
                                            Select Case Product
                                                Case 4
                                                    RFType = 1
                                            End Select


                                        Else
                                            RFType = 0
                                        End If
                                        Select Case ActionType
                                            Case 0
                                                MDIParent1.DoRead()
                                            Case 1
                                                MDIParent1.DoWrite()
                                        End Select
                                        ' DoRead and DoWrite have sent the first request and armed its
                                        ' timer, so the address advance below is skipped.
                                        Exit Sub
                                    Case "0F"
                                        If Message.Buffer = "01" Then
                                            Select Case Product
                                                Case 4
                                                    RFType = 1
                                            End Select


                                        Else
                                            RFType = 0
                                        End If

                                        ' An erase acknowledged during a KM3000 write starts the
                                        ' writing from here and skips the address advance below.
                                        If SerialTask = "0F" Then
                                            MDIParent1.DoWriteKM3000()

                                            Exit Sub
                                        End If
                                        If SerialTask = "0E" Then
                                            Exit Sub
                                        End If
                                        rres = True
                                    Case "01", "0D", "00", "0B", "FE", "FD", "FF"
                                        rres = True
                                    Case "11"
                                        rres = True
                                        If SerialTask = "0E" Then
                                            Exit Sub
                                        End If
                                    Case "10"
                                        rres = True
                                        If SerialTask = "0E" Then
                                            Exit Sub
                                        End If
                                    Case "0C"
                                        rres = True
                                End Select


                                If rres = False Then
                                    MDIParent1.Timer1.Enabled = False
                                    MsgBox("Incorrect Reply - Programming Failure", , "Intel Write")
                                Else
                                    MDIParent1.Timer1.Enabled = False
                                End If
                            End If

                            '  RESPONSE OK
                            If rres Then
                                MDIParent1.Timer1.Enabled = False
                                SerialRetry = 20
                            End If
                            ' More blocks remain while the next block would start below
                            ' IntelEndAddr.
                            If (IntelAddr + IntelAmount) < IntelEndAddr Then
                                If SerialTask = "0D" Then
                                    IntelAddr = IntelAddr + IntelAmount
                                End If


                                If SerialTask = "01" Then
                                    IntelAddr = IntelAddr + IntelAmount
                                End If
                                If SerialTask = "0E" Then 'ACTION THE WRITING TO NOVRAM

                                    IntelAddr = IntelAddr + IntelAmount
                                    ' Blocks that are all FF are skipped. The test string is 64
                                    ' hex digits, so it only matches with 32-byte blocks.
                                    IntelData = Mid(EE3, (IntelAddr * 2) + 1, IntelAmount * 2)
                                    Do Until IntelData <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
                                        IntelAddr = IntelAddr + IntelAmount
                                        IntelData = Mid(EE3, (IntelAddr * 2) + 1, IntelAmount * 2)
                                    Loop

                                End If

                                If SerialTask = "00" Then
                                    If Product = 3 Then
                                        ' For product 3, once a write reaches the window &H3D00 to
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
                                        Case 2, 3
                                            IntelData = Mid(EEDataBuffer, (IntelAddr * 2) + 1, IntelAmount * 2)
                                        Case 1
                                            ' Product 1's image starts at radio address 5888, so
                                            ' address 5920 maps to buffer position 65.
                                            IntelData = Mid(EEDataBuffer, ((IntelAddr - 5888) * 2) + 1, IntelAmount * 2)
                                    End Select
                                End If
                                ' ActionIntel stores data by the reply's own address, not
                                ' IntelAddr, so advancing IntelAddr first does not move where this
                                ' block lands.
                                ActionIntel()
                                SerialRetry = 20
                                SendIntel()

                                If SerialTask = "01" Or SerialTask = "00" Or SerialTask = "0E" Or SerialTask = "0D" And SerialTask <> "" Then
                                    Select Case Product
                                        Case 1
                                            MDIParent1.txtProg.Text = Str(Int((IntelAddr - ProgStart) / (ProgEnd - ProgStart) * 100)) & "%"
                                            MDIParent1.ProgressBar1.Value = (((IntelAddr - ProgStart) / (ProgEnd - ProgStart)) * 100)
                                        Case Else
                                            MDIParent1.txtProg.Text = Str(Int(IntelAddr / (ProgEnd - ProgStart) * 100)) & "%"
                                            MDIParent1.ProgressBar1.Value = (((IntelAddr - ProgStart) / (ProgEnd - ProgStart)) * 100)

                                    End Select
                                End If

                            Else

                                MDIParent1.Timer1.Enabled = False


                                ' The reset reply (type FF) carries no data to store.
                                If Message.Type <> "FF" Then ActionIntel()

                                ' Each product's completion branch resets the radio, drops the
                                ' link back to 4800 and reports the elapsed time. A read (ProgMode
                                ' 1) unpacks the image first. Erase and version tasks fall through
                                ' to the checks further down.
                                If Product = 2 And SerialTask <> "FE" And SerialTask <> "FD" And SerialTask <> "0B" Then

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
                                        msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        msgB = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = 1 Then
                                        frmProgKF510_b.UnPackEE5X()
                                        MsgBox("Read Time " & msgB, , "Reading Completed")
                                    ElseIf ProgMode = 2 Then
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If

                                    ProgMode = 0
                                    Exit Sub
                                End If


                                If Product = 1 And SerialTask = "01" And SerialTask <> "0B" Then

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
                                        msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        msgB = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = 1 Then
                                        ' Product 1 reads into EEDataBuffer, so the image is
                                        ' copied into EE5N before unpacking.
                                        EE5N = EEDataBuffer
                                        frmProgKF510_n.UnPackEE5N()
                                        MsgBox("Read Time " & msgB, , "Reading Completed")
                                    ElseIf ProgMode = 2 Then
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If

                                    ProgMode = 0
                                    Exit Sub
                                End If


                                If Product = 3 And SerialTask <> "FE" And SerialTask <> "FD" And SerialTask <> "0B" Then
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
                                        msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        msgB = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = 1 Then

                                        frmProgKM4000.UnpackEE42()
                                        MsgBox("Read Time " & msgB, , "Reading Completed")
                                    ElseIf ProgMode = 2 Then
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If
                                    ProgMode = 0
                                    Exit Sub


                                End If
                                If Product = 4 And SerialTask = "0D" Then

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
                                        msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                    Else
                                        msgB = Str(Int(EndTime - StartTime)) & " secs"
                                    End If
                                    Beep()
                                    MDIParent1.Timer1.Enabled = False
                                    If ProgMode = 1 Then
                                        frmProgKM3000.UnPackEE3(False)
                                        MsgBox("Read Time " & msgB, , "Reading Completed")
                                    ElseIf ProgMode = 2 Then
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If
                                    ProgMode = 0
                                    Exit Sub
                                End If
                                MDIParent1.txtProg.Visible = False
                                MDIParent1.ProgressBar1.Visible = False

                                If SerialTask = "01" Or SerialTask = "00" Then
                                    If SerialTask <> "0B" Then
                                        ResetRadio()
                                        ComSpeed = "4800,N,8,1"
                                        MDIParent1.OpenACommPort()
                                        ' Clearing SerialTask keeps the reply to the reset frame
                                        ' from re-entering this branch.
                                        SerialTask = ""
                                    End If

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    If ProgMode = 1 Then
                                        If Message.Type = "FF" Then Exit Sub
                                    ElseIf ProgMode = 2 Then
                                        If Int(EndTime - StartTime) > 59 Then
                                            Mins = Int(EndTime - StartTime) \ 60
                                            Secs = (EndTime - StartTime) - (Mins * 60)
                                            msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                        Else
                                            msgB = Str(Int(EndTime - StartTime)) & " secs"
                                        End If
                                        Beep()
                                        MDIParent1.Timer1.Enabled = False
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If
                                    ProgMode = 0
                                End If


                                If SerialTask = "0E" Then


                                    '  Return to 4800

                                    ResetRadio()
                                    ComSpeed = "4800,N,8,1"
                                    MDIParent1.OpenACommPort()
                                    SerialTask = ""

                                    EndTime = DateDiff(DateInterval.Second, Now.Date, Now)
                                    If ProgMode = 1 Then
                                        If Message.Type = "FF" Then Exit Sub
                                    ElseIf ProgMode = 2 Then
                                        If Int(EndTime - StartTime) > 59 Then
                                            Mins = Int(EndTime - StartTime) \ 60
                                            Secs = (EndTime - StartTime) - (Mins * 60)
                                            msgB = Str(Mins) & " min" & Str(Secs) & " sec"
                                        Else
                                            msgB = Str(Int(EndTime - StartTime)) & " secs"
                                        End If
                                        Beep()
                                        MDIParent1.Timer1.Enabled = False
                                        MsgBox("Write Time " & msgB, , "Programming Completed")
                                    End If
                                    ProgMode = 0
                                End If

                                If SerialTask = "0B" Then

                                    dum = ""
                                    ' Version text starts after the 8 header digits of
                                    ' IntelIncoming, and bytes outside 32 to 127 become spaces.
                                    ' The loop covers every data byte but the last: a 4-byte reply
                                    ' has length 16, key 6, and gives 3 characters.
                                    key = Len(IntelIncoming)
                                    key = key - 10
                                    For loop2 = 1 To key Step 2
                                        If Val("&h" & Mid(IntelIncoming, loop2 + 8, 2)) < 32 Or Val("&h" & Mid(IntelIncoming, loop2 + 8, 2)) > 127 Then
                                            If (loop2 + 7) < Len(IntelIncoming) Then
                                                Mid(IntelIncoming, loop2 + 8, 2) = "20"
                                            End If
                                        End If
                                        dum = dum & Chr(CInt("&h" & Mid(IntelIncoming, loop2 + 8, 2)))
                                    Next loop2
                                    If Product = 2 Then
                                        MDIParent1.lblVersion.Visible = True
                                        MDIParent1.txtVersion.Visible = True
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & dum
                                        ResetRadio()

                                    ElseIf Product = 3 Then
                                        MDIParent1.lblVersion.Visible = True
                                        MDIParent1.txtVersion.Visible = True
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & dum
                                        Console.WriteLine(MDIParent1.txtVersion.Text)
                                        ' Product 3 expects DoingVersion replies, and the radio is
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
                                        MDIParent1.txtVersion.Text = MDIParent1.txtVersion.Text & " " & dum
                                        ResetRadio()
                                    End If
                                End If

                                If SerialTask = "FE" Then
                                    frmFlashOld.Timer1.Enabled = False
                                    MsgBox("Flash Erased")
                                End If
                            End If
                        Else
                            ' On a bad checksum the frame is dropped and Timer1 keeps running, so
                            ' the request's own timeout still applies.
                            DecodeStatus = 0
                        End If
                    End If

                    Exit Select
                Case Else

                    DecodeStatus = 0

            End Select

            ' The ":" test runs after the Select, so a ":" arriving mid-frame is first added to
            ' the open field and then everything is cleared. A new frame always restarts the
            ' decoder.
            If ch = ":" Then
                ' Each frame start refills SerialRetry to 10, except in Mode 9.
                If Mode <> 9 Then
                    SerialRetry = 10
                End If

                DecodeStatus = 1
                Message.Count = ""
                Message.Address = ""
                Message.Buffer = ""
                Message.Type = ""
                Message.Checksum = ""
                loopy = 0
                FirstTry = False
            End If


        Catch
            Err.Clear()
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Returns the 1-based position of the last match of sFind, or 0 when there is none.
    ''' </summary>
    Public Function InStrR(ByVal sTarget As String, ByVal sFind As String, _
                                        ByVal iCompare As CompareMethod) As Long
        Dim lngResult As Long
        Dim lngStart As Long

        lngStart = InStr(1, sTarget, sFind, iCompare)
        Do While lngStart > 0
            lngResult = lngStart
            lngStart = InStr(CInt(lngResult + 1), sTarget, sFind, iCompare)
        Loop
        InStrR = lngResult

    End Function

    ''' <summary>
    ''' A Count of 0 or less gives "".
    ''' </summary>
    Public Function DoString(ByVal Count As Int16, ByVal InStrg As String) As String
        Dim loopy As Int16
        Dim strg As String
        strg = ""
        For loopy = 1 To Count
            strg = strg & InStrg
        Next loopy
        Return strg
    End Function

    ''' <summary>
    ''' Builds ToneLookup: index 0 maps to 0, and each later index gets the next number only when
    ''' the tones.dat line after it is not "0". Skipped indexes keep their old value. Lines "x",
    ''' "A", "0", "B" give 0, 1, skipped, 2.
    ''' </summary>
    Public Sub IndexTones()
        Dim loopy As Integer
        Dim cntr As Integer
        cntr = 0
        ' Stops one short of UBound so ToneInfo(loopy + 1) stays in range.
        For loopy = 0 To UBound(ToneInfo) - 1
            If loopy = 0 Or (loopy > 0 And ToneInfo(loopy + 1) <> "0") Then
                ToneLookup(loopy) = cntr
                cntr = cntr + 1
            End If
        Next loopy


    End Sub

    Public Function ToneToRadioLookup(ByVal Tone As Integer) As Integer
        Return ToneLookup(Tone)
    End Function
    Public Function RadioToToneLookup(ByVal Radio As Integer) As Integer
        Return ToneLookup(ToneLookup(Radio))
    End Function


    ''' <summary>
    ''' Reverse lookup: returns the first index from 0 to 255 whose ToneLookup equals Tone, or 0 for
    ''' Tone 0 or no match. ToneLookup needs at least 256 entries.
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
    ''' Empty text counts as 0 and passes; non-numeric text makes CInt throw.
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
    ''' Empty text counts as 0 and fails.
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
    ''' Cuts at the first "F": "1234FFFF" gives "1234", "F123" gives "", and text without an F comes
    ''' back whole.
    ''' </summary>
    Public Function RemoveF(ByVal Inst As String) As String
        Dim fpos As Integer = InStr(1, Inst, "F")
        If fpos > 0 Then
            Return Mid(Inst, 1, fpos - 1)
        Else
            Return Inst
        End If

    End Function
    Public Function GetIPv4Address() As String
        GetIPv4Address = String.Empty
        Dim strHostName As String = System.Net.Dns.GetHostName()
        GetIPv4Address = System.Net.Dns.Resolve(strHostName).AddressList(0).ToString()
    End Function


    ''' <summary>
    ''' DBNull gives "", and a value that cannot convert to String is caught and also gives "".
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
    ''' "." and "-" are symbols, "_" is a gap inside one character, and the space entry is seven
    ''' gaps. Entry 38 is blank.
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
    ''' Scans all 38 entries; a character with no entry gives "".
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
    ''' Fills Tones with one code per symbol of the text padded with spaces. For "E", " E " becomes
    ''' "_______ . _______   ", 20 symbols: seven 1s, 3, 17, 3, seven 1s, then three 3s. Returns
    ''' False only for text that IsAlphaNumeric rejects.
    ''' </summary>
    Function RepeaterToMorse(ByVal txt As String) As Boolean
        Dim loopy As Integer
        Dim sstr As String
        Dim col As String
        Dim iac As Boolean
        Try
            RepeaterToMorse = True
            iac = IsAlphaNumeric(txt)
            If Not iac Then
                MsgBox("Not alphanumeric", , "Repeater Message")
                RepeaterToMorse = False
                Exit Function
            End If
            sstr = ConvertMorse(" " & txt & " ")

            ' Positions past the message stay 0.
            For loopy = 1 To 300
                Tones(loopy) = 0
            Next loopy

            Console.WriteLine(CStr(Len(sstr)))
            For loopy = 1 To Len(sstr)

                col = Mid(sstr, loopy, 1)
                If col = "." Then
                    Tones(loopy) = 17
                ElseIf col = "-" Then
                    Tones(loopy) = 19
                ElseIf col = " " Then
                    Tones(loopy) = 3
                ElseIf col = "_" Then
                    Tones(loopy) = 1
                End If

            Next loopy

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()

        End Try

    End Function

    ''' <summary>
    ''' Puts one space between character codes and three after the last: "AB" gives "._-" + " " +
    ''' "-_._._." + "   ".
    ''' </summary>
    Function ConvertMorse(ByVal txt As String) As String
        Dim loopy As Integer
        Dim str As String
        Try

            str = ""
            For loopy = 1 To Len(txt)
                str = str & GetMorse(Mid(txt, loopy, 1))
                If loopy < Len(txt) Then str = str & " "

            Next loopy
            str = str & "   "
            Return str
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()

        End Try

    End Function

    ''' <summary>
    ''' True when the text holds only ASCII letters, digits and spaces; empty text passes.
    ''' </summary>
    Function IsAlphaNumeric(ByVal strToCheck As String) As Boolean

        Dim objAlphaNumericPattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9 ]")

        Return Not objAlphaNumericPattern.IsMatch(strToCheck)

    End Function
End Module
