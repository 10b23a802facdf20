''' <summary>
''' Despatcher screen (mode 6, KM4000 and KM3000). MDIParent1 sends "C" + mic + power while
''' Space is held and "D" when it is released, through SendToDesp; every STX/ETX frame from the
''' radio comes to DecodeDespatch, even while this screen is hidden.
''' </summary>
Public Class frmDesp

    ''' <summary>
    ''' Seconds without a frame from the radio after which it counts as no longer connected.
    ''' </summary>
    Private Const PingLimit As Integer = 5
    ''' <summary>
    ''' The list keeps only the most recent lines.
    ''' </summary>
    Private Const MaxLines As Integer = 200

    ''' <summary>
    ''' Called when Despatcher mode opens: the form fills the parent as the other screens do, the
    ''' connection state starts afresh and both timers run until another mode is picked.
    ''' </summary>
    Public Sub ConfigDesp()
        Try
            Location = New Point(0, 30)
            Width = MDIParent1.Width
            Height = MDIParent1.Height - 100
            vars.DespCount = 0
            vars.DespConnected = False
            ShowConnected()
            tmrConnected.Enabled = True
            tmrPing.Enabled = True
            tcDesp.SelectedTab = TabPage32
            TabPage32.Focus()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Sends one despatch command to the radio in an STX/ETX frame and lists it.
    ''' </summary>
    Public Sub SendToDesp(ByVal Cmd As String)
        Try
            MDIParent1.SendToSerial(Cmd)
            AddLine("Sent     " & Cmd)
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Called by CheckDespatch for every frame from the radio, with the frame (without STX and
    ''' ETX) in vars.Desp; its first character is the event. Any frame shows the radio is there.
    ''' </summary>
    Public Sub DecodeDespatch()
        Try
            vars.DespEvent = Strings.Left(vars.Desp, 1)
            vars.DespConnected = True
            vars.DespCount = 0
            lblEvent.Text = "Event: " & Printable(vars.DespEvent) & "   Data: " & Printable(Mid(vars.Desp, 2))
            AddLine("Received " & Printable(vars.Desp))
            ShowConnected()
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the seconds since the radio last sent a frame; after PingLimit of them the radio
    ''' is taken as gone.
    ''' </summary>
    Private Sub tmrPing_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPing.Tick
        vars.DespCount = vars.DespCount + 1
        If vars.DespCount > PingLimit Then
            vars.DespConnected = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the connection label in step with vars.DespConnected.
    ''' </summary>
    Private Sub tmrConnected_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrConnected.Tick
        ShowConnected()
    End Sub

    Private Sub ShowConnected()
        If vars.DespConnected Then
            lblConnected.Text = "Connected"
            lblConnected.ForeColor = Color.Green
        Else
            lblConnected.Text = "Not connected"
            lblConnected.ForeColor = Color.Red
        End If
    End Sub

    Private Sub AddLine(ByVal Text As String)
        lstDesp.Items.Add(Text)
        If lstDesp.Items.Count > MaxLines Then lstDesp.Items.RemoveAt(0)
        lstDesp.TopIndex = lstDesp.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Control characters are shown as &lt;hh&gt; so that they stay visible in the list.
    ''' </summary>
    Private Function Printable(ByVal Text As String) As String
        Dim i As Integer
        Dim s As String = ""
        For i = 1 To Len(Text)
            If Asc(Mid(Text, i, 1)) < 32 Then
                s = s & "<" & Strings.Right("0" & Hex(Asc(Mid(Text, i, 1))), 2) & ">"
            Else
                s = s & Mid(Text, i, 1)
            End If
        Next
        Return s
    End Function

End Class
