<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveAs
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
        Me.components = New System.ComponentModel.Container
        Dim WorkoutNameLabel As System.Windows.Forms.Label
        Dim DescriptionLabel As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New Infragistics.Win.Misc.UltraButton
        Me.Save_Button = New Infragistics.Win.Misc.UltraButton
        Me.WorkoutNameTextBox = New System.Windows.Forms.TextBox
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.WorkoutsDataGridView = New System.Windows.Forms.DataGridView
        Me.WorkoutNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FobKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WorkoutsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CurveDBDataSet = New Curve.CurveDBDataSet
        Me.WorkoutsTableAdapter = New Global.WorkoutsTableAdapter
        Me.StagesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.StagesTableAdapter = New Global.StagesTableAdapter
        Me.txtFobKey = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        WorkoutNameLabel = New System.Windows.Forms.Label
        DescriptionLabel = New System.Windows.Forms.Label
        Label21 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.WorkoutsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WorkoutsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurveDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StagesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WorkoutNameLabel
        '
        WorkoutNameLabel.AutoSize = True
        WorkoutNameLabel.Location = New System.Drawing.Point(9, 310)
        WorkoutNameLabel.Name = "WorkoutNameLabel"
        WorkoutNameLabel.Size = New System.Drawing.Size(80, 13)
        WorkoutNameLabel.TabIndex = 3
        WorkoutNameLabel.Text = "Workout Name:"
        '
        'DescriptionLabel
        '
        DescriptionLabel.AutoSize = True
        DescriptionLabel.Location = New System.Drawing.Point(9, 379)
        DescriptionLabel.Name = "DescriptionLabel"
        DescriptionLabel.Size = New System.Drawing.Size(63, 13)
        DescriptionLabel.TabIndex = 4
        DescriptionLabel.Text = "Description:"
        '
        'Label21
        '
        Label21.Location = New System.Drawing.Point(9, 340)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(80, 29)
        Label21.TabIndex = 7
        Label21.Text = "FITNESS Project Key"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Save_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(421, 371)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.ButtonStyle = CType(15, Infragistics.Win.UIElementButtonStyle)
        Me.Cancel_Button.HotTracking = True
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "&Cancel"
        '
        'Save_Button
        '
        Me.Save_Button.ButtonStyle = CType(15, Infragistics.Win.UIElementButtonStyle)
        Me.Save_Button.HotTracking = True
        Me.Save_Button.Location = New System.Drawing.Point(3, 3)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(67, 23)
        Me.Save_Button.TabIndex = 5
        Me.Save_Button.Text = "&OK"
        '
        'WorkoutNameTextBox
        '
        Me.WorkoutNameTextBox.Location = New System.Drawing.Point(97, 307)
        Me.WorkoutNameTextBox.MaxLength = 50
        Me.WorkoutNameTextBox.Name = "WorkoutNameTextBox"
        Me.WorkoutNameTextBox.Size = New System.Drawing.Size(222, 20)
        Me.WorkoutNameTextBox.TabIndex = 2
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(97, 375)
        Me.DescriptionTextBox.MaxLength = 255
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(300, 20)
        Me.DescriptionTextBox.TabIndex = 4
        '
        'WorkoutsDataGridView
        '
        Me.WorkoutsDataGridView.AllowUserToAddRows = False
        Me.WorkoutsDataGridView.AutoGenerateColumns = False
        Me.WorkoutsDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.WorkoutsDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WorkoutsDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.WorkoutsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WorkoutNameDataGridViewTextBoxColumn, Me.FobKey, Me.DescriptionDataGridViewTextBoxColumn})
        Me.WorkoutsDataGridView.DataSource = Me.WorkoutsBindingSource
        Me.WorkoutsDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.WorkoutsDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.WorkoutsDataGridView.MultiSelect = False
        Me.WorkoutsDataGridView.Name = "WorkoutsDataGridView"
        Me.WorkoutsDataGridView.ReadOnly = True
        Me.WorkoutsDataGridView.RowHeadersVisible = False
        Me.WorkoutsDataGridView.RowHeadersWidth = 25
        Me.WorkoutsDataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.WorkoutsDataGridView.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WorkoutsDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.WorkoutsDataGridView.Size = New System.Drawing.Size(556, 275)
        Me.WorkoutsDataGridView.TabIndex = 1
        '
        'WorkoutNameDataGridViewTextBoxColumn
        '
        Me.WorkoutNameDataGridViewTextBoxColumn.DataPropertyName = Me.CurveDBDataSet.GetProgramsTable().GetTextColumnOne().ColumnName
        Me.WorkoutNameDataGridViewTextBoxColumn.FillWeight = 190.3554!
        Me.WorkoutNameDataGridViewTextBoxColumn.HeaderText = "WorkoutName"
        Me.WorkoutNameDataGridViewTextBoxColumn.Name = "WorkoutNameDataGridViewTextBoxColumn"
        Me.WorkoutNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.WorkoutNameDataGridViewTextBoxColumn.Width = 150
        '
        'FobKey
        '
        Me.FobKey.DataPropertyName = Me.CurveDBDataSet.GetProgramsTable().GetTextColumnTwelve().ColumnName
        Me.FobKey.FillWeight = 8.983795!
        Me.FobKey.HeaderText = "FobKey"
        Me.FobKey.Name = "FobKey"
        Me.FobKey.ReadOnly = True
        Me.FobKey.Width = 125
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = Me.CurveDBDataSet.GetProgramsTable().GetTextColumnFive().ColumnName
        Me.DescriptionDataGridViewTextBoxColumn.FillWeight = 100.6609!
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'WorkoutsBindingSource
        '
        Me.WorkoutsBindingSource.DataMember = Me.CurveDBDataSet.GetProgramsTable().TableName
        Me.WorkoutsBindingSource.DataSource = Me.CurveDBDataSet
        '
        'CurveDBDataSet
        '
        Me.CurveDBDataSet.DataSetName = "CurveDBDataSet"
        Me.CurveDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'WorkoutsTableAdapter
        '
        Me.WorkoutsTableAdapter.ClearBeforeFill = True
        '
        'StagesBindingSource
        '
        Me.StagesBindingSource.DataMember = Me.CurveDBDataSet.GetStagesTable().TableName
        Me.StagesBindingSource.DataSource = Me.CurveDBDataSet
        '
        'StagesTableAdapter
        '
        Me.StagesTableAdapter.ClearBeforeFill = True
        '
        'txtFobKey
        '
        Me.txtFobKey.Location = New System.Drawing.Point(95, 341)
        Me.txtFobKey.MaxLength = 50
        Me.txtFobKey.Name = "txtFobKey"
        Me.txtFobKey.Size = New System.Drawing.Size(224, 20)
        Me.txtFobKey.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(325, 336)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(254, 33)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Don't have a FITNESS Project Key?"
        '
        'frmSaveAs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 412)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Label21)
        Me.Controls.Add(Me.txtFobKey)
        Me.Controls.Add(Me.WorkoutsDataGridView)
        Me.Controls.Add(DescriptionLabel)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(WorkoutNameLabel)
        Me.Controls.Add(Me.WorkoutNameTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveAs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Program As"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.WorkoutsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WorkoutsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurveDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StagesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Save_Button As Infragistics.Win.Misc.UltraButton
    Friend WithEvents WorkoutsDataGridView As System.Windows.Forms.DataGridView
    Public WithEvents WorkoutNameTextBox As System.Windows.Forms.TextBox
    Public WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CurveDBDataSet As Curve.CurveDBDataSet
    Friend WithEvents WorkoutsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents WorkoutsTableAdapter As Global.WorkoutsTableAdapter
    Friend WithEvents StagesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents StagesTableAdapter As Global.StagesTableAdapter
    Public WithEvents txtFobKey As System.Windows.Forms.TextBox
    Friend WithEvents WorkoutNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FobKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
