''' <summary>The program's hidden strings: a stable, identifier-safe text made from the id alone.</summary>
Public Module StringTable
    Public Function Lookup(id As Integer) As String
        Return "s" & Hex(id)
    End Function
End Module

''' <summary>The same table under its other name.</summary>
Public Module NameLookup
    Public Function Lookup(id As Integer) As String
        Return StringTable.Lookup(id)
    End Function
End Module
