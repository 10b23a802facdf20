Imports System.Reflection
Imports System.Windows.Forms
Imports Key_Programmer_MDI
Imports Xunit

Public Class DespatcherTests
    ''' <summary>
    ''' Calls Form's protected OnKeyDown or OnKeyUp on Main through reflection with Space, as a key
    ''' press on the main window would.
    ''' </summary>
    Private Shared Sub Key(ByVal name As String)
        GetType(Form).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Main, New Object() {New KeyEventArgs(Keys.Space)})
    End Sub

    <Fact>
    Public Sub SpaceSendsDespatchFramesAndAnswersShow()
        Ui.Start()
        Dim desp As frmDesp = Ui.Run(Function() Key_Programmer_MDI.My.MyProject.Forms.frmDesp)
        Ui.Run(Sub()
                   Main.KM4000ToolStripMenuItem.PerformClick()
                   Main.DespatcherToolStripMenuItem.PerformClick()
                   ' Clearing the list makes the Contains checks below match only answers that
                   ' arrive after the key events.
                   desp.lstDesp.Items.Clear()
               End Sub)
        Assert.True(Ui.Run(Function() desp.Visible And desp.tmrPing.Enabled))
        ' Space down sends a CFD frame and space up sends a D frame. Each WaitFor checks that the
        ' radio's answer reached the list.
        Ui.Run(Sub() Key("OnKeyDown"))
        Ui.WaitFor(Function() desp.lstDesp.Items.Contains("Received CFD"), "the CFD answer on the screen")
        Assert.Contains("<- <02>CFD<03>", Ui.RadioSaw())
        Ui.Run(Sub() Key("OnKeyUp"))
        Ui.WaitFor(Function() desp.lstDesp.Items.Contains("Received D"), "the D answer on the screen")
        Assert.Contains("<- <02>D<03>", Ui.RadioSaw())
        ' Switching to Program must stop both the ping and the connected timers.
        Ui.Run(Sub() Main.ProgramToolStripMenuItem.PerformClick())
        Assert.False(Ui.Run(Function() desp.tmrConnected.Enabled Or desp.tmrPing.Enabled))
    End Sub
End Class
