''' <summary>
''' Sets the Password of the logged-in user's Users row.
''' </summary>
Public Class frmChangePassword

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The fields are cleared so a password typed before is not shown again.
        PasswordTextBox.Text = String.Empty
        ConfirmTextBox.Text = String.Empty
        ' OK stays disabled when no user is logged in, because a LoggedInUser of 0 is treated as
        ' nobody.
        OK_Button.Enabled = AppHost.Forms.MainInstance.LoggedInUser <> 0
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A mismatch keeps the dialog open and selects the confirmation text so it can be retyped.
        If PasswordTextBox.Text <> ConfirmTextBox.Text Then
            ConfirmTextBox.Focus()
            ConfirmTextBox.SelectAll()
            Exit Sub
        End If
        Try
            Dim users As CurveDBDataSet.UsersDataTable = AppHost.Forms.MainInstance.CurveDBDataSet.GetUsersTable()
            Dim userRow As CurveDBDataSet.UsersRow = users.FindByUsersID(AppHost.Forms.MainInstance.LoggedInUser)
            ' When no row has the logged-in id, nothing is saved, but the dialog still closes with
            ' OK.
            If userRow IsNot Nothing Then
                userRow.Password = PasswordTextBox.Text
                AppHost.Forms.MainInstance.UsersTableAdapter.Update(users)
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' On failure the error is only logged, and the dialog stays open without a result.
            AppHost.Forms.MainInstance._errorLogger.LogError(ex.Message, ex.StackTrace, Me.Name)
        End Try
    End Sub

End Class
