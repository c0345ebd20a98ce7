<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.OptionGroup = New System.Windows.Forms.GroupBox
        Me.FirstOptionCheckBox = New System.Windows.Forms.CheckBox
        Me.SecondOptionCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirdOptionCheckBox = New System.Windows.Forms.CheckBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.OptionGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionGroup
        '
        Me.OptionGroup.Controls.Add(Me.FirstOptionCheckBox)
        Me.OptionGroup.Controls.Add(Me.SecondOptionCheckBox)
        Me.OptionGroup.Controls.Add(Me.ThirdOptionCheckBox)
        Me.OptionGroup.Location = New System.Drawing.Point(12, 12)
        Me.OptionGroup.Name = "OptionGroup"
        Me.OptionGroup.Size = New System.Drawing.Size(200, 100)
        Me.OptionGroup.TabIndex = 0
        Me.OptionGroup.TabStop = False
        Me.OptionGroup.Tag = "0"
        '
        'FirstOptionCheckBox
        '
        Me.FirstOptionCheckBox.Location = New System.Drawing.Point(12, 20)
        Me.FirstOptionCheckBox.Name = "FirstOptionCheckBox"
        Me.FirstOptionCheckBox.Size = New System.Drawing.Size(170, 20)
        Me.FirstOptionCheckBox.TabIndex = 0
        Me.FirstOptionCheckBox.Text = "1"
        '
        'SecondOptionCheckBox
        '
        Me.SecondOptionCheckBox.Location = New System.Drawing.Point(12, 45)
        Me.SecondOptionCheckBox.Name = "SecondOptionCheckBox"
        Me.SecondOptionCheckBox.Size = New System.Drawing.Size(170, 20)
        Me.SecondOptionCheckBox.TabIndex = 1
        Me.SecondOptionCheckBox.Text = "2"
        '
        'ThirdOptionCheckBox
        '
        Me.ThirdOptionCheckBox.Location = New System.Drawing.Point(12, 70)
        Me.ThirdOptionCheckBox.Name = "ThirdOptionCheckBox"
        Me.ThirdOptionCheckBox.Size = New System.Drawing.Size(170, 20)
        Me.ThirdOptionCheckBox.TabIndex = 2
        Me.ThirdOptionCheckBox.Text = "3"
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(137, 122)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "OK"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 157)
        Me.Controls.Add(Me.OptionGroup)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.OptionGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirdOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
