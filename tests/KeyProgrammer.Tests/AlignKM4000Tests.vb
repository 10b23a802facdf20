Imports Key_Programmer_MDI
Imports Xunit

' KM4000 align screen (frmAlignKM4000), driven through the form's own handlers against the radio
' stand-in.
Public Class AlignKM4000Tests

    Private Shared Function Frm() As frmAlignKM4000
        Return Key_Programmer_MDI.My.MyProject.Forms.frmAlignKM4000
    End Function

    ''' <summary>
    ''' What the radio stand-in logged from the moment Since on, by the time at the head of each line:
    ''' its output reaches the log a little late, so lines from an earlier test can still arrive.
    ''' </summary>
    Private Shared Function SawSince(ByVal Since As DateTime) As String
        Dim start As TimeSpan = TimeSpan.FromMilliseconds(Math.Floor(Since.TimeOfDay.TotalMilliseconds))
        Dim sb As New Text.StringBuilder
        For Each line As String In Ui.RadioSaw().Split(ControlChars.Lf)
            Dim at As DateTime
            If line.Length > 12 AndAlso DateTime.TryParseExact(line.Substring(0, 12), "HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, at) AndAlso at.TimeOfDay >= start Then
                sb.Append(line.TrimEnd(ControlChars.Cr)).Append(ControlChars.Lf)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>KM4000 picked, then Align: the form loads and its Load sends nothing.</summary>
    Private Shared Sub OpenAlign()
        Ui.Start()
        Ui.WaitFor(Function() Ui.RadioSaw().Contains("radio stand-in on"), "the radio stand-in")
        ' RSSI polling left on by an earlier test would show up as frames sent.
        Ui.Run(Sub() Frm().tmrRSSI.Enabled = False)
        Dim mark As DateTime = DateTime.Now
        Ui.Run(Sub()
                   Main.KM4000ToolStripMenuItem.PerformClick()
                   Main.AlignToolStripMenuItem.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Frm().Visible, "the KM4000 align screen")
        Ui.Run(Sub()
                   Assert.Equal(2, vars.Mode)
                   Assert.Equal(3, vars.Product)
                   Assert.Equal(0, Frm().cboAlignBand_4.SelectedIndex)
                   Assert.Equal(2, Frm().cboComSpeed_4.SelectedIndex)
                   Assert.Equal(0, Frm().cboTXPwr_4.SelectedIndex)
               End Sub)
        Threading.Thread.Sleep(500)
        Assert.DoesNotContain("<- <82>", SawSince(mark))
    End Sub

    <Fact>
    Public Sub EnterSendsServiceModeAndTheReplyFillsTheScreen()
        OpenAlign()
        Dim mark As DateTime = DateTime.Now
        Ui.Run(Sub()
                   Main.txtVersion.Text = ""
                   Frm().cmdA_4.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Main.txtVersion.Text = "STAND-IN 1.0", "the version")
        Dim saw As String = SawSince(mark)
        Dim last As Integer = -1
        For Each cmd As String In {"A", "8", "Q", "B0001", "ON", "C", "D"}
            Dim at As Integer = saw.IndexOf("<- <82>" & cmd & "<83>", last + 1)
            Assert.True(at > last, cmd & " not sent in order: " & saw)
            last = at
        Next
        Ui.WaitFor(Function() Frm().lblRSSIvalue_4.Text = "32", "the RSSI poll")

        ' Production values and timings out to the radio, stored, and read back by Save's "8".
        mark = DateTime.Now
        Ui.Run(Sub()
                   Frm().udProd5_4.Value = 42
                   Frm().udProd18_4.Value = 9
                   Frm().udProd19_4.Value = 7
                   Frm().txtTX0_4.Text = "12"
                   Frm().cmdSave_4.PerformClick()
               End Sub)
        Ui.WaitFor(Function() SawSince(mark).Contains("<- <82>8<83>"), "the read after Save")
        saw = SawSince(mark)
        For Each cmd As String In {"I052A00", "I120901", "I130701", "I180C00", "9"}
            Assert.Contains("<- <82>" & cmd & "<83>", saw)
        Next

        ' The screen is cleared without sending; Enter's "8" reply brings the stored values back.
        mark = DateTime.Now
        Ui.Run(Sub()
                   vars.InhibitPot = True
                   Frm().udProd5_4.Value = 0
                   Frm().udProd18_4.Value = 0
                   Frm().udProd19_4.Value = 0
                   Frm().txtTX0_4.Text = ""
                   vars.InhibitPot = False
                   Frm().cmdA_4.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Frm().udProd5_4.Value = 42 And Frm().udProd18_4.Value = 9 And Frm().udProd19_4.Value = 7 And Trim(Frm().txtTX0_4.Text) = "12", "the production values")
        Threading.Thread.Sleep(300)
        Assert.DoesNotContain("<- <82>I", SawSince(mark))

        Ui.Run(Sub() Frm().cmdX_4.PerformClick())
        Ui.WaitFor(Function() Not Frm().tmrRSSI.Enabled, "Exit Service Mode")
    End Sub

    <Fact>
    Public Sub SettingsReplyFillsTheProductionValues()
        OpenAlign()
        Dim data(38) As Integer
        For i As Integer = 0 To 38
            data(i) = i Mod 8
        Next
        data(0) = 250    ' udProd0_4 (100 to 1000)
        data(1) = 3      ' udProd1_4 (1 to 10)
        data(4) = 77     ' udProd4_4 and txtL2_4
        data(9) = 66     ' udProd9_4 and txtMute_4
        data(24) = 11    ' txtTX0_4
        data(31) = 19    ' txtRX3_4
        data(32) = 140   ' TX power, high
        data(36) = 200   ' udProd24_4, tens of Hz
        data(37) = 9
        data(38) = 5
        Dim s As String = "8"
        For Each b As Integer In data
            s &= Microsoft.VisualBasic.Right("00" & Hex(b), 2)
        Next
        Dim mark As DateTime = DateTime.Now
        Ui.Run(Sub()
                   vars.Serv = s
                   Frm().DecodeService_4()
                   Dim f As frmAlignKM4000 = Frm()
                   Dim ud() As System.Windows.Forms.NumericUpDown = {f.udProd0_4, f.udProd1_4, f.udProd2_4, f.udProd3_4, f.udProd4_4, f.udProd5_4, f.udProd6_4, f.udProd7_4, f.udProd8_4, f.udProd9_4, f.udProd10_4, f.udProd11_4, f.udProd12_4, f.udProd13_4, f.udProd14_4, f.udProd15_4, f.udProd16_4, f.udProd17_4, f.udProd18_4, f.udProd19_4, f.udProd20_4, f.udProd21_4, f.udProd22_4, f.udProd23_4}
                   For i As Integer = 0 To 23
                       Assert.Equal(CDec(data(i)), ud(i).Value)
                       ' Each value goes back to the same index it came from.
                       Assert.Equal(CStr(i), CStr(ud(i).Tag))
                   Next
                   Assert.Equal(20D, f.udProd24_4.Value)
                   Assert.Equal(9D, f.udProd25_4.Value)
                   Assert.Equal(5D, f.udProd26_4.Value)
                   Assert.Equal("77", f.txtL2_4.Text)
                   Assert.Equal("66", f.txtMute_4.Text)
                   Assert.Equal("11", Trim(f.txtTX0_4.Text))
                   Assert.Equal("19", Trim(f.txtRX3_4.Text))
                   Assert.Equal(140D, f.udTXPwr_4.Value)
                   Assert.False(vars.InhibitPot)
               End Sub)
        ' Filling the screen from a reply writes nothing back to the radio.
        Threading.Thread.Sleep(300)
        Assert.DoesNotContain("<- <82>I", SawSince(mark))
        Assert.DoesNotContain("<- <82>P", SawSince(mark))
    End Sub

End Class
