''' <summary>
''' Edits the user whose node the main window selected (frmSaveSample is this dialog too). The
''' main window sets HasPendingEdit and SelectedNodeKey (the UsersID) before showing it.
''' </summary>
Public Class frmNodeEdit
    Inherits UserDetailsForm

    Private _userRow As CurveDBDataSet.UsersRow

    Private Sub frmNodeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _userRow = Nothing
        If AppHost.Forms.MainInstance.HasPendingEdit Then
            _userRow = AppHost.Forms.MainInstance.CurveDBDataSet.GetUsersTable().FindByUsersID(AppHost.Forms.MainInstance.SelectedNodeKey)
        End If
        OK_Button.Enabled = _userRow IsNot Nothing
        If _userRow Is Nothing Then
            Exit Sub
        End If
        ' The typed getters throw on an empty column, so each is read only when it holds a value.
        If Not _userRow.IsFirstNameNull Then FirstNameTextBox.Text = _userRow.FirstName
        If Not _userRow.IsLastNameNull Then LastNameTextBox.Text = _userRow.LastName
        IdentificationTextBox.Text = _userRow.IdentificationNumber
        If Not _userRow.IsWeightNull Then
            WeightNumericUpDown.Value = Math.Min(_userRow.Weight, WeightNumericUpDown.Maximum)
        End If
    End Sub

    Private Sub frmNodeEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppHost.Forms.MainInstance.HasPendingEdit = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not NamesEntered() Then Exit Sub
        Try
            _userRow.FirstName = FirstNameTextBox.Text.Trim
            _userRow.LastName = LastNameTextBox.Text.Trim
            _userRow.IdentificationNumber = IdentificationTextBox.Text.Trim
            _userRow.Weight = CInt(WeightNumericUpDown.Value)
            AppHost.Forms.MainInstance.UsersTableAdapter.Update(AppHost.Forms.MainInstance.CurveDBDataSet.GetUsersTable())
            AppHost.Forms.MainInstance.UpdateUserNode(_userRow)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            AppHost.Forms.MainInstance._errorLogger.LogError(ex.Message, ex.StackTrace, Me.Name)
        End Try
    End Sub

End Class
