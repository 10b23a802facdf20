Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Key_Programmer_MDI
Imports Xunit

' KM3000 and KM4000 in Program mode (frmProgKM3000, frmProgKM4000), driven through the main
' window's buttons and the forms' own handlers against the radio stand-in.
Public Class ProgramKMTests

    Private Shared Function Km3() As frmProgKM3000
        Return Key_Programmer_MDI.My.MyProject.Forms.frmProgKM3000
    End Function

    Private Shared Function Km4() As frmProgKM4000
        Return Key_Programmer_MDI.My.MyProject.Forms.frmProgKM4000
    End Function

    ''' <summary>Picks the product from its menu and opens Program mode.</summary>
    Private Shared Sub Open(ByVal Km3000 As Boolean)
        Ui.Start()
        Ui.Run(Sub()
                   If Km3000 Then Main.KM3000ToolStripMenuItem.PerformClick() Else Main.KM4000ToolStripMenuItem.PerformClick()
                   Main.ProgramToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    Private Shared Function Grid(ByVal f As Form) As MstGrid.grdView
        Return If(TypeOf f Is frmProgKM3000, DirectCast(f, frmProgKM3000).flPMR, DirectCast(f, frmProgKM4000).flPMR)
    End Function

    ''' <summary>Picks item Index in a combo cell as the grid's drop list does.</summary>
    Private Shared Sub Pick(ByVal f As Form, ByVal Row As Integer, ByVal Col As Integer, ByVal Index As Integer)
        Dim g As MstGrid.grdView = Grid(f)
        g.ComboBox(Col).ListIndex = Index
        g.Cell(Row, Col).Text = g.ComboBox(Col).List(Index)
        f.GetType().GetMethod("flPMR_ComboSelectedIndexChanged", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(f, New Object() {g, New MstGrid.CellEventArgs(Row, Col)})
    End Sub

    ''' <summary>Picks the band and sets reference and divider, which packing needs.</summary>
    Private Shared Sub SetBand(ByVal f As Form)
        If TypeOf f Is frmProgKM3000 Then
            With DirectCast(f, frmProgKM3000)
                .cboBand_3.SelectedIndex = 0
                .txtRef_3.Text = "1024"
                .txtDivider_3.Text = "32"
            End With
        Else
            With DirectCast(f, frmProgKM4000)
                .cboBand4000.SelectedIndex = 0
                .txtRef_4000.Text = "1024"
                .txtDivider_4000.Text = "32"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Types two channels on an empty table, the band set: 150.0125/145.5 with TX tone 77.0, scan
    ''' (Hold), high power; 145.5/150.0125 with RX tone 67.0, TX tone invert, scan Drop.
    ''' </summary>
    Private Shared Sub TypeChannels(ByVal f As Form)
        Dim g As MstGrid.grdView = Grid(f)
        If TypeOf f Is frmProgKM3000 Then DirectCast(f, frmProgKM3000).flpmrset() Else DirectCast(f, frmProgKM4000).flpmrset()
        SetBand(f)
        For Each ch In {New Object() {1, "150.0125", "145.5", 4, 5, 8, 10, "BASE STN 1"},
                        New Object() {2, "145.5", "150.0125", 5, 1, 6, 8, "MOBILE-002"}}
            g.Cell(ch(0), 1).Text = "True"
            g.Cell(ch(0), 2).Text = ch(1)
            g.Cell(ch(0), 3).Text = ch(2)
            Pick(f, ch(0), ch(3), ch(4))
            g.Cell(ch(0), ch(5)).Text = "True"
            g.Cell(ch(0), ch(6)).Text = "True"
            g.Cell(ch(0), 11).Text = ch(7)
        Next
        Pick(f, 2, 9, 2)
    End Sub

    ''' <summary>The first three channel rows as shown, cells joined by "|".</summary>
    Private Shared Function Rows(ByVal f As Form) As String
        Dim g As MstGrid.grdView = Grid(f)
        Dim s As String = ""
        For r As Integer = 1 To 3
            For c As Integer = 1 To 11
                s &= g.Cell(r, c).Text & "|"
            Next
            s &= vbLf
        Next
        Return s
    End Function

    ''' <summary>
    ''' Waits for the program's file dialog with this title and answers it with FileName, as a user
    ''' typing the name and pressing Save or Open would.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal Title As String, ByVal FileName As String)
        Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(Function(d) d.Text = Title), "the " & Title & " dialog")
        Ui.Run(Sub()
                   Dim box As Form = Application.OpenForms.Cast(Of Form)().First(Function(d) d.Text = Title)
                   box.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   box.Controls.OfType(Of Button)().First(Function(b) b.Text = Title.Split(" "c)(0)).PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not clicking, "the end of the button's work after the " & Title & " dialog")
    End Sub

    ''' <summary>True while a button clicked by ClickLater is still at work.</summary>
    Private Shared clicking As Boolean

    ''' <summary>Clicks a main window button that opens a modal dialog, without waiting for it.</summary>
    Private Shared Sub ClickLater(ByVal b As Button)
        clicking = True
        Ui.Run(Sub() Main.BeginInvoke(New MethodInvoker(Sub()
                                                             b.PerformClick()
                                                             clicking = False
                                                         End Sub)))
    End Sub

    ''' <summary>
    ''' Types channels, programs them, clears the table and reads with Log Serial ticked: the same rows
    ''' come back. Returns what the radio saw and what the read added to the log.
    ''' </summary>
    Private Shared Function ProgramThenRead(ByVal Km3000 As Boolean) As String()
        Open(Km3000)
        Dim f As Form = Ui.Run(Function() If(Km3000, CType(Km3(), Form), Km4()))
        Dim typed As String = Ui.Run(Function()
                                         TypeChannels(f)
                                         Return Rows(f)
                                     End Function)
        Dim mark As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub() Main.cmdProgram.PerformClick())
        Ui.CloseMessageBox("Programming Completed", 120)
        Ui.Run(Sub()
                   If Km3000 Then Km3().flpmrset() Else Km4().flpmrset()
               End Sub)
        Dim log As String = Path.Combine(vars.appData, "Key Programmer", "test.dat ")
        Dim before As Integer = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Ui.Run(Sub()
                   Main.cbLog.Checked = True
                   Main.cmdRead.PerformClick()
               End Sub)
        Ui.CloseMessageBox("Reading Completed", 120)
        Ui.Run(Sub() Main.cbLog.Checked = False)
        Assert.Equal(typed, Ui.Run(Function() Rows(f)))
        Return {Ui.RadioSaw().Substring(mark), File.ReadAllText(log).Substring(before)}
    End Function

    <Fact>
    Public Sub Km3000ProgramThenReadBringsTheChannelsBack()
        Dim saw() As String = ProgramThenRead(True)
        ' The write erases ("0F") and writes whole 32-byte blocks from 0; the read asks for the next
        ' block only once the last one has come.
        Assert.Contains("<- :0000000FF1", saw(0))
        Assert.Contains("<- :2000000E", saw(0))
        Dim second As Integer = saw(1).IndexOf("WriteToSerial :0100200D20B2")
        Assert.InRange(saw(1).IndexOf("ReceivedData", saw(1).IndexOf("WriteToSerial :0100000D20D2")), 0, second)
    End Sub

    <Fact>
    Public Sub Km4000ProgramThenReadBringsTheChannelsBack()
        Dim saw() As String = ProgramThenRead(False)
        Assert.Contains("<- :2000000000", saw(0))
        Assert.Contains("WriteToSerial :0100000120", saw(1))
        Assert.Contains("ReceivedData :20000001", saw(1))
    End Sub

    ''' <summary>Version shows the stand-in's version in the main window: both frames for KM4000.</summary>
    <Fact>
    Public Sub VersionShowsTheRadiosVersion()
        Open(False)
        Ui.Run(Sub() Main.cmdVersion.PerformClick())
        Ui.WaitFor(Function() Main.txtVersion.Text = " STAND-IN 1.0 BOOT 1.0" And Main.txtVersion.Visible, "the KM4000 version")
        Open(True)
        Ui.Run(Sub() Main.cmdVersion.PerformClick())
        Ui.WaitFor(Function() Main.txtVersion.Text = " STAND-IN 1.0" And Main.txtVersion.Visible, "the KM3000 version")
    End Sub

    ''' <summary>
    ''' Save File and Load File round-trip the table and the settings around it; a stored list index
    ''' past the list falls back without losing the rest.
    ''' </summary>
    Private Shared Sub SaveThenLoad(ByVal Km3000 As Boolean)
        Open(Km3000)
        Dim f As Form = Ui.Run(Function() If(Km3000, CType(Km3(), Form), Km4()))
        Dim power As TextBox = Ui.Run(Function() If(Km3000, Km3().txtPowerup, Km4().txtPowerup))
        Dim pmr0 As ComboBox = Ui.Run(Function() If(Km3000, Km3().cboPMR0, Km4().cboPMR0))
        Dim name As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & If(Km3000, ".3CP", ".4CP"))
        Dim typed As String = Ui.Run(Function()
                                         TypeChannels(f)
                                         power.Text = "KEY PROGRAMMER 1"
                                         pmr0.SelectedIndex = 7
                                         Return Rows(f) & power.Text & pmr0.SelectedIndex
                                     End Function)
        ClickLater(Main.cmdSaveFile)
        AnswerFileDialog("Save As", name)
        Ui.Run(Sub()
                   If Km3000 Then Km3().flpmrset() Else Km4().flpmrset()
                   power.Text = ""
               End Sub)
        ClickLater(Main.cmdLoadFile)
        AnswerFileDialog("Open", name)
        Assert.Equal(typed, Ui.Run(Function() Rows(f) & power.Text & pmr0.SelectedIndex))

        ' The list index stored for cboPMR0 made 10, one past its last item.
        Dim image As String = File.ReadAllText(name)
        Dim at As Integer = If(Km3000, &H1478, 20) * 2
        File.WriteAllText(name, image.Substring(0, at) & "0A" & image.Substring(at + 2))
        Ui.Run(Sub() power.Text = "")
        ClickLater(Main.cmdLoadFile)
        AnswerFileDialog("Open", name)
        Assert.Equal(typed.Replace("KEY PROGRAMMER 17", "KEY PROGRAMMER 14"), Ui.Run(Function() Rows(f) & power.Text & pmr0.SelectedIndex))
        File.Delete(name)
    End Sub

    <Fact>
    Public Sub Km3000SaveFileThenLoadFileGivesTheSameForm()
        SaveThenLoad(True)
    End Sub

    <Fact>
    Public Sub Km4000SaveFileThenLoadFileGivesTheSameForm()
        SaveThenLoad(False)
    End Sub

    ''' <summary>
    ''' Closing writes the last images and the next start shows them. The start is the main window's
    ''' own Load run again, with new program forms and the empty tone table a new process has.
    ''' </summary>
    <Fact>
    Public Sub LastChannelTablesComeBackAfterCloseAndStart()
        Open(True)
        Dim typed3 As String = Ui.Run(Function()
                                          TypeChannels(Km3())
                                          Return Rows(Km3())
                                      End Function)
        Open(False)
        Dim typed4 As String = Ui.Run(Function()
                                          TypeChannels(Km4())
                                          Km4().flPMR.Cell(1, 2).Text = "146.0125"
                                          Return Rows(Km4())
                                      End Function)
        Ui.Run(Sub()
                   Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                   GetType(MDIParent1).GetMethod("MDIParent1_FormClosing", flags).Invoke(Main, New Object() {Main, New FormClosingEventArgs(CloseReason.UserClosing, False)})
                   Key_Programmer_MDI.My.MyProject.Forms.frmProgKM3000 = Nothing
                   Key_Programmer_MDI.My.MyProject.Forms.frmProgKM4000 = Nothing
                   Array.Clear(vars.ToneLookup, 0, vars.ToneLookup.Length)
                   GetType(MDIParent1).GetMethod("MDIParent1_Load", flags).Invoke(Main, New Object() {Main, EventArgs.Empty})
               End Sub)
        Assert.Equal(typed3, Ui.Run(Function() Rows(Km3())))
        Assert.Equal(typed4, Ui.Run(Function() Rows(Km4())))
    End Sub

    ''' <summary>Copy to KM4000 and Copy to KM3000 put the table on the other model's screen.</summary>
    <Fact>
    Public Sub CopyPutsTheChannelsOnTheOtherModelsScreen()
        Open(True)
        Dim typed As String = Ui.Run(Function()
                                         TypeChannels(Km3())
                                         Km3().cmdCopyToKM4000.PerformClick()
                                         Return Rows(Km3())
                                     End Function)
        Assert.Equal(typed, Ui.Run(Function() Rows(Km4())))
        Open(False)
        typed = Ui.Run(Function()
                           SetBand(Km4())
                           Km4().flPMR.Cell(1, 2).Text = "146.0125"
                           Km4().flPMR.Cell(2, 8).Text = "False"
                           Km4().cmdCopyToKM3000.PerformClick()
                           Return Rows(Km4())
                       End Function)
        Assert.Equal(typed, Ui.Run(Function() Rows(Km3())))
    End Sub

    ''' <summary>KM4000 mute up, down and save go out as STX/ETX frames; the level set is shown, programmed and read back.</summary>
    <Fact>
    Public Sub Km4000MuteUpDownAndSaveSendFramesAndTheLevelIsPacked()
        Open(False)
        Dim level As Integer = vars.PMRMuteValue
        Dim mark As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub()
                   Km4().cmdMuteInc.PerformClick()
                   Km4().cmdMuteInc.PerformClick()
                   Km4().cmdMuteDec.PerformClick()
                   Km4().cmdSaveMute.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Ui.RadioSaw().Substring(mark).Contains("<- <02>m<03>"), "the save frame")
        Dim saw As String = Ui.RadioSaw().Substring(mark)
        Dim up1 As Integer = saw.IndexOf("<- <02>M" & Hex(level + 1) & "<03>")
        Dim up2 As Integer = saw.IndexOf("<- <02>M" & Hex(level + 2) & "<03>")
        Assert.True(up1 >= 0 And up2 > up1 And saw.LastIndexOf("<- <02>M" & Hex(level + 1) & "<03>") > up2, saw)
        Assert.Equal(CStr(level + 1), Ui.Run(Function() Km4().lblPMRMuteLevel.Text))
        Ui.Run(Sub() Main.cmdProgram.PerformClick())
        Ui.CloseMessageBox("Programming Completed", 120)
        Ui.Run(Sub()
                   vars.PMRMuteValue = 128
                   Main.cmdRead.PerformClick()
               End Sub)
        Ui.CloseMessageBox("Reading Completed", 120)
        Ui.Run(Sub()
                   Assert.Equal(level + 1, vars.PMRMuteValue)
                   Assert.Equal(CStr(level + 1), Km4().lblPMRMuteLevel.Text)
               End Sub)
    End Sub
End Class
