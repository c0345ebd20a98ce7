' Stand-in for the portable-device licence library and the trial lock that StartTest calls.
' No portable can be found here and no key exists: every check refuses, so a run goes on with
' IsCommReady False. Nothing in this file may be made to pass.

Public Module PortableComm
    ''' <summary>Looks for a licensed portable; there is none here, so the count is 0.</summary>
    Public Function PerformComRun() As Integer
        Return 0
    End Function

    ''' <summary>Validates a portable's licence; with no portable it always refuses (-1).</summary>
    Public Function ValidatePortable(ByVal mode As Integer, ByVal item As Integer, ByVal status As Integer) As Integer
        Return -1
    End Function
End Module

Public Module TimeLock
    ''' <summary>The trial check: it always refuses.</summary>
    Public Function CheckTrail() As Boolean
        Return False
    End Function
End Module
