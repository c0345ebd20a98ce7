''' <summary>
''' One of three options. SaveLayout stores OptionGroup.Tag (the number of the checked option,
''' 0 for none) and the three Checked values; the dialog keeps them while the program runs.
''' </summary>
Public Class frmOptions

    ''' <summary>
    ''' Checking one option clears the other two.
    ''' </summary>
    Private Sub OptionCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstOptionCheckBox.CheckedChanged, SecondOptionCheckBox.CheckedChanged, ThirdOptionCheckBox.CheckedChanged
        Dim boxes() As CheckBox = {FirstOptionCheckBox, SecondOptionCheckBox, ThirdOptionCheckBox}
        Dim checkedBox As CheckBox = CType(sender, CheckBox)
        If checkedBox.Checked Then
            For i As Integer = 0 To boxes.Length - 1
                If boxes(i) Is checkedBox Then
                    OptionGroup.Tag = CStr(i + 1)
                Else
                    boxes(i).Checked = False
                End If
            Next
        ElseIf OptionGroup.Tag = CStr(Array.IndexOf(boxes, checkedBox) + 1) Then
            OptionGroup.Tag = "0"
        End If
    End Sub

End Class
