<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinkProgram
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.UsersDataGridView = New System.Windows.Forms.DataGridView
        Me.LastNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FirstNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IncludeColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UsersIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UsersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UsersDataSet = New Curve.CurveDBDataSet
        Me.UsersTableAdapter = New Global.UsersTableAdapter
        Me.FillBy1ToolStrip = New System.Windows.Forms.ToolStrip
        Me.FillBy1ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UsersDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FillBy1ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OKButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CancelButton, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(235, 434)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OKButton.Location = New System.Drawing.Point(3, 3)
        Me.OKButton.Name = "OK_Button"
        Me.OKButton.Size = New System.Drawing.Size(67, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(76, 3)
        Me.CancelButton.Name = "Cancel_Button"
        Me.CancelButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "Cancel"
        '
        'UsersDataGridView
        '
        Me.UsersDataGridView.AllowUserToAddRows = False
        Me.UsersDataGridView.AllowUserToDeleteRows = False
        Me.UsersDataGridView.AutoGenerateColumns = False
        Me.UsersDataGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.UsersDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UsersDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastNameColumn, Me.FirstNameColumn, Me.IncludeColumn, Me.UsersIdColumn})
        Me.UsersDataGridView.DataSource = Me.UsersBindingSource
        Me.UsersDataGridView.Dock = System.Windows.Forms.DockStyle.Top
        Me.UsersDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.UsersDataGridView.Name = "UsersDataGridView"
        Me.UsersDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UsersDataGridView.Size = New System.Drawing.Size(393, 404)
        Me.UsersDataGridView.TabIndex = 2
        '
        'LastNameColumn
        '
        Me.LastNameColumn.DataPropertyName = Me.UsersDataSet.GetUsersTable().GetEmailColumn().ColumnName
        Me.LastNameColumn.HeaderText = "Last Name"
        Me.LastNameColumn.Name = "LastName"
        '
        'FirstNameColumn
        '
        Me.FirstNameColumn.DataPropertyName = Me.UsersDataSet.GetUsersTable().GetPasswordHashColumn().ColumnName
        Me.FirstNameColumn.HeaderText = "First Name"
        Me.FirstNameColumn.Name = "FirstName"
        '
        'IncludeColumn
        '
        Me.IncludeColumn.FalseValue = "0"
        Me.IncludeColumn.HeaderText = "Include"
        Me.IncludeColumn.Name = "Include"
        Me.IncludeColumn.TrueValue = "1"
        '
        'UsersIdColumn
        '
        Me.UsersIdColumn.DataPropertyName = Me.UsersDataSet.GetUsersTable().GetUserIdColumn().ColumnName
        Me.UsersIdColumn.HeaderText = "UsersID"
        Me.UsersIdColumn.Name = "UsersID"
        Me.UsersIdColumn.Visible = False
        '
        'UsersBindingSource
        '
        Me.UsersBindingSource.DataMember = Me.UsersDataSet.GetUsersTable().TableName
        Me.UsersBindingSource.DataSource = Me.UsersDataSet
        '
        'UsersDataSet
        '
        Me.UsersDataSet.DataSetName = "CurveDBDataSet"
        Me.UsersDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UsersTableAdapter
        '
        Me.UsersTableAdapter.ClearBeforeFill = True
        '
        'FillBy1ToolStrip
        '
        Me.FillBy1ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FillBy1ToolStripButton})
        Me.FillBy1ToolStrip.Location = New System.Drawing.Point(0, 404)
        Me.FillBy1ToolStrip.Name = "FillBy1ToolStrip"
        Me.FillBy1ToolStrip.Size = New System.Drawing.Size(393, 25)
        Me.FillBy1ToolStrip.TabIndex = 3
        Me.FillBy1ToolStrip.Text = "FillBy1ToolStrip"
        Me.FillBy1ToolStrip.Visible = False
        '
        'FillBy1ToolStripButton
        '
        Me.FillBy1ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FillBy1ToolStripButton.Name = "FillBy1ToolStripButton"
        Me.FillBy1ToolStripButton.Size = New System.Drawing.Size(41, 22)
        Me.FillBy1ToolStripButton.Text = "FillBy1"
        '
        'frmLinkProgram
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(393, 475)
        Me.Controls.Add(Me.FillBy1ToolStrip)
        Me.Controls.Add(Me.UsersDataGridView)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinkProgram"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Link Device to Program"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UsersDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FillBy1ToolStrip.ResumeLayout(False)
        Me.FillBy1ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents UsersDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents UsersDataSet As Curve.CurveDBDataSet
    Friend WithEvents UsersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UsersTableAdapter As Global.UsersTableAdapter
    Friend WithEvents LastNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IncludeColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UsersIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FillBy1ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FillBy1ToolStripButton As System.Windows.Forms.ToolStripButton
End Class
