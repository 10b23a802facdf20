Imports System.IO
Imports System.Windows.Forms
Imports Key_Programmer_MDI
Imports Xunit

''' <summary>
''' KF510 (frmProgKF510_n, EE5N) and KF510X (frmProgKF510_b, EE5X) in Program mode against the radio
''' stand-in: Program then Read, Version, and Save File / Load File through the buttons' dialogs.
''' </summary>
Public Class ProgramKF510Tests

    ''' <summary>A personality as typed in, by control name; the frequency controls of KF510X end in _b.</summary>
    Private Shared Function Personality(ByVal x As Boolean) As Dictionary(Of String, Object)
        ' Only the last group of keys (band, bandwidths, frequencies, tones) takes the suffix. The
        ' other names are the same on both forms.
        Dim s As String = If(x, "_b", "")
        ' The value's type follows the control: strings are Text, integers are SelectedIndex,
        ' booleans are Checked.
        Dim p As New Dictionary(Of String, Object) From {
            {"txtChannelDisplay_b", "REPEATER ONE"}, {"txtChannelDisplay1_b", "CH TWO"},
            {"cboTX_DELAY_TIME_b", 7}, {"cboDROP_CTCSS_TIME_b", 3}, {"cboTX_TIMEOUT", 4}, {"cboDivider", 1},
            {"txtDCS_OPEN_b", "12"}, {"txtDCS_MAX_b", "34"}, {"cboINACT_TIME", 9}, {"cboCALLSIGN_INHIBIT_TIME_b", 4},
            {"txtToneFreq_b", "1750"}, {"txtToneDur0", "100"}, {"txtToneDur1", "200"}, {"txtToneDur2", "300"},
            {"txtBeacon0", "GB3AB BEACON"}, {"txtBeacon1", "KEYDOWN TEXT 20CHARS"}, {"txtCharRXClose", "K"},
            {"chkCharRXClose", True}, {"chkKeydownText", True}, {"cboBEACON_TIME", 10},
            {"chkReduceLevel", True}, {"chkBeaconCTCSS", True}, {"chkRemoteControl", True}, {"chkRXBPF2", True}, {"chkCompander", True},
            {"cboBand" & s, 1}, {"cboRefBW" & s, 3}, {"cboChanBW" & s, 0},
            {"txtTXFreq0" & s, "433.5"}, {"txtRXFreq0" & s, "434.125"}, {"txtTXFreq1" & s, "433.55"}, {"txtRXFreq1" & s, "434.2"},
            {"cboTXTone0" & s, 5}, {"cboRXTone0" & s, 6}, {"cboTXTone1" & s, 7}, {"cboRXTone1" & s, 8}}
        Return p
    End Function

    ''' <summary>Puts the values on the form (or blanks them when clear), as typing would.</summary>
    Private Shared Sub Type(ByVal frm As Form, ByVal p As Dictionary(Of String, Object), Optional ByVal clear As Boolean = False)
        For Each kv As KeyValuePair(Of String, Object) In p
            ' Find searches nested containers, and (0) throws when no control has that name, so
            ' every key must exist on the form.
            Dim c As Control = frm.Controls.Find(kv.Key, True)(0)
            ' Clearing gives an empty text box, combo index 0 and an unticked box, so a later
            ' Shows passes only if Read or Load put the values back.
            If TypeOf c Is TextBox Then c.Text = If(clear, "", kv.Value)
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = If(clear, 0, kv.Value)
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = Not clear And kv.Value
        Next
    End Sub

    ''' <summary>The form shows p; the channel names come back padded to 16.</summary>
    Private Shared Sub Shows(ByVal frm As Form, ByVal p As Dictionary(Of String, Object))
        For Each kv As KeyValuePair(Of String, Object) In p
            Dim c As Control = frm.Controls.Find(kv.Key, True)(0)
            ' The key is put on both sides so a failing assertion names the control. TrimEnd drops
            ' the padding the channel names come back with.
            If TypeOf c Is TextBox Then Assert.Equal(kv.Key & "=" & kv.Value, kv.Key & "=" & c.Text.TrimEnd())
            If TypeOf c Is ComboBox Then Assert.Equal(kv.Key & "=" & kv.Value, kv.Key & "=" & CType(c, ComboBox).SelectedIndex)
            If TypeOf c Is CheckBox Then Assert.Equal(kv.Key & "=" & kv.Value, kv.Key & "=" & CType(c, CheckBox).Checked)
        Next
    End Sub

    ''' <summary>The radio type picked from the menu, then Program: the program screen as the user sees it.</summary>
    Private Shared Function Screen(ByVal x As Boolean) As Form
        Ui.Start()
        ' The model is picked before Program mode, and the default form instance of that model is
        ' returned for Type and Shows.
        Return Ui.Run(Function() As Form
                          If x Then Main.KF510BToolStripMenuItem.PerformClick() Else Main.KF510ToolStripMenuItem.PerformClick()
                          Main.ProgramToolStripMenuItem.PerformClick()
                          If x Then Return Key_Programmer_MDI.My.MyProject.Forms.frmProgKF510_b
                          Return Key_Programmer_MDI.My.MyProject.Forms.frmProgKF510_n
                      End Function)
    End Function

    ''' <summary>Clicks a button whose file dialog then opens, types the path into it and confirms.</summary>
    Private Shared Sub ThroughDialog(ByVal button As Button, ByVal title As String, ByVal file As String)
        Dim done As Boolean = False
        ' The click is posted with BeginInvoke so this Run returns while the button's modal file
        ' dialog is open. Run would otherwise wait for it until timing out. done is set on the
        ' window's thread once the click handler returns.
        Ui.Run(Sub() Main.BeginInvoke(New MethodInvoker(Sub()
                                                             button.PerformClick()
                                                             done = True
                                                         End Sub)))
        Dim box As Form = Nothing
        Ui.WaitFor(Function()
                       ' The dialog is found by its title. box is kept from the last poll for the
                       ' next step.
                       box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = title)
                       Return box IsNot Nothing
                   End Function, "the dialog " & title)
        Ui.Run(Sub()
                   ' The editable combo is the file-name field. The button confirmed is the one
                   ' captioned with the title's first word: "Save" for "Save As", "Open" for
                   ' "Open".
                   box.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   box.Controls.OfType(Of Button)().First(Function(b) b.Text = title.Split(" "c)(0)).PerformClick()
               End Sub)
        ' Waiting for done lets the button's own file work finish before the test checks the file
        ' or the form.
        Ui.WaitFor(Function() done, "the button under " & title & " to finish")
    End Sub

    Private Shared Sub ProgramThenRead(ByVal x As Boolean)
        Dim frm As Form = Screen(x)
        Dim p As Dictionary(Of String, Object) = Personality(x)
        Dim before As Integer = Ui.RadioSaw().Length
        Ui.Run(Sub()
                   Type(frm, p)
                   Main.cmdProgram.PerformClick()
               End Sub)
        Ui.CloseMessageBox("Programming Completed")
        ' Every block written carries data.
        Dim written As String = Ui.RadioSaw().Substring(before)
        ' In an Intel HEX record the two digits after ":" are the byte count, and the two after
        ' the four-digit address are the type. This pattern is therefore a data record with zero
        ' bytes.
        Assert.DoesNotMatch("<- :00[0-9A-F]{4}00", written)
        ' The pattern is a 0x20-byte data record at the model's address. ":200FC000" means count
        ' 20, address 0FC0, type 00 for KF510X, and ":201A0000" means address 1A00 for KF510.
        Assert.Matches(If(x, "<- :200FC000", "<- :201A0000"), written)
        Ui.Run(Sub()
                   ' Blanking the form before Read means Shows can only pass on values that came
                   ' back from the radio.
                   Type(frm, p, True)
                   Main.cmdRead.PerformClick()
               End Sub)
        Ui.CloseMessageBox("Reading Completed")
        Ui.Run(Sub() Shows(frm, p))
    End Sub

    <Fact>
    Public Sub KF510XProgramThenReadBringsThePersonalityBack()
        ProgramThenRead(True)
    End Sub

    <Fact>
    Public Sub KF510ProgramThenReadBringsThePersonalityBack()
        ProgramThenRead(False)
    End Sub

    <Fact>
    Public Sub ProgramWithAMalformedSettingSaysSoAndSendsNothing()
        ' KF510: a frequency that is not a number; KF510X: a CTCSS level past a byte.
        For Each x As Boolean In {False, True}
            Dim frm As Form = Screen(x)
            Dim p As Dictionary(Of String, Object) = Personality(x)
            ' These are the invalid settings: a DCS open value of 300, past a byte, on KF510X, and
            ' a non-numeric TX frequency on KF510.
            If x Then p("txtDCS_OPEN_b") = "300" Else p("txtTXFreq1") = "439.x"
            Dim before As Integer = Ui.RadioSaw().Length
            Ui.Run(Sub()
                       Type(frm, p)
                       ' The click is posted so that this Run returns while the error's message
                       ' box is open inside the click.
                       Main.BeginInvoke(New MethodInvoker(Sub() Main.cmdProgram.PerformClick()))
                   End Sub)
            Ui.CloseMessageBox("KeyProgrammerMDI")
            Assert.DoesNotContain("<- :", Ui.RadioSaw().Substring(before))
        Next
    End Sub

    <Fact>
    Public Sub KF510XVersionShowsTheRadiosVersion()
        Screen(True)
        Ui.Run(Sub() Main.cmdVersion.PerformClick())
        ' Trim allows padding around the version text the window shows.
        Ui.WaitFor(Function() Main.txtVersion.Visible AndAlso Main.txtVersion.Text.Trim() = "STAND-IN 1.0", "the version")
    End Sub

    <Fact>
    Public Sub SaveFileThenLoadFileRoundTripsBothForms()
        For Each x As Boolean In {True, False}
            Dim frm As Form = Screen(x)
            Dim p As Dictionary(Of String, Object) = Personality(x)
            ' The process id keeps the name apart from other runs. The extension follows the
            ' model: .5CX for KF510X, .KFP for KF510.
            Dim file As String = Path.Combine(Path.GetTempPath(), "ProgramKF510-" & Process.GetCurrentProcess().Id & If(x, ".5CX", ".KFP"))
            ' Any old file is deleted first, so the Exists check proves that this save wrote it.
            IO.File.Delete(file)
            Ui.Run(Sub() Type(frm, p))
            ThroughDialog(Main.cmdSaveFile, "Save As", file)
            Assert.True(IO.File.Exists(file))
            ' The form is blanked before Load, so Shows proves the values came from the file.
            Ui.Run(Sub() Type(frm, p, True))
            ThroughDialog(Main.cmdLoadFile, "Open", file)
            Ui.Run(Sub() Shows(frm, p))
            IO.File.Delete(file)
        Next
    End Sub

End Class
