' Keeps a 12-band tune table, KF510Tune, in step with the grid fl, the file KF510rRXTune.dat and
' the radio. Grid edits go into the table, then to the radio as "uW" commands or to disk. Disk
' reads and decoded radio replies go into the table and then to the grid. In each band's row,
' column 0 holds a base value, columns 1 to 30 hold entries, and column 31 holds the entry count
' that limits every grid copy. Every send sets ServCommand first and then calls SendIt.
Partial Public Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    Private Sub cmdWriteTuneToRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteTuneToRadio.Click
        Try
            Dim band As Integer
            Dim j As Integer
            Dim s As String
            ' Pulls grid edits into the table first, as Write to Disk does.
            CopyFlToKF510Tune()
            For band = 0 To 11
                ' Each band's command body starts with KF510Tune(band, 0) as 4 hex digits, then 30
                ' entries at 2 hex digits each, 64 characters in all. Right() keeps only the low
                ' digits, so 300 becomes "012C" here but "2C" below.
                s = Microsoft.VisualBasic.Right("0000" & Trim$(Hex$(CInt(KF510Tune(band, 0)))), 4)
                For j = 1 To 30
                    s = s & Microsoft.VisualBasic.Right("00" & Trim$(Hex$(CInt(KF510Tune(band, j)))), 2)
                Next j
                ' The band goes out as two hex digits ahead of the 64-character body, so band 10
                ' gives "uW0A" followed by the body.
                ServCommand = "uW" & Microsoft.VisualBasic.Right("00" & Hex(band), 2) & s
                SendIt()
                ' Waits 50 ms after each of the twelve sends before building the next band's
                ' command.
                Threading.Thread.Sleep(50)
            Next band

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    Private Sub cmdReadTuneFromDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTuneFromDisk.Click
        Try
            ' The file must be read first, because the grid copy takes its per-band entry counts
            ' from column 31, which the file supplies.
            ReadKF510TuneFromDisk()
            CopyKF510TunetoFL()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdWriteTuneToDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteTuneToDisk.Click
        Try
            Dim FileNumber As Integer
            Dim band As Integer
            Dim j As Integer
            ' The table is refreshed from the grid before writing, so the file holds what the grid
            ' shows for the counted entries.
            CopyFlToKF510Tune()
            Try
                FileNumber = FreeFile()
                ' Output mode replaces any earlier file at the same path that
                ' ReadKF510TuneFromDisk opens.
                FileOpen(FileNumber, My.Application.Info.DirectoryPath & "\" & "KF510rRXTune.dat", OpenMode.Output)
                For band = 0 To 11
                    ' All 32 columns are written, including the base in column 0 and the count in
                    ' column 31, so a later read restores the counts the grid copies depend on.
                    For j = 0 To 31
                        Write(FileNumber, KF510Tune(band, j))
                        ' Traces each value with its band and column to the console.
                        Console.WriteLine(KF510Tune(band, j) & " " & band & " " & j)
                    Next j
                Next band
                FileClose(FileNumber)
            Catch ex As Exception
                ' A failure partway through closes the file and reports the error, and the table
                ' keeps its values.
                Err.Clear()
                FileClose(FileNumber)
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tune Not Saved")
            End Try
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Reads KF510rRXTune.dat, as cmdWriteTuneToDisk_Click writes it (12 bands of 32 values), into
    ''' KF510Tune. When the file is missing or short, what was read so far is kept.
    ''' </summary>
    Public Sub ReadKF510TuneFromDisk()
        Dim FileNumber As Integer
        Dim band As Integer
        Dim j As Integer
        Dim s As String
        Try
            FileNumber = FreeFile()
            FileOpen(FileNumber, My.Application.Info.DirectoryPath & "\" & "KF510rRXTune.dat", OpenMode.Input)
            For band = 0 To 11
                For j = 0 To 31
                    s = ""
                    ' Input reads the next comma-separated field that Write produced, with the
                    ' quotes around strings removed.
                    Input(FileNumber, s)
                    KF510Tune(band, j) = s
                Next j
            Next band
            FileClose(FileNumber)
        Catch
            Err.Clear()
            FileClose(FileNumber)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the reply to "uRbb": "uR", the band as 2 hex digits, then the body in the layout
    ''' cmdWriteTuneToRadio_Click sends (base as 4 hex digits, 30 entries at 2 hex digits each), into
    ''' KF510Tune(band, 0 to 30) and the grid. A band with no entry count yet (column 31, normally
    ''' from KF510rRXTune.dat) shows as many entries as the grid has columns for.
    ''' </summary>
    Public Sub DecodeTune_b()
        Dim band As Integer
        Dim j As Integer
        Try
            ' A full reply is 68 characters: "uR" plus 2 band digits, 4 base digits and 60 entry
            ' digits. A shorter reply, or one without "R" second, is ignored.
            If Mid(Serv, 2, 1) <> "R" Or Len(Serv) < 68 Then Exit Sub
            ' The "&h" prefix makes Val parse hex, so "0B" gives band 11.
            band = Val("&h" & Mid(Serv, 3, 2))
            If band > 11 Then Exit Sub
            KF510Tune(band, 0) = CStr(Val("&h" & Mid(Serv, 5, 4)))
            For j = 1 To 30
                ' Entry j starts at position 7 + 2j. So entry 1 is read from positions 9 to 10,
                ' just after the base at 5 to 8, and entry 30 from positions 67 to 68.
                KF510Tune(band, j) = CStr(Val("&h" & Mid(Serv, 7 + j * 2, 2)))
            Next j
            ' Val gives 0 for an empty or non-numeric count, so a band never loaded from disk gets
            ' a count here.
            If Val(KF510Tune(band, 31)) <= 0 Then KF510Tune(band, 31) = CStr(fl.ColCount - 3)
            CopyKF510TunetoFL()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Copies grid text back into the table: grid row band fills table row band - 1, and grid
    ''' column j + 2 fills entry j. Columns 0 and 31 are never taken from the grid.
    ''' </summary>
    Public Sub CopyFlToKF510Tune()

        Try
            With fl
                For band = 1 To 12
                    Dim LastElem As Integer
                    ' Grid row band shows table row band - 1, whose column 31 holds how many
                    ' entries it uses. Zero or less copies nothing.
                    LastElem = KF510Tune(band - 1, 31)
                    For j As Integer = 1 To LastElem
                        KF510Tune(band - 1, j) = .Cell(band, j + 2).Text
                    Next
                Next

            End With

        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' The reverse of CopyFlToKF510Tune, with the same row and column offsets and the same
    ''' column-31 limit.
    ''' </summary>
    Public Sub CopyKF510TunetoFL()

        Try
            With fl
                ' Redraw is held off while up to 360 cells are filled and turned back on once at
                ' the end.
                .AutoRedraw = False
                For band = 1 To 12
                    Dim LastElem As Integer
                    LastElem = KF510Tune(band - 1, 31)
                    For j As Integer = 1 To LastElem
                        .Cell(band, j + 2).Text = KF510Tune(band - 1, j)
                    Next
                Next
                .AutoRedraw = True

            End With
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ' Highlights a setting after it has been sent 
    Public Sub HighlightSetting(ByVal Band As Integer, ByVal Which As Integer, ByVal Value As Integer)
        Try
            ' The value is stored in the table first, so the cell text below matches it.
            KF510Tune(Band, Which) = CStr(Value)
            ' Clears every tune cell to white, so only the cell set here is green afterwards.
            fl.Range(1, 2, 12, 31).BackColor = Color.White
            fl.Cell(Band, Which + 2).Text = KF510Tune(Band, Which)
            fl.Cell(Band, Which + 2).BackColor = Color.Green
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' This handler and the tone handlers below each send one fixed two-character "T" command.
    ''' </summary>
    Private Sub cmdBeacon0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeacon0.Click
        ServCommand = "T*"
        SendIt()
    End Sub

    Private Sub cmdBeacon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeacon1.Click
        ServCommand = "T@"
        SendIt()
    End Sub

    Private Sub cmdEOT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEOT.Click
        ServCommand = "T#"
        SendIt()
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        ServCommand = "T["
        SendIt()
    End Sub

    Private Sub chkLowLevelTones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLowLevelTones.CheckedChanged
        ' Checking the box sends "T(" and clearing it sends "T)".
        If chkLowLevelTones.Checked Then
            ServCommand = "T("
        Else
            ServCommand = "T)"
        End If
        SendIt()

    End Sub

    Private Sub cmdStopTones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopTones.Click
        ServCommand = "T^"
        SendIt()
    End Sub
    Private Sub udHiDev_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udHiDev.ValueChanged
        Try
            ' Sends only when AmLoaded is set and Change is not, so value changes made while
            ' either flag says otherwise are not sent.
            If Not AmLoaded Then Exit Sub
            If Not Change Then
                ' The value goes out as two hex digits, so 200 gives "WPC8". Right() keeps only
                ' the low two digits of anything above 255.
                ServCommand = "WP" & Microsoft.VisualBasic.Right("00" & Hex(udHiDev.Value), 2)
                SendIt()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub udLowDev_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udLowDev.ValueChanged
        Try
            If Not AmLoaded Then Exit Sub
            If Not Change Then
                ' Same encoding as udHiDev under "WU", so 15 gives "WU0F".
                ServCommand = "WU" & Microsoft.VisualBasic.Right("00" & Hex(udLowDev.Value), 2)
                SendIt()
            End If
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub


    Private Sub cmdReloadDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReloadDefaults.Click
        ' Any answer other than Yes leaves the radio untouched.
        If MsgBox("Overwrite Default Settings", MsgBoxStyle.YesNo, "Flash Programming") <> MsgBoxResult.Yes Then Exit Sub
        ServCommand = "r"
        SendIt()
        ' "r" and then "8" are sent in that order, with a 500 ms delay between them.
        MDIParent1.Delay(500)
        ServCommand = "8"
        SendIt()
    End Sub 'cmdReloadDefaults_Click


End Class
