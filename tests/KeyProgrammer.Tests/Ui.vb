Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as a user starts it: the radio stand-in on the far end of a pseudo-terminal
''' pair linked at /dev/ttyUSB9, and the default MDIParent1 on a thread of its own with its message
''' loop. Tests act on the window through Run, on that thread.
''' </summary>
Public Module Ui
    Public Main As Key_Programmer_MDI.MDIParent1
    Public Radio As Process
    Private ReadOnly RadioLog As New Text.StringBuilder

    Public Sub Start()
        If Main IsNot Nothing Then Return
        Dim here As String = Path.GetDirectoryName(GetType(Ui).Assembly.Location)
        ' RADIO_TEST_PORT picks another line than 9, so that two runs on one machine do not meet.
        Dim port As String = If(Environment.GetEnvironmentVariable("RADIO_TEST_PORT"), "9")
        Dim line As String = "/tmp/radio-test-line-" & port
        Dim config As String = Path.Combine(here, "config.dat")
        File.WriteAllText(config, Text.RegularExpressions.Regex.Replace(File.ReadAllText(config), "port=\d+", "port=" & port))
        Dim pair As Process = Process.Start("socat", "pty,raw,echo=0,link=/dev/ttyUSB" & port & " pty,raw,echo=0,link=" & line)
        For i As Integer = 1 To 50
            If File.Exists(line) Then Exit For
            Thread.Sleep(100)
        Next
        Radio = New Process()
        Radio.StartInfo = New ProcessStartInfo("mono", """" & Path.Combine(here, "Radio.exe") & """ " & line) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        AddHandler Radio.OutputDataReceived, Sub(s, e)
                                                 SyncLock RadioLog
                                                     RadioLog.AppendLine(e.Data)
                                                 End SyncLock
                                             End Sub
        Radio.Start()
        Radio.BeginOutputReadLine()
        ' At the end of the run the window goes on its own thread (Mono's finalizers fail on what is
        ' left for them), and the stand-in and the line stop too.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                              Radio.Kill()
                                                              pair.Kill()
                                                              If Main IsNot Nothing Then Run(Sub() Main.Dispose())
                                                          End Sub
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 Main = Key_Programmer_MDI.My.MyProject.Forms.MDIParent1
                                 AddHandler Main.Shown, Sub() ready.Set()
                                 Application.Run(Main)
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Assert.True(ready.WaitOne(60000), "the main window did not open")
    End Sub

    ''' <summary>Runs f on the window's thread and returns its result.</summary>
    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        Dim r As IAsyncResult = Main.BeginInvoke(f)
        Assert.True(r.AsyncWaitHandle.WaitOne(60000), "the window did not answer (a message box open?)")
        Return DirectCast(Main.EndInvoke(r), T)
    End Function

    Public Sub Run(ByVal a As Action)
        Run(Function()
                a()
                Return True
            End Function)
    End Sub

    ''' <summary>Waits until cond, checked on the window's thread, holds.</summary>
    Public Sub WaitFor(ByVal cond As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 30)
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until Run(cond)
            If DateTime.Now > limit Then
                Dim open As String = Run(Function() String.Join(", ", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).Select(Function(f) f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))))
                Assert.True(False, "timed out waiting for " & what & "; open: " & open & vbLf & "radio: " & Right(RadioSaw(), 2000))
            End If
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits for the program's message box with this title and closes it, as OK would.</summary>
    Public Sub CloseMessageBox(ByVal title As String, Optional ByVal seconds As Integer = 30)
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Text = title)
                    Return box IsNot Nothing
                End Function, "the message box " & title, seconds)
        Run(Sub() box.Close())
        ' Time for the code after the message box to run before the next step is posted, which the
        ' box's own message loop would otherwise take first.
        Thread.Sleep(300)
    End Sub

    ''' <summary>What the radio stand-in has printed so far.</summary>
    Public Function RadioSaw() As String
        SyncLock RadioLog
            Return RadioLog.ToString()
        End SyncLock
    End Function
End Module
