''' <summary>
''' The key names of the .NET Framework's KeysConverter, which the key-fob capture of frmCurve
''' (HandleShortcutKey) appends: there the digit keys D0 to D9 are named "0" to "9". Mono's
''' converter names them "D0" to "D9", which no UsersID or WorkoutsID reads as.
''' </summary>
Public Class KeysConverter
    Inherits System.Windows.Forms.KeysConverter

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso TypeOf value Is Keys AndAlso CType(value, Keys) >= Keys.D0 AndAlso CType(value, Keys) <= Keys.D9 Then
            Return CStr(CType(value, Keys) - Keys.D0)
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
