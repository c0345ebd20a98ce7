''' <summary>
''' Links the program selected in the curve form's tree to each user marked Include in the grid,
''' then closes with OK; Cancel closes without linking.
''' </summary>
Public Class frmLinkProgram
    Private Sub cmbOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The key is read once, so every checked user gets the same program.
        Dim nLinkProgram As Integer = CInt(My.Forms.frmCurve.GetNavigationTree.ActiveNode.DataKey)

        For i As Integer = 0 To UsersDataGridView.Rows.Count - 1
            If UsersDataGridView.Rows(i).Cells("Include").Value = 1 Then
                My.Forms.frmCurve.AssignProgramToUser(CInt(UsersDataGridView.Rows(i).Cells("UsersID").Value), nLinkProgram)
            End If
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FillBy1ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pending grid edits are committed before the table is refilled.
        Me.Validate()
        Me.UsersBindingSource.EndEdit()
        Me.UsersTableAdapter.FillBy1(Me.UsersDataSet.GetUsersTable())

    End Sub

    Private Sub frmLinkProgram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.UsersTableAdapter.Fill(Me.UsersDataSet.GetUsersTable())

    End Sub
End Class
