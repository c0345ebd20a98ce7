''' <summary>
''' The user's fields, shared by adding a user (frmNewUser) and editing one (frmNodeEdit).
''' </summary>
Public Class UserDetailsForm

    ''' <summary>The user node is keyed by last and first name, so both are needed: False, with the empty one focused, when one is missing.</summary>
    Protected Function NamesEntered() As Boolean
        For Each box As TextBox In {FirstNameTextBox, LastNameTextBox}
            If box.Text.Trim = String.Empty Then
                box.Focus()
                Return False
            End If
        Next
        Return True
    End Function

End Class
