''' <summary>The last step of closing the main form (frmCurve.ClosingAndKeys HandleFormClosing).</summary>
Public Module AppCleanup
    ''' <summary>Stops a sound still looping in the background (the alarm and alert sounds loop).</summary>
    Public Sub Release()
        My.Computer.Audio.Stop()
    End Sub
End Module

Namespace DataSets

    Public Enum User
        ExcludeUser = 0
        IncludeUser = 1
    End Enum

    ''' <summary>Offers the names this machine is known by, for the server-name editor (frmCurve.Structures).</summary>
    Public NotInheritable Class Identities
        ''' <summary>The machine name, or the user's name at the machine with IncludeUser.</summary>
        Public Shared Function IdentitiesSelection(ByVal options As User) As String
            If options = User.IncludeUser Then Return Environment.UserName & "@" & Environment.MachineName
            Return Environment.MachineName
        End Function
    End Class

End Namespace
