''' <summary>
''' Tells that a scanned id matched no user and no workout; the caller sets the message.
''' </summary>
Public Class frmSelectedUser

    Friend Function GetMessageLabel() As Label
        Return lblMessage
    End Function

End Class
