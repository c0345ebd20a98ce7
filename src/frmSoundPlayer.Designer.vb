<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundPlayer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StopButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(12, 12)
        Me.StopButton.Size = New System.Drawing.Size(75, 23)
        Me.StopButton.Text = "Stop"
        Me.StopButton.Name = "StopButton"
        Me.StopButton.TabIndex = 0
        '
        'frmSoundPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.StopButton
        Me.ClientSize = New System.Drawing.Size(99, 47)
        Me.Controls.Add(Me.StopButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmSoundPlayer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StopButton As System.Windows.Forms.Button
End Class
