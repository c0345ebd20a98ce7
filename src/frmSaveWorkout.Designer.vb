<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveWorkout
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.No_Button = New Infragistics.Win.Misc.UltraButton
        Me.YesButton = New Infragistics.Win.Misc.UltraButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.NotesEditor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.NotesLabel = New System.Windows.Forms.Label
        Me.ResultNameEditor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ResultNameLabel = New System.Windows.Forms.Label
        Me.chkGenGraph = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GenerateReportCheck = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.OptionsLabel = New System.Windows.Forms.Label
        Me.OptionsButton = New System.Windows.Forms.Button
        Me.ExportCsvCheck = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        CType(Me.NotesEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultNameEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'No_Button
        '
        Me.No_Button.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.No_Button.HotTracking = True
        Me.No_Button.Location = New System.Drawing.Point(242, 65)
        Me.No_Button.Name = "No_Button"
        Me.No_Button.Size = New System.Drawing.Size(67, 23)
        Me.No_Button.TabIndex = 2
        Me.No_Button.Text = "Cancel"
        '
        'YesButton
        '
        Me.YesButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.YesButton.HotTracking = True
        Me.YesButton.Location = New System.Drawing.Point(169, 65)
        Me.YesButton.Name = "Yes_Button"
        Me.YesButton.Size = New System.Drawing.Size(67, 23)
        Me.YesButton.TabIndex = 1
        Me.YesButton.Text = "Save"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Please enter your description for this workout"
        '
        'NotesEditor
        '
        Me.NotesEditor.AutoSize = True
        Me.NotesEditor.Location = New System.Drawing.Point(15, 170)
        Me.NotesEditor.MaxLength = 255
        Me.NotesEditor.Multiline = True
        Me.NotesEditor.Name = "txtNotes"
        Me.NotesEditor.Size = New System.Drawing.Size(297, 85)
        Me.NotesEditor.TabIndex = 5
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Location = New System.Drawing.Point(15, 154)
        Me.NotesLabel.Name = "Label2"
        Me.NotesLabel.Size = New System.Drawing.Size(38, 13)
        Me.NotesLabel.TabIndex = 0
        Me.NotesLabel.Text = "Notes"
        '
        'ResultNameEditor
        '
        Me.ResultNameEditor.AutoSize = True
        Me.ResultNameEditor.Location = New System.Drawing.Point(15, 124)
        Me.ResultNameEditor.MaxLength = 50
        Me.ResultNameEditor.Multiline = True
        Me.ResultNameEditor.Name = "txtResultName"
        Me.ResultNameEditor.Size = New System.Drawing.Size(297, 20)
        Me.ResultNameEditor.TabIndex = 4
        '
        'ResultNameLabel
        '
        Me.ResultNameLabel.AutoSize = True
        Me.ResultNameLabel.Location = New System.Drawing.Point(12, 108)
        Me.ResultNameLabel.Name = "Label3"
        Me.ResultNameLabel.Size = New System.Drawing.Size(71, 13)
        Me.ResultNameLabel.TabIndex = 0
        Me.ResultNameLabel.Text = "Result Name"
        '
        'chkGenGraph
        '
        Me.chkGenGraph.Location = New System.Drawing.Point(24, 270)
        Me.chkGenGraph.Name = "chkGenGraph"
        Me.chkGenGraph.Size = New System.Drawing.Size(139, 14)
        Me.chkGenGraph.TabIndex = 6
        Me.chkGenGraph.Text = "Generate Graph"
        '
        'GenerateReportCheck
        '
        Me.GenerateReportCheck.Location = New System.Drawing.Point(24, 296)
        Me.GenerateReportCheck.Name = "chkGenReport"
        Me.GenerateReportCheck.Size = New System.Drawing.Size(139, 14)
        Me.GenerateReportCheck.TabIndex = 7
        Me.GenerateReportCheck.Text = "Generate Report"
        '
        'OptionsLabel
        '
        Me.OptionsLabel.AutoSize = True
        Me.OptionsLabel.Location = New System.Drawing.Point(12, 70)
        Me.OptionsLabel.Name = "Label4"
        Me.OptionsLabel.Size = New System.Drawing.Size(72, 13)
        Me.OptionsLabel.TabIndex = 9
        Me.OptionsLabel.Text = "Save Options"
        '
        'OptionsButton
        '
        Me.OptionsButton.Image = AudioResources.PlayImage
        Me.OptionsButton.Location = New System.Drawing.Point(90, 65)
        Me.OptionsButton.Name = "btnOptions"
        Me.OptionsButton.Size = New System.Drawing.Size(22, 23)
        Me.OptionsButton.TabIndex = 8
        Me.OptionsButton.Tag = "0"
        Me.OptionsButton.UseVisualStyleBackColor = True
        '
        'ExportCsvCheck
        '
        Me.ExportCsvCheck.Location = New System.Drawing.Point(24, 321)
        Me.ExportCsvCheck.Name = "chkExportCsv"
        Me.ExportCsvCheck.Size = New System.Drawing.Size(139, 14)
        Me.ExportCsvCheck.TabIndex = 10
        Me.ExportCsvCheck.Text = "Export to CSV file"
        '
        'frmSaveWorkout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 348)
        Me.Controls.Add(Me.ExportCsvCheck)
        Me.Controls.Add(Me.OptionsLabel)
        Me.Controls.Add(Me.OptionsButton)
        Me.Controls.Add(Me.GenerateReportCheck)
        Me.Controls.Add(Me.chkGenGraph)
        Me.Controls.Add(Me.ResultNameLabel)
        Me.Controls.Add(Me.ResultNameEditor)
        Me.Controls.Add(Me.NotesEditor)
        Me.Controls.Add(Me.NotesLabel)
        Me.Controls.Add(Me.No_Button)
        Me.Controls.Add(Me.YesButton)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveWorkout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Workout"
        Me.TopMost = True
        CType(Me.NotesEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultNameEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents No_Button As Infragistics.Win.Misc.UltraButton
    Friend WithEvents YesButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NotesEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents ResultNameEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ResultNameLabel As System.Windows.Forms.Label
    Friend WithEvents chkGenGraph As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents GenerateReportCheck As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents OptionsLabel As System.Windows.Forms.Label
    Friend WithEvents ExportCsvCheck As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
