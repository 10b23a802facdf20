<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tcDesp = New System.Windows.Forms.TabControl
        Me.TabPage32 = New System.Windows.Forms.TabPage
        Me.lblConnected = New System.Windows.Forms.Label
        Me.lblEvent = New System.Windows.Forms.Label
        Me.lblHint = New System.Windows.Forms.Label
        Me.lstDesp = New System.Windows.Forms.ListBox
        Me.tmrConnected = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPing = New System.Windows.Forms.Timer(Me.components)
        Me.tcDesp.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcDesp
        '
        Me.tcDesp.Controls.Add(Me.TabPage32)
        Me.tcDesp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcDesp.Location = New System.Drawing.Point(0, 0)
        Me.tcDesp.Name = "tcDesp"
        Me.tcDesp.SelectedIndex = 0
        Me.tcDesp.Size = New System.Drawing.Size(640, 420)
        Me.tcDesp.TabIndex = 0
        '
        'TabPage32
        '
        Me.TabPage32.Controls.Add(Me.lblConnected)
        Me.TabPage32.Controls.Add(Me.lblEvent)
        Me.TabPage32.Controls.Add(Me.lblHint)
        Me.TabPage32.Controls.Add(Me.lstDesp)
        Me.TabPage32.Location = New System.Drawing.Point(4, 22)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage32.Size = New System.Drawing.Size(632, 394)
        Me.TabPage32.TabIndex = 0
        Me.TabPage32.Text = "Despatcher"
        Me.TabPage32.UseVisualStyleBackColor = True
        '
        'lblConnected
        '
        Me.lblConnected.Location = New System.Drawing.Point(8, 8)
        Me.lblConnected.Name = "lblConnected"
        Me.lblConnected.Size = New System.Drawing.Size(200, 20)
        Me.lblConnected.TabIndex = 0
        Me.lblConnected.Text = "Not connected"
        '
        'lblEvent
        '
        Me.lblEvent.Location = New System.Drawing.Point(216, 8)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(400, 20)
        Me.lblEvent.TabIndex = 1
        Me.lblEvent.Text = "Event:"
        '
        'lblHint
        '
        Me.lblHint.Location = New System.Drawing.Point(8, 32)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(600, 20)
        Me.lblHint.TabIndex = 2
        Me.lblHint.Text = "Hold the Space bar to transmit, release it to stop."
        '
        'lstDesp
        '
        Me.lstDesp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDesp.Location = New System.Drawing.Point(8, 56)
        Me.lstDesp.Name = "lstDesp"
        Me.lstDesp.Size = New System.Drawing.Size(616, 330)
        Me.lstDesp.TabIndex = 3
        Me.lstDesp.TabStop = False
        '
        'tmrConnected
        '
        Me.tmrConnected.Interval = 500
        '
        'tmrPing
        '
        Me.tmrPing.Interval = 1000
        '
        'frmDesp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcDesp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDesp"
        Me.Text = "Despatcher"
        Me.tcDesp.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcDesp As System.Windows.Forms.TabControl
    Friend WithEvents TabPage32 As System.Windows.Forms.TabPage
    Friend WithEvents lblConnected As System.Windows.Forms.Label
    Friend WithEvents lblEvent As System.Windows.Forms.Label
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents lstDesp As System.Windows.Forms.ListBox
    Friend WithEvents tmrConnected As System.Windows.Forms.Timer
    Friend WithEvents tmrPing As System.Windows.Forms.Timer

End Class
