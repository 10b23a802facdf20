Imports System.IO
Imports Key_Programmer_MDI
Imports Xunit

Public Class FlashAndInfoTests
    <Fact>
    Public Sub FlashProgramsEveryLineThatIsNotAllFF()
        ' GetTempFileName creates an empty file with a unique name, and the hex image is written
        ' into it on the next line.
        Dim hex As String = Path.GetTempFileName()
        ' These are Intel HEX records: 16-byte data records at 0x0000 and 0x0020, one at 0x0010
        ' whose 16 data bytes are all FF, then the end-of-file record.
        File.WriteAllLines(hex, {":10000000000102030405060708090A0B0C0D0E0F78", ":10001000FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF0", ":10002000101112131415161718191A1B1C1D1E1F58", ":00000001FF"})
        Ui.Start()
        ' Ui.Run runs the lambda on the window's thread and hands back its result. The clicks pick
        ' the KM4000 product and Flash mode, and the default frmFlashOld instance is returned for
        ' the later steps.
        Dim flash As frmFlashOld = Ui.Run(Function()
                                              Main.KM4000ToolStripMenuItem.PerformClick()
                                              Main.FlashToolStripMenuItem.PerformClick()
                                              Return Key_Programmer_MDI.My.MyProject.Forms.frmFlashOld
                                          End Function)
        Ui.Run(Sub()
                   flash.OpenFlashFile(hex)
                   flash.cmdEraseFlash.PerformClick()
               End Sub)
        ' The erase ends with a message box titled KeyProgrammerMDI, and programming is only
        ' clicked once that box is closed.
        Ui.CloseMessageBox("KeyProgrammerMDI")
        Ui.Run(Sub() flash.cmdProgramFlash.PerformClick())
        Ui.CloseMessageBox("Flash Programming Completed")
        Dim saw As String = Ui.RadioSaw()
        Assert.Contains(":10000000000102030405060708090A0B0C0D0E0F78", saw)
        Assert.Contains(":10002000101112131415161718191A1B1C1D1E1F58", saw)
        ' The prefix matches the all-FF record by its address 0x0010 and first data bytes,
        ' whatever checksum follows.
        Assert.DoesNotContain(":10001000FFFF", saw)
        ' If the reset line never appears, LastIndexOf gives -1 and the comparison fails.
        Assert.True(saw.IndexOf(":00000001FF") < saw.LastIndexOf(":000000FF01"), "the reset follows the last line")
        Ui.WaitFor(Function() Not flash.cmdProgramFlash.Enabled, "the end of programming")
    End Sub

    <Fact>
    Public Sub InformationProgramWritesTheRadioToTheEnd()
        Ui.Start()
        Ui.Run(Sub()
                   Main.KM4000ToolStripMenuItem.PerformClick()
                   Main.InformationToolStripMenuItem.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() Key_Programmer_MDI.My.MyProject.Forms.frmInfo.Visible And Main.cmdProgram.Visible And Not Main.cmdRead.Visible))
        Dim before As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub() Main.cmdProgram.PerformClick())
        Ui.CloseMessageBox("Programming Completed", 120)
        Assert.Matches("<- :[0-9A-F]{6}00[0-9A-F]{64}", Ui.RadioSaw().Substring(before))
    End Sub
End Class
