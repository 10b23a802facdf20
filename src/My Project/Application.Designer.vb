Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Key_Programmer_MDI.MDIParent1
        End Sub
    End Class
End Namespace
