Partial Public Class frmCurve

    ''' <summary>
    ''' The logged-in user's UsersID, 0 for none; frmChangePassword changes this user's password.
    ''' </summary>
    Friend ReadOnly Property LoggedInUser() As Integer
        Get
            Return LoggedInUserId
        End Get
    End Property

End Class
