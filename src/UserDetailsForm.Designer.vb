<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserDetailsForm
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
        Me.FirstNameLabel = New System.Windows.Forms.Label
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox
        Me.LastNameLabel = New System.Windows.Forms.Label
        Me.LastNameTextBox = New System.Windows.Forms.TextBox
        Me.IdentificationLabel = New System.Windows.Forms.Label
        Me.IdentificationTextBox = New System.Windows.Forms.TextBox
        Me.WeightLabel = New System.Windows.Forms.Label
        Me.WeightNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'FirstNameLabel
        '
        Me.FirstNameLabel.AutoSize = True
        Me.FirstNameLabel.Location = New System.Drawing.Point(12, 15)
        Me.FirstNameLabel.Text = "First name"
        Me.FirstNameLabel.Name = "FirstNameLabel"
        Me.FirstNameLabel.TabIndex = 0
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.Location = New System.Drawing.Point(110, 12)
        Me.FirstNameTextBox.MaxLength = 50
        Me.FirstNameTextBox.Size = New System.Drawing.Size(170, 20)
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.TabIndex = 1
        '
        'LastNameLabel
        '
        Me.LastNameLabel.AutoSize = True
        Me.LastNameLabel.Location = New System.Drawing.Point(12, 41)
        Me.LastNameLabel.Text = "Last name"
        Me.LastNameLabel.Name = "LastNameLabel"
        Me.LastNameLabel.TabIndex = 2
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.Location = New System.Drawing.Point(110, 38)
        Me.LastNameTextBox.MaxLength = 50
        Me.LastNameTextBox.Size = New System.Drawing.Size(170, 20)
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.TabIndex = 3
        '
        'IdentificationLabel
        '
        Me.IdentificationLabel.AutoSize = True
        Me.IdentificationLabel.Location = New System.Drawing.Point(12, 67)
        Me.IdentificationLabel.Text = "ID"
        Me.IdentificationLabel.Name = "IdentificationLabel"
        Me.IdentificationLabel.TabIndex = 4
        '
        'IdentificationTextBox
        '
        Me.IdentificationTextBox.Location = New System.Drawing.Point(110, 64)
        Me.IdentificationTextBox.MaxLength = 50
        Me.IdentificationTextBox.Size = New System.Drawing.Size(170, 20)
        Me.IdentificationTextBox.Name = "IdentificationTextBox"
        Me.IdentificationTextBox.TabIndex = 5
        '
        'WeightLabel
        '
        Me.WeightLabel.AutoSize = True
        Me.WeightLabel.Location = New System.Drawing.Point(12, 93)
        Me.WeightLabel.Text = "Weight"
        Me.WeightLabel.Name = "WeightLabel"
        Me.WeightLabel.TabIndex = 6
        '
        'WeightNumericUpDown
        '
        Me.WeightNumericUpDown.Location = New System.Drawing.Point(110, 90)
        Me.WeightNumericUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.WeightNumericUpDown.Size = New System.Drawing.Size(70, 20)
        Me.WeightNumericUpDown.Value = New Decimal(New Integer() {70, 0, 0, 0})
        Me.WeightNumericUpDown.Name = "WeightNumericUpDown"
        Me.WeightNumericUpDown.TabIndex = 7
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(124, 124)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 8
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(205, 124)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 9
        '
        'UserDetailsForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(292, 159)
        Me.Controls.Add(Me.FirstNameLabel)
        Me.Controls.Add(Me.FirstNameTextBox)
        Me.Controls.Add(Me.LastNameLabel)
        Me.Controls.Add(Me.LastNameTextBox)
        Me.Controls.Add(Me.IdentificationLabel)
        Me.Controls.Add(Me.IdentificationTextBox)
        Me.Controls.Add(Me.WeightLabel)
        Me.Controls.Add(Me.WeightNumericUpDown)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "UserDetailsForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FirstNameLabel As System.Windows.Forms.Label
    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastNameLabel As System.Windows.Forms.Label
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IdentificationLabel As System.Windows.Forms.Label
    Friend WithEvents IdentificationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents WeightNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
