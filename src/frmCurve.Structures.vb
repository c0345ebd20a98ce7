' Declares the data shapes and small event handlers that belong to the curve form: flags for what
' the chart shows, one record per curve sample, unit labels, a private point record and a delegate
' for byte-array callbacks. The handlers fill a server-name editor from an identity selection, fix
' the main panel's vertical offset, turn off dragging for some control types and export the chart
' when closing is requested.
#Region " Imports "
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.Win32
Imports System.Threading.Thread
Imports Microsoft.Reporting.WinForms

#End Region

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Variables & Enumerations"
    ''' <summary>
    ''' Sequential layout with Ansi strings keeps fields in declared order when marshaled, so
    ''' reordering these flags changes the layout that interop code sees.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
    Friend Structure DisplayOptions
        Dim ShowDistance As Boolean
        Dim ShowSpeed As Boolean
        Dim ShowTargetSpeed As Boolean
        Dim ShowLegend As Boolean
        Dim ShowHeartRate As Boolean
        Dim AutoScale As Boolean
        Dim InvertAxes As Boolean
    End Structure
    ''' <summary>
    ''' Uses the same sequential Ansi layout; each instance holds one sample, with elapsed time kept
    ''' as seconds, minutes, whole seconds and text beside the measured values.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
    Friend Structure CurveData
        Dim Index As Integer
        Dim ElapsedSeconds As Single
        Dim TimeText As String
        Dim Unit As String
        Dim ElapsedMinutes As Single
        Dim WholeSeconds As Single
        Dim Distance As Single
        Dim Speed As Single
        Dim TargetSpeed As Single
        Dim Mets As Single
        Dim Pace As Single
        Dim Work As Single
        Dim HeartRate As Integer
    End Structure
    ''' <summary>
    ''' Unit labels are plain strings, one per measured quantity, with no layout attribute, unlike
    ''' the two structures above.
    ''' </summary>
    Friend Structure UnitSettings
        Dim ForceUnits As String
        Dim DistanceUnits As String
        Dim SpeedUnits As String
        Dim PaceUnits As String
        Dim WorkUnits As String
        Dim PowerUnits As String
        Dim WeightUnits As String
        Dim SampPerSecUnit As String
    End Structure
    Private Structure CurvePoint
        Dim Label As String
        Dim Scale As Single
        Dim Timestamp As Long
        Dim Ratio As Single
        Dim Tag As String
    End Structure
#End Region


#Region " Dlls "

#End Region

#Region " Delegates "
    Public Delegate Sub DataReceivedHandler(ByVal ByteArray As Byte())
#End Region


    Private Sub OnEditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        ' Only a non-empty selection replaces the text, so choosing nothing leaves the current
        ' server name in place.
        Dim strNames As String = DataSets.Identities.IdentitiesSelection(DataSets.User.IncludeUser)
        If strNames <> String.Empty Then GetServerNameEditor.Text = strNames
    End Sub

    Private Sub OnFormLoadSetTop(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            MainPanel.Top = 31
        Catch ex As Exception
            ' The error is logged rather than rethrown, so form loading goes on.
            _errorLogger.LogError(ex.Message, ex.StackTrace, VariousMsg.MinimizeFromSystemMenu)
        End Try
    End Sub

    Private Sub SetTopOffset()
        MainPanel.Top = 31
    End Sub

    ''' <summary>
    ''' Only drag is changed, and only from True to False; drop is passed by reference but never
    ''' touched.
    ''' </summary>
    Private Sub DisableMatchingControls(ByVal sender As System.Windows.Forms.Control, ByRef drag As Boolean, ByRef drop As Boolean)
        If drag Then
            ' Matches prefixes of the runtime type name against four names held in VariousMsg; Or
            ' evaluates all four tests even after one matches.
            If TypeName(sender).StartsWith(VariousMsg.UltraTree) Or TypeName(sender).StartsWith(VariousMsg.UltraGridExLib) Or TypeName(sender).StartsWith(VariousMsg.LbContacts) Or TypeName(sender).StartsWith(VariousMsg.UltraExplorerBarLib) Then
                drag = False
            End If
        End If
    End Sub

    Private Sub OnFormClosingCancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The export runs before the cancel, so each close request exports the chart and the form
        ' stays open.
        ExportChartToPng()
        e.Cancel = True
    End Sub

End Class
