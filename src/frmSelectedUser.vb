''' <summary>
''' Tells that a scanned id matched no user and no workout; the caller sets the message. It is the
''' connection message dialog (frmConnection) under the name its caller uses.
''' </summary>
Friend Class frmSelectedUser
    Inherits frmConnection

    Friend Function GetMessageLabel() As Label
        Return lblmessage
    End Function

End Class
