Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the form's controls through InitializeComponent before the new instance is returned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Contained components are released only on an explicit Dispose call and only when the
            ' container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block still runs the base Form disposal if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdSetChannel_b As System.Windows.Forms.Button
    Friend WithEvents cmdReloadDefaults As System.Windows.Forms.Button

    ''' <summary>
    ''' This array is not allocated here and stays Nothing until it is assigned, so it must be sized
    ''' before any element is read.
    ''' </summary>
    Private RowCol(,) As Integer

End Class
