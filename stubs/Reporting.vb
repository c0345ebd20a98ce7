' Stand-in for Microsoft's ReportViewer for WinForms (Microsoft.Reporting.WinForms), written from
' the program's calls. No report renderer is rebuilt: RefreshReport loads the report definition
' (an embedded resource or a file), and for each data set it names lists the rows of the data
' source bound under that name, one "column: value" line per field.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Class RenderingCompleteEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Data bound to a report under the name of one of its data sets.</summary>
    Public Class ReportDataSource
        Public Property Name As String = String.Empty
        ''' <summary>A list, DataTable or BindingSource whose rows the report shows.</summary>
        Public Property Value As Object
    End Class

    ''' <summary>The report definition and the data bound to it.</summary>
    Public Class LocalReport
        Public Property ReportPath As String = String.Empty
        ''' <summary>Manifest name of a definition embedded in one of the loaded assemblies.</summary>
        Public Property ReportEmbeddedResource As String = String.Empty
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)

        ''' <summary>The data set names the definition declares.</summary>
        Friend Function DataSetNames() As List(Of String)
            Dim doc As XDocument
            If Not String.IsNullOrEmpty(ReportPath) Then
                doc = XDocument.Load(ReportPath)
            Else
                doc = Nothing
                For Each asm As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                    If asm.IsDynamic Then Continue For
                    Using s As Stream = asm.GetManifestResourceStream(ReportEmbeddedResource)
                        If s IsNot Nothing Then doc = XDocument.Load(s) : Exit For
                    End Using
                Next
                If doc Is Nothing Then Throw New FileNotFoundException("Report definition not found: " & ReportEmbeddedResource)
            End If
            Return doc.Descendants().Where(Function(x) x.Name.LocalName = "DataSet").Select(Function(x) CStr(x.Attribute("Name"))).ToList()
        End Function
    End Class

    ''' <summary>The viewer: after RefreshReport it lists the bound rows as text.</summary>
    Public Class ReportViewer
        Inherits Control

        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False}
        Private _displayMode As DisplayMode = DisplayMode.Normal

        Public Event RenderingComplete(ByVal sender As Object, ByVal e As RenderingCompleteEventArgs)

        Public Sub New()
            LocalReport = New LocalReport()
            Controls.Add(_text)
        End Sub

        ''' <summary>The text fills the viewer (Mono keeps a docked multiline TextBox one line high when its parent grows from nothing).</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            _text.Bounds = ClientRectangle
        End Sub

        Public Property LocalReport As LocalReport
        Public Property ZoomMode As ZoomMode = ZoomMode.PageWidth

        ''' <summary>Drops the definition, the bound data and what was shown.</summary>
        Public Sub Reset()
            LocalReport = New LocalReport()
            _text.Clear()
        End Sub

        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
            _displayMode = mode
        End Sub

        ''' <summary>Lists the rows of each data source that the definition's data sets name.</summary>
        Public Sub RefreshReport()
            Dim lines As New List(Of String)
            Try
                Dim names As List(Of String) = LocalReport.DataSetNames()
                For Each ds As ReportDataSource In LocalReport.DataSources
                    If Not names.Contains(ds.Name) OrElse ds.Value Is Nothing Then Continue For
                    lines.Add("[" & ds.Name & "]")
                    Dim props As System.ComponentModel.PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(ds.Value)
                    For Each item As Object In CType(ListBindingHelper.GetList(ds.Value), IEnumerable)
                        For Each p As System.ComponentModel.PropertyDescriptor In props
                            lines.Add(p.Name & ": " & Convert.ToString(p.GetValue(item)))
                        Next
                        lines.Add(String.Empty)
                    Next
                Next
            Catch ex As Exception
                lines.Add(ex.Message)
            End Try
            _text.Lines = lines.ToArray()
            RaiseEvent RenderingComplete(Me, New RenderingCompleteEventArgs())
        End Sub
    End Class

End Namespace
