Imports Key_Programmer_MDI
Imports System.Windows.Forms
Imports Xunit

Public Class MainWindowTests
    <Fact>
    Public Sub StartsWithDataFilesAndHostsEveryModesForm()
        Ui.Start()
        Ui.Run(Sub()
                   ' These values come from the data files read while the window loads: 51 tones,
                   ' and a VHF band in the first IF entry.
                   Assert.Equal(51, vars.Maxtones)
                   Assert.Equal("VHF", vars.KM4000IFInfo(1).Band)
                   Assert.True(Main.KF510ToolStripMenuItem.Available And Main.KF510BToolStripMenuItem.Available)
                   ' Ui.Start links /dev/ttyUSB plus the RADIO_TEST_PORT number (9 unless set) and
                   ' writes that number into config.dat. The list must therefore name that link.
                   Assert.Contains("/dev/ttyUSB" & vars.LastPort, Main.cboSerialPort.Items.Cast(Of String)())
                   Assert.True(Main.MSComm.PortOpen)
                   With Key_Programmer_MDI.My.MyProject.Forms
                       ' Each program form listed must sit inside the main window's Controls, not
                       ' float as a window of its own.
                       For Each child As Form In {.frmAlignKF510_b, .frmAlignKF510_n, .frmAlignKM4000, .frmAlignKM3000, .frmDesp, .frmFlashOld, .frmProgKF510_b, .frmProgKF510_n, .frmProgKM4000, .frmProgKM3000, .frmInfo}
                           Assert.True(Main.Controls.Contains(child), child.GetType().Name & " is not hosted")
                       Next
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnThePortListRescansAndReopensTheLastPort()
        Ui.Start()
        ' Fifty is added to the last port number, so with 9 the name is /dev/ttyUSB59, a different
        ' name from the one Start links.
        Dim added As String = "/dev/ttyUSB" & (Ui.Run(Function() vars.LastPort) + 50)
        ' ln -sf makes the name a link to /dev/null, so a device path exists for the rescan to
        ' find. Finally removes it even when an assertion fails.
        Diagnostics.Process.Start("ln", "-sf /dev/null " & added).WaitForExit()
        Try
            Ui.Run(Sub()
                       ' The port is closed first, so the last assertion shows that the
                       ' right-click itself reopened it.
                       Main.MSComm.PortOpen = False
                       ' OnMouseDown is protected on Control, so reflection calls it on the inner
                       ' ComboBox to raise MouseDown with the right button, as a real click would.
                       Dim down As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                       down.Invoke(Main.cboSerialPort.ComboBox, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                       Assert.Contains(added, Main.cboSerialPort.Items.Cast(Of String)())
                       Assert.Equal("/dev/ttyUSB" & vars.LastPort, Main.cboSerialPort.Text)
                       Assert.True(Main.MSComm.PortOpen)
                   End Sub)
        Finally
            IO.File.Delete(added)
        End Try
    End Sub

    <Fact>
    Public Sub AnErrorIsWrittenOutOnceWithItsInfo()
        Ui.Start()
        Dim out As New IO.StringWriter()
        Dim was As IO.TextWriter = Console.Out
        Ui.Run(Sub()
                   ' Console output goes to the StringWriter only for this call on the window's
                   ' thread. The Finally puts the old writer back so later tests still print.
                   Console.SetOut(out)
                   Try
                       Try
                           ' CheckPfix is given "x" so that it throws and GetExceptionInfo has an
                           ' exception to report.
                           Key_Programmer_MDI.funcs.CheckPfix("x")
                       Catch ex As Exception
                           GetExceptionInfo(ex, "pfix")
                       End Try
                   Finally
                       Console.SetOut(was)
                   End Try
               End Sub)
        ' Counting matches, rather than using Contains, catches the error text being written
        ' twice.
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(out.ToString(), "GetExceptionInfo Error Line").Count)
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(out.ToString(), "Info-pfix").Count)
    End Sub
End Class
