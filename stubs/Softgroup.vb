' Stands in for the form-resizing library Softgroup.NetResize (and Softgroup.Gui, only imported).
' Nothing is resized and the licence values are kept unchecked.
Imports System.ComponentModel

Namespace Softgroup.NetResize

    Public Class NetResize
        Inherits Component
    End Class

    Public NotInheritable Class License
        Public Shared Property LicenseName As String
        Public Shared Property LicenseUser As String
        Public Shared Property LicenseKey As String
    End Class

    ''' <summary>Only imported (Imports Softgroup.NetResize.ResizeControlManager).</summary>
    Public NotInheritable Class ResizeControlManager
    End Class

End Namespace

Namespace Softgroup.Gui

    ''' <summary>Only imported (Imports Softgroup.Gui.Misc).</summary>
    Public NotInheritable Class Misc
    End Class

End Namespace
