Imports System.Reflection
Imports Key_Programmer_MDI
Imports Xunit

''' <summary>
''' KF510X align screen (frmAlignKF510_b) against the radio stand-in: service mode, a settings
''' reply ("8" frame) filling the screen, and the RX tune table by way of the radio and the disk.
''' </summary>
Public Class AlignKF510bTests

    ''' <summary>Runs a (private) event handler of a form as a click would.</summary>
    Private Shared Sub Handler(ByVal target As Object, ByVal name As String)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) _
            .Invoke(target, New Object() {target, EventArgs.Empty})
    End Sub

    ''' <summary>KF510X chosen, Align picked: the align screen as the user sees it.</summary>
    Private Shared Function AlignScreen() As frmAlignKF510_b
        Ui.Start()
        Return Ui.Run(Function()
                          Handler(Ui.Main, "KF510BToolStripMenuItem_Click")
                          Handler(Ui.Main, "AlignToolStripMenuItem_Click")
                          Return Key_Programmer_MDI.My.MyProject.Forms.frmAlignKF510_b
                      End Function)
    End Function

    <Fact>
    Public Sub EnterShowsVersionAndSettingsReplyFillsTheScreen()
        Dim frm As frmAlignKF510_b = AlignScreen()
        Ui.Run(Sub()
                   Assert.Equal(2, vars.Product)
                   Assert.Equal(2, vars.Mode)
                   Handler(frm, "cmdEnterService_b_Click")
               End Sub)
        Ui.WaitFor(Function() frm.txtVersion_b.Text = "STAND-IN 1.0", "the version")

        ' Changes made on the screen go to the radio.
        Ui.Run(Sub()
                   frm.udLev40_b.Value = 33
                   frm.chkLev13_b.Checked = True
                   frm.chkLev4_b.Checked = True
                   frm.cboSet1_b.SelectedIndex = 2
                   frm.udHiDev.Value = 150
               End Sub)
        For Each command As String In {"<82>62821<83>", "<82>I5F01<83>", "<82>I5601<83>", "<82>I6302<83>", "<82>WP96<83>"}
            Ui.WaitFor(Function() Ui.RadioSaw().Contains(command), command & " at the radio")
        Next

        ' Cleared on the screen alone, they come back with the radio's settings reply.
        Dim echoes As Func(Of Integer) = Function() Text.RegularExpressions.Regex.Matches(Ui.RadioSaw(), "<82>(I(5F|56)01|W)").Count
        Dim sent As Integer = echoes()
        Ui.Run(Sub()
                   vars.InhUDLev = True
                   vars.Change = True
                   frm.chkLev13_b.Checked = False
                   frm.chkLev4_b.Checked = False
                   frm.cboSet1_b.SelectedIndex = 0
                   frm.udHiDev.Value = 0
                   frm.udLev37_b.Value = 15
                   vars.Change = False
                   vars.InhUDLev = False
                   Handler(frm, "cmdRead_b_Click")
               End Sub)
        Ui.WaitFor(Function() frm.chkLev13_b.Checked AndAlso frm.chkLev4_b.Checked AndAlso frm.cboSet1_b.SelectedIndex = 2 AndAlso frm.udHiDev.Value = 150 AndAlso frm.udLev37_b.Value = 0, "the settings on the screen")
        ' Filling the screen from the reply sends nothing back to the radio.
        Threading.Thread.Sleep(500)
        Assert.Equal(sent, echoes())
        Ui.Run(Sub()
                   Assert.False(frm.chkLev0_b.Checked)
                   Assert.Equal(100, vars.ServArray(0))
                   Assert.Equal(192, vars.MaxServArray)
                   Assert.False(vars.InhUDLev)
               End Sub)
    End Sub

    <Fact>
    Public Sub TuneTableComesBackFromTheRadioAndFromDisk()
        Dim frm As frmAlignKF510_b = AlignScreen()
        Dim expected(11, 31) As String
        For b As Integer = 0 To 11
            expected(b, 0) = CStr(60 + 40 * b)
            For j As Integer = 1 To 30
                expected(b, j) = CStr((b * 20 + j) Mod 256)
            Next
            expected(b, 31) = CStr(5 + 2 * b)
        Next
        Dim clear As Action = Sub()
                                  For b As Integer = 0 To 11
                                      For j As Integer = 0 To 30
                                          vars.KF510Tune(b, j) = "0"
                                      Next
                                      For c As Integer = 3 To frm.fl.ColCount - 1
                                          frm.fl.Cell(b + 1, c).Text = ""
                                      Next
                                  Next
                              End Sub
        Dim check As Action = Sub()
                                  For b As Integer = 0 To 11
                                      For j As Integer = 0 To 31
                                          Assert.Equal(expected(b, j), vars.KF510Tune(b, j))
                                      Next
                                      ' Band b is grid row b + 1, its entries from column 3 on.
                                      For j As Integer = 1 To CInt(expected(b, 31))
                                          Assert.Equal(expected(b, j), frm.fl.Cell(b + 1, j + 2).Text)
                                      Next
                                      Assert.Equal("", frm.fl.Cell(b + 1, CInt(expected(b, 31)) + 3).Text)
                                  Next
                              End Sub

        ' Write to radio, then Read from radio.
        Ui.Run(Sub()
                   For b As Integer = 0 To 11
                       For j As Integer = 0 To 31
                           vars.KF510Tune(b, j) = expected(b, j)
                       Next
                   Next
                   frm.CopyKF510TunetoFL()
                   ' A value typed into the grid goes out too.
                   frm.fl.Cell(1, 3).Text = "11"
                   expected(0, 1) = "11"
                   Handler(frm, "cmdWriteTuneToRadio_Click")
               End Sub)
        Ui.WaitFor(Function() Ui.RadioSaw().Contains("<82>uW0B"), "the last band at the radio")
        Ui.Run(Sub()
                   clear()
                   Handler(frm, "cmdReadTuneFromRadio_Click")
               End Sub)
        Ui.WaitFor(Function() vars.KF510Tune(11, 30) = expected(11, 30), "the last band from the radio")
        Ui.Run(check)

        ' A click on a cell of band 1 (grid row 2) heads the columns with that band's frequencies.
        Ui.Run(Sub()
                   Dim dgv As Object = GetType(MstGrid.grdView).GetField("_dgvGrid", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm.fl)
                   dgv.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                       .Invoke(dgv, New Object() {New System.Windows.Forms.DataGridViewCellEventArgs(4, 2)})
                   For j As Integer = 1 To 7
                       Assert.Equal(CStr(100 + 5 * (j - 1)), frm.fl.Cell(0, j + 2).Text)
                   Next
                   Assert.Equal("", frm.fl.Cell(0, 10).Text)
               End Sub)

        ' An edit in the grid, Write to disk, then Read from disk.
        Ui.Run(Sub()
                   frm.fl.Cell(12, 4).Text = "99"
                   expected(11, 2) = "99"
                   Handler(frm, "cmdWriteTuneToDisk_Click")
                   clear()
                   Handler(frm, "cmdReadTuneFromDisk_Click")
                   check()
               End Sub)
    End Sub

End Class
