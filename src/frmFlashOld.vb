Public Class frmFlashOld

    ''' <summary>
    ''' funcs.vb arms and stops frmFlashOld.Timer1 while erasing and programming, and the retry of
    ''' a lost reply is MDIParent1's flashTimer1_Tick. Timer1 is that same timer, so arming it here
    ''' runs MDIParent1's retries and their time-out messages.
    ''' </summary>
    Public ReadOnly Property Timer1() As System.Windows.Forms.Timer
        Get
            Return MDIParent1.flashTimer1
        End Get
    End Property

    Private Sub frmFlashOld_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Location = New Point(0, 30)
            Width = MDIParent1.Width
            Height = MDIParent1.Height - 100
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdOpenFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFlash.Click
        Try
            ' An empty name after the dialog means cancelled, and nothing is loaded.
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName <> "" Then OpenFlashFile(OpenFileDialog1.FileName)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Intel-hex records (lines starting ":") into FileIn(0 to FileInLen - 1).
    ''' LastFileIndex is the last record, normally the end record ":00000001FF", which DecodeIntelOld
    ''' sends last before the reset. FileIn(FileInLen) is left empty so the all-FF skip stops there.
    ''' </summary>
    Public Sub OpenFlashFile(ByVal FileName As String)
        Dim lines As New List(Of String)
        For Each line As String In System.IO.File.ReadAllLines(FileName)
            If Trim(line).StartsWith(":") Then lines.Add(UCase(Trim(line)))
        Next
        If lines.Count = 0 Then
            MsgBox("No Intel Hex records in " & FileName, vbOKOnly, "Flash Programming")
            Exit Sub
        End If
        vars.FileInLen = lines.Count
        ReDim vars.FileIn(vars.FileInLen)
        lines.CopyTo(vars.FileIn)
        vars.FileIn(vars.FileInLen) = ""
        vars.LastFileIndex = vars.FileInLen - 1
        vars.FileIndex = 0
        vars.FlashFileName = FileName
        proFlash.Minimum = 0
        proFlash.Maximum = vars.LastFileIndex
        proFlash.Value = 0
        lblFlashFile.Text = FileName
        cmdEraseFlash.Enabled = True
        cmdProgramFlash.Enabled = True
    End Sub

    Private Sub cmdEraseFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEraseFlash.Click
        Try
            ' The erase request "FD" with every address field zero, as flashTimer1_Tick resends it;
            ' SerialTask "FE" makes the reply show "Flash Erased". SendIntel sets no timer for it,
            ' so Timer1 waits the up to 15 seconds an erase takes, then retries every second.
            vars.IntelAmount = 0
            vars.IntelAddr = 0
            vars.IntelEndAddr = 0
            vars.IntelCommand = vars.EraseFlash2
            vars.IntelData = ""
            vars.SerialTask = vars.EraseFlash
            vars.SerialRetry = 10
            Timer1.Interval = 15000
            Timer1.Enabled = True
            SendIntel()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    Private Sub cmdProgramFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgramFlash.Click
        Try
            ' SendIntel sends FileIn(FileIndex) as it stands and arms Timer1; each reply makes
            ' DecodeIntelOld move to the next line that is not all FF. Leading all-FF lines are
            ' skipped here the same way.
            vars.FileIndex = 0
            Do While vars.FileIndex < vars.LastFileIndex AndAlso AllFF(vars.FileIn(vars.FileIndex))
                vars.FileIndex = vars.FileIndex + 1
            Loop
            vars.StartTime = DateDiff(DateInterval.Second, Now.Date, Now)
            vars.SerialTask = vars.WriteFile
            vars.IntelCommand = vars.WriteFile
            vars.SerialRetry = 10
            proFlash.Value = vars.FileIndex
            lblProgress.Text = "Progress - " & vars.FileIndex & "/" & vars.FileInLen
            proFlash.Visible = True
            lblProgress.Visible = True
            Timer1.Interval = 1000
            SendIntel()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' True when the record's data (its count of bytes from column 10) is all FF.
    ''' </summary>
    Private Function AllFF(ByVal Line As String) As Boolean
        Dim data As String = Mid(Line, 10, Val("&h" & Mid(Line, 2, 2)) * 2)
        Return data <> "" And Replace(data, "F", "") = ""
    End Function

End Class
