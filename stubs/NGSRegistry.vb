' Stands in for the registry helper library NGSRegistry (clsNGSRegistry), over
' Microsoft.Win32.Registry; under Mono the registry is kept in files.
Imports Microsoft.Win32

Namespace NGSRegistry

    Public Class clsNGSRegistry

        ''' <summary>The roots under the names the program uses; names of one root share its value.</summary>
        Public Enum ERegistryPossibleRoots
            CurrentUser = 1
            HKEY_CURRENT_USER = 1
            HKEY_LOCAL_MACHINE = 2
            hKeyLocalMachine = 2
            ehkey_local_machine = 2
        End Enum

        Private Shared Function RootKey(root As ERegistryPossibleRoots) As RegistryKey
            Return If(root = ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, Registry.LocalMachine, Registry.CurrentUser)
        End Function

        Public Function DoesKeyExist(root As ERegistryPossibleRoots, keyPath As String) As Boolean
            Using key As RegistryKey = RootKey(root).OpenSubKey(keyPath)
                Return key IsNot Nothing
            End Using
        End Function

        Public Sub CreateKey(root As ERegistryPossibleRoots, keyPath As String)
            RootKey(root).CreateSubKey(keyPath).Close()
        End Sub

        ''' <summary>Writes the value, creating the key when it is missing.</summary>
        Public Sub CreateValue(root As ERegistryPossibleRoots, keyPath As String, valueName As String, value As Object)
            Using key As RegistryKey = RootKey(root).CreateSubKey(keyPath)
                key.SetValue(valueName, value)
            End Using
        End Sub

        ''' <summary>The stored value, or defaultValue when the key or the value is missing.</summary>
        Public Function QueryValue(root As ERegistryPossibleRoots, keyPath As String, valueName As String, defaultValue As Object) As Object
            Using key As RegistryKey = RootKey(root).OpenSubKey(keyPath)
                Return If(key Is Nothing, defaultValue, key.GetValue(valueName, defaultValue))
            End Using
        End Function

        ''' <summary>Deletes the key (with its subkeys when recursive); a missing key is no error.</summary>
        Public Sub DeleteKey(root As ERegistryPossibleRoots, keyPath As String, recursive As Boolean)
            If recursive Then
                RootKey(root).DeleteSubKeyTree(keyPath, False)
            Else
                RootKey(root).DeleteSubKey(keyPath, False)
            End If
        End Sub

    End Class

End Namespace
