Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DebuggerNonUserCode keeps the debugger from stepping into this constructor when only user
    ''' code is debugged. Every WithEvents control field below stays Nothing until
    ''' InitializeComponent assigns it, so nothing placed before that call may touch a control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' components is Nothing when the form holds no non-visual components. AndAlso
            ' short-circuits, so it is never dereferenced in that case. When disposing is False
            ' the call comes from finalization and managed objects must not be touched, so only
            ' the base call runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run last and exactly once per call, whatever happens above, so the window
            ' handle and child controls are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdSetChannel_b As System.Windows.Forms.Button
    Friend WithEvents cmdReloadDefaults As System.Windows.Forms.Button

    Private RowCol(,) As Integer

End Class
