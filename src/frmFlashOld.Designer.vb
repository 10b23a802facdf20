<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlashOld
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
        Me.lblFlash = New System.Windows.Forms.Label
        Me.cmdOpenFlash = New System.Windows.Forms.Button
        Me.lblFlashFile = New System.Windows.Forms.Label
        Me.cmdEraseFlash = New System.Windows.Forms.Button
        Me.cmdProgramFlash = New System.Windows.Forms.Button
        Me.proFlash = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'lblFlash
        '
        Me.lblFlash.Location = New System.Drawing.Point(12, 12)
        Me.lblFlash.Name = "lblFlash"
        Me.lblFlash.Size = New System.Drawing.Size(748, 230)
        Me.lblFlash.TabIndex = 0
        '
        'cmdOpenFlash
        '
        Me.cmdOpenFlash.Location = New System.Drawing.Point(12, 256)
        Me.cmdOpenFlash.Name = "cmdOpenFlash"
        Me.cmdOpenFlash.Size = New System.Drawing.Size(120, 34)
        Me.cmdOpenFlash.TabIndex = 1
        Me.cmdOpenFlash.Text = "Open Flash File"
        Me.cmdOpenFlash.UseVisualStyleBackColor = True
        '
        'lblFlashFile
        '
        Me.lblFlashFile.Location = New System.Drawing.Point(144, 266)
        Me.lblFlashFile.Name = "lblFlashFile"
        Me.lblFlashFile.Size = New System.Drawing.Size(616, 20)
        Me.lblFlashFile.TabIndex = 2
        '
        'cmdEraseFlash
        '
        Me.cmdEraseFlash.Enabled = False
        Me.cmdEraseFlash.Location = New System.Drawing.Point(12, 302)
        Me.cmdEraseFlash.Name = "cmdEraseFlash"
        Me.cmdEraseFlash.Size = New System.Drawing.Size(120, 34)
        Me.cmdEraseFlash.TabIndex = 3
        Me.cmdEraseFlash.Text = "Erase Flash"
        Me.cmdEraseFlash.UseVisualStyleBackColor = True
        '
        'cmdProgramFlash
        '
        Me.cmdProgramFlash.Enabled = False
        Me.cmdProgramFlash.Location = New System.Drawing.Point(12, 348)
        Me.cmdProgramFlash.Name = "cmdProgramFlash"
        Me.cmdProgramFlash.Size = New System.Drawing.Size(120, 34)
        Me.cmdProgramFlash.TabIndex = 4
        Me.cmdProgramFlash.Text = "Program Flash"
        Me.cmdProgramFlash.UseVisualStyleBackColor = True
        '
        'proFlash
        '
        Me.proFlash.Location = New System.Drawing.Point(144, 354)
        Me.proFlash.Name = "proFlash"
        Me.proFlash.Size = New System.Drawing.Size(400, 23)
        Me.proFlash.TabIndex = 5
        Me.proFlash.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(556, 358)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(204, 20)
        Me.lblProgress.TabIndex = 6
        Me.lblProgress.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Intel Hex Files (*.hex)|*.hex|All Files (*.*)|*.*"
        '
        'frmFlashOld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.proFlash)
        Me.Controls.Add(Me.cmdProgramFlash)
        Me.Controls.Add(Me.cmdEraseFlash)
        Me.Controls.Add(Me.lblFlashFile)
        Me.Controls.Add(Me.cmdOpenFlash)
        Me.Controls.Add(Me.lblFlash)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlashOld"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Flash"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFlash As System.Windows.Forms.Label
    Friend WithEvents cmdOpenFlash As System.Windows.Forms.Button
    Friend WithEvents lblFlashFile As System.Windows.Forms.Label
    Friend WithEvents cmdEraseFlash As System.Windows.Forms.Button
    Friend WithEvents cmdProgramFlash As System.Windows.Forms.Button
    Friend WithEvents proFlash As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
