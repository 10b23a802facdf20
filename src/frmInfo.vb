''' <summary>
''' Information screen (mode 10). A plain child form, hosted and placed in the main window as the
''' other modes' forms are; the main window's Program button does the work in this mode.
''' </summary>
Public Class frmInfo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Information"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
    End Sub

    Private Sub frmInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Location = New Point(0, 30)
            Width = MDIParent1.Width
            Height = MDIParent1.Height - 100
        Catch ex As Exception
            GetExceptionInfo(ex, "")
            Err.Clear()
        End Try
    End Sub
End Class
