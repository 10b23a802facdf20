Imports System.Windows.Forms
Imports Key_Programmer_MDI
Imports Xunit

''' <summary>
''' KM3000 (frmAlignKM3000) and KF510 (frmAlignKF510_n) align screens against the radio stand-in,
''' through the forms' own handlers.
''' </summary>
Public Class AlignKM3000KF510Tests

    ''' <summary>
    ''' Each call goes through the My.Forms default instance, so the checks below act on the same
    ''' form that the menu clicks show.
    ''' </summary>
    Private Shared Function KM3000() As frmAlignKM3000
        Return Key_Programmer_MDI.My.MyProject.Forms.frmAlignKM3000
    End Function

    Private Shared Function KF510() As frmAlignKF510_n
        Return Key_Programmer_MDI.My.MyProject.Forms.frmAlignKF510_n
    End Function

    ''' <summary>
    ''' Mark is a character offset into the log. Taking RadioSaw().Length just before an action
    ''' keeps only what was logged after it: with mark 120 and a 180-character log, this returns the
    ''' last 60 characters.
    ''' </summary>
    Private Shared Function SawSince(ByVal Mark As Integer) As String
        Return Ui.RadioSaw().Substring(Mark)
    End Function

    ''' <summary>The program's message box with this title, or Nothing.</summary>
    Private Shared Function Box(ByVal Title As String) As Form
        ' Matches the exact caption and takes the first open form that has it. It stays Nothing
        ' until the box is shown, which is what the WaitFor calls poll on.
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = Title)
    End Function

    <Fact>
    Public Sub KM3000EnterShowsTheRadioAndEepromCopyTicksTheChecklist()
        Ui.Start()
        Ui.Run(Sub()
                   Main.KM3000ToolStripMenuItem.PerformClick()
                   Main.AlignToolStripMenuItem.PerformClick()
               End Sub)
        Ui.WaitFor(Function() KM3000().Visible, "the KM3000 align screen")
        Ui.Run(Sub()
                   ' Both fields are emptied first, so the WaitFor below can only succeed on
                   ' values written after cmdA_3's service-mode exchange.
                   Main.lblVersion.Text = ""
                   KM3000().txtTX0_3.Text = ""
                   KM3000().cmdA_3.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Main.lblVersion.Text = "STAND-IN 1.0" And KM3000().txtTX0_3.Text = "0", "the version and the settings")

        ' CTCSS decode goes out with its tone and the radio's echo shows.
        Dim mark As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub()
                   ' Index 13 is 0D in hex, which is the tone field in the "OC0D" frame asserted
                   ' below.
                   KM3000().cboCTCSS_3.SelectedIndex = 13
                   KM3000().lblToneDec_3.Text = ""
                   KM3000().cmdCTCSSDecode_3.PerformClick()
                   ' The label is emptied again after the click, so "CTCSS" can only come from the
                   ' radio's echo and not from the click handler itself.
                   KM3000().lblToneDec_3.Text = ""
               End Sub)
        Ui.WaitFor(Function() KM3000().lblToneDec_3.Text = "CTCSS", "the tone decode echo")
        Assert.Contains("<- <82>OC0D<83>", SawSince(mark))

        ' EEPROM copy: Yes, the 16 "#" frames tick the list, and no retry or time-out follows.
        mark = Ui.RadioSaw().Length
        ' The click is posted rather than run through Ui.Run, because it raises a modal question
        ' box that would block the call until closed; the test then polls for the box.
        Ui.Main.BeginInvoke(New MethodInvoker(Sub() KM3000().cmdCopy.PerformClick()))
        Ui.WaitFor(Function() Box("EEPROM Programming") IsNot Nothing, "the copy question")
        ' The caption may carry an "&" access-key marker, so it is stripped before comparing with
        ' "Yes".
        Ui.Run(Sub() Box("EEPROM Programming").Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
        Ui.WaitFor(Function() KM3000().clb.CheckedItems.Count = 16, "the checklist")
        ' The pause gives any retry or time-out time to raise a "Serial Port" box. The box is
        ' closed here so it does not linger into later tests.
        Threading.Thread.Sleep(3000)
        Dim timedOut As Boolean = Ui.Run(Function()
                                              Dim b As Form = Box("Serial Port")
                                              If b IsNot Nothing Then b.Close()
                                              Return b IsNot Nothing
                                          End Function)
        Assert.False(timedOut, "Serial Time Out")
        ' The frame must appear exactly once after the mark; a second copy would mean it was sent
        ' again.
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(SawSince(mark), "<- :0000000CF4").Count)
        Assert.False(Ui.Run(Function() Main.Timer1.Enabled))
    End Sub

    <Fact>
    Public Sub KM3000ModulationRepliesAreReadAsHex()
        Ui.Start()
        Ui.Run(Sub()
                   Main.KM3000ToolStripMenuItem.PerformClick()
                   Main.AlignToolStripMenuItem.PerformClick()
               End Sub)
        Dim mark As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub()
                   ' The reply's fields are read as hex. In "2020C1F", 0C gives 12 and 1F gives
                   ' 31; in "I020A14", 0A gives 10 and 14 gives 20. Both leading letters put their
                   ' values in the same places.
                   vars.Serv = "2020C1F"
                   KM3000().DecodeService_3()
                   Assert.Equal(12D, KM3000().udMod1.Value)
                   Assert.Equal(31D, KM3000().udMod2.Value)
                   vars.Serv = "I020A14"
                   KM3000().DecodeService_3()
                   Assert.Equal(10D, KM3000().udMod1.Value)
                   Assert.Equal(20D, KM3000().udMod2.Value)
               End Sub)
        ' Values from the radio are not sent back.
        Threading.Thread.Sleep(300)
        ' Setting the up-downs from a reply must not produce a "2" or "3" frame to the radio.
        Assert.DoesNotContain("<- <82>3", SawSince(mark))
        Assert.DoesNotContain("<- <82>2", SawSince(mark))
    End Sub

    <Fact>
    Public Sub KF510EnterShowsTheRadioAndItsSettingsComeBack()
        Ui.Start()
        Ui.Run(Sub()
                   Main.KF510ToolStripMenuItem.PerformClick()
                   Main.AlignToolStripMenuItem.PerformClick()
               End Sub)
        Ui.WaitFor(Function() KF510().Visible, "the KF510 align screen")
        Ui.Run(Sub() KF510().cmdEnterService_n.PerformClick())
        Ui.WaitFor(Function() KF510().TextBox19.Text = "STAND-IN 1.0", "the version")

        ' A level, the RSSI mute and a timing go to the radio and come back in its "R" settings reply.
        Dim mark As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub()
                   ' 40 is 28 in hex, which shows up as the "WE2800" frame. Likewise, "26" in
                   ' txtTX1_n is 1A in the "L8..1A" pattern.
                   KF510().udVol1_n.Value = 40
                   ' Unticking and then ticking makes the box change state even if it was already
                   ' ticked, so the "WM01" frame is sent.
                   KF510().chkUseRSSIMute_n.Checked = False
                   KF510().chkUseRSSIMute_n.Checked = True
                   KF510().txtTX1_n.Text = "26"
                   KF510().cmdSetTimings_n.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Text.RegularExpressions.Regex.IsMatch(SawSince(mark), "<- <82>L8..1A"), "the timings at the radio")
        Assert.Contains("<- <82>WE2800<83>", SawSince(mark))
        Assert.Contains("<- <82>WM01<83>", SawSince(mark))
        Ui.Run(Sub()
                   ' With vars.Change set, the cleared values stay on the screen only. The "R"
                   ' request that follows has to bring back 40, the tick and 26.
                   vars.Change = True
                   KF510().udVol1_n.Value = 0
                   KF510().chkUseRSSIMute_n.Checked = False
                   KF510().txtTX1_n.Text = ""
                   vars.Change = False
                   vars.ServCommand = "R"
                   KF510().SendIt()
               End Sub)
        Ui.WaitFor(Function() KF510().udVol1_n.Value = 40 And KF510().chkUseRSSIMute_n.Checked And KF510().txtTX1_n.Text = "26", "the settings from the radio")
    End Sub

End Class
