''' <summary>
''' Adds a user: a Users row saved through the main window's adapter, then its node in the user
''' tree. While it is open the main window leaves key-fob keys to this dialog.
''' </summary>
Public Class frmNewUser
    Inherits UserDetailsForm

    Private Sub frmNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppHost.Forms.MainInstance.frmNewUserLoaded = True
    End Sub

    Private Sub frmNewUser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppHost.Forms.MainInstance.frmNewUserLoaded = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not NamesEntered() Then Exit Sub
        Try
            Dim users As CurveDBDataSet.UsersDataTable = AppHost.Forms.MainInstance.CurveDBDataSet.GetUsersTable()
            Dim userRow As CurveDBDataSet.UsersRow = users.NewUsersRow()
            userRow.FirstName = FirstNameTextBox.Text.Trim
            userRow.LastName = LastNameTextBox.Text.Trim
            userRow.IdentificationNumber = IdentificationTextBox.Text.Trim
            userRow.Weight = CInt(WeightNumericUpDown.Value)
            ' The details pane shows OtherInfo through its typed getter, which throws on an empty column.
            userRow.OtherInfo = String.Empty
            users.AddUsersRow(userRow)
            AppHost.Forms.MainInstance.UsersTableAdapter.Update(users)
            AppHost.Forms.MainInstance.AddUserNode(userRow)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            AppHost.Forms.MainInstance._errorLogger.LogError(ex.Message, ex.StackTrace, Me.Name)
        End Try
    End Sub

End Class
