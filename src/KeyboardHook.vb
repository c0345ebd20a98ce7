''' <summary>
''' Raises KeyDown for every key typed in any window of the program (the key-fob reader types into
''' whichever window is active). No Windows hook: a message filter on the program's message loop
''' sees the WM_KEYDOWN of every window before it is dispatched, and lets it through.
''' </summary>
Public Class KeyboardHook
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100

    Public Event KeyDown(ByVal key As Keys)

    Public Sub New()
        Application.AddMessageFilter(Me)
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg = WM_KEYDOWN Then
            RaiseEvent KeyDown(CType(m.WParam.ToInt32() And &HFFFF, Keys))
        End If
        Return False
    End Function

End Class
