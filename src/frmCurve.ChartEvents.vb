' Handles cursor movement, drawing, report, file-dialog and data events for the curve form's two
' TeeChart charts, and saves a finished result row. ShowCursorValuesOnChartAlt stores the cursor X
' in _cursorXValue, and DrawSeriesPoints later reads it to place one marker per visible Custom
' series on the second chart. Both cursor handlers rebuild their chart's header from an empty
' string on every move. They read the values from two different interpolation helpers. Every
' handler catches its own exceptions and passes the message and stack trace to _errorLogger, so a
' failure in a handler never reaches the caller.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Imports Steema.TeeChart
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Imports Microsoft.Reporting.WinForms

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region


#Region "Chart Events"

    ''' <summary>
    ''' Draws a filled 8-pixel circle where each visible Custom series on the second chart meets the
    ''' last stored cursor X. The pixel X is computed once, so all markers share one vertical line.
    ''' </summary>
    Private Sub DrawSeriesPoints(ByVal sender As Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D)
        Dim index As Integer
        Dim xPos As Integer = GetTGraph2().Axes.Bottom.CalcXPosValue(_cursorXValue)
        g.Brush.Visible = True
        g.Brush.Solid = True
        index = 0
        Dim yPos, lastIndex As Integer

        Try

            ' Only the type of the first series decides whether any marker is drawn. If the chart
            ' has no series, indexing 0 throws and the catch logs it.
            If TypeOf GetTGraph2().Series(index) Is Custom Then
                Do While index < GetTGraph2().Series.Count
                    lastIndex = GetTGraph2().Series(index).LastVisibleIndex
                    If TypeOf GetTGraph2().Series(index) Is Custom And GetTGraph2().Series(index).Visible Then
                        ' Converts through the series' own vertical axis, so series plotted
                        ' against different axes still land on their own curves.
                        yPos = GetTGraph2().Series(index).GetVertAxis.CalcYPosValue(InterpolateYRangeVisible(CType(GetTGraph2().Series(index), Custom), _cursorXValue))
                        g.Brush.Color = GetTGraph2().Series(index).Color
                        ' Centres the circle on the point: with xPos 120 and yPos 50 the rectangle
                        ' is 116,46 with size 8x8.
                        g.Ellipse(New System.Drawing.Rectangle(xPos - 4, yPos - 4, 8, 8))
                    End If
                    index += 1
                Loop
            End If

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the first chart's header on each cursor change as the formatted X followed by
    ''' "title, value" pairs for every Custom series. It also stores the X in CursorX.
    ''' </summary>
    Friend Sub ShowCursorValuesOnChart(ByVal sender As Object, ByVal e As Steema.TeeChart.Tools.CursorChangeEventArgs)
        Dim index As Integer

        Try

            CursorX = e.XValue
            GetTGraph1().Header.Text = String.Empty
            index = 0
            ' The X value and each series value below use the same format string from NameLookup,
            ' so they show the same precision.
            GetTGraph1().Header.Text = GetTGraph1().Header.Text & NameLookup.Lookup(-1736394206) & e.XValue.ToString(NameLookup.Lookup(-1736389747)) & NameLookup.Lookup(-1736394188)

            Do While index < GetTGraph1().Series.Count
                If TypeOf GetTGraph1().Series(index) Is Custom Then
                    GetTGraph1().Header.Text = GetTGraph1().Header.Text & GetTGraph1().Series(index).Title & NameLookup.Lookup(-1736394236)
                    GetTGraph1().Header.Text = GetTGraph1().Header.Text & InterpolateYVisible(CType(GetTGraph1().Series(index), Custom), e.XValue).ToString(NameLookup.Lookup(-1736389747)) & NameLookup.Lookup(-1736394231)
                    ' The extra text goes after whichever series sits at position 3 in the
                    ' collection, counted over all series and not only Custom ones, and only if
                    ' that series is Custom.
                    If index = 3 Then
                        GetTGraph1().Header.Text = GetTGraph1().Header.Text & NameLookup.Lookup(-1736394211)
                    End If
                End If
                index += 1
            Loop

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as ShowCursorValuesOnChart for the second chart, but uses
    ''' InterpolateYRangeVisible. It writes the X to _cursorXValue, which DrawSeriesPoints reads.
    ''' </summary>
    Friend Sub ShowCursorValuesOnChartAlt(ByVal sender As Object, ByVal e As Steema.TeeChart.Tools.CursorChangeEventArgs)
        Dim index As Integer

        Try

            _cursorXValue = e.XValue
            GetTGraph2().Header.Text = String.Empty
            index = 0
            GetTGraph2().Header.Text = GetTGraph2().Header.Text & NameLookup.Lookup(-1736394206) & e.XValue.ToString(NameLookup.Lookup(-1736389747)) & NameLookup.Lookup(-1736394188)

            Do While index < GetTGraph2().Series.Count
                If TypeOf GetTGraph2().Series(index) Is Custom Then
                    GetTGraph2().Header.Text = GetTGraph2().Header.Text & GetTGraph2().Series(index).Title & NameLookup.Lookup(-1736394236)
                    GetTGraph2().Header.Text = GetTGraph2().Header.Text & InterpolateYRangeVisible(CType(GetTGraph2().Series(index), Custom), e.XValue).ToString(NameLookup.Lookup(-1736389747)) & NameLookup.Lookup(-1736394231)
                    If index = 3 Then
                        GetTGraph2().Header.Text = GetTGraph2().Header.Text & NameLookup.Lookup(-1736394211)
                    End If
                End If
                index += 1
            Loop

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub

#End Region

#Region "Report Control Events"

    ''' <summary>
    ''' Selects the list item whose position equals the clicked point's index. An index beyond the
    ''' list's item count throws and is logged.
    ''' </summary>
    Private Sub SelectListItemOnSeriesClick(ByVal sender As Object, ByVal series As Series, ByVal index As Integer, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            listProgEditor.Items(index).Selected = True

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub

    ''' <summary>
    ''' Runs after each render completes, so every newly rendered report is switched to print layout
    ''' at full-page zoom.
    ''' </summary>
    Private Sub SetReportDisplayMode(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.RenderingCompleteEventArgs)

        Try

            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)

            ReportViewer1.ZoomMode = ZoomMode.FullPage

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub


    Private Sub ShowFileDialog(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        Try

            ' Shows the dialog modally with this form as owner. The DialogResult is discarded
            ' here, and the selected name is read from openProgFileDialog.FileName by
            ' SyncFileNameToEditor.
            openProgFileDialog.ShowDialog(Me)

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub

    Private Sub ShowFileDialogAlt(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

        Try

            openProgFileDialog.ShowDialog(Me)

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub

    ''' <summary>
    ''' Sends the chosen file name to one editor only: txtReportHeader while it is in edit mode,
    ''' otherwise txtProgFileMidX.
    ''' </summary>
    Private Sub SyncFileNameToEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            If txtReportHeader.IsInEditMode Then

                txtReportHeader.Text = openProgFileDialog.FileName

            Else

                txtProgFileMidX.Text = openProgFileDialog.FileName

            End If

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub

    Private Sub ReadEditorText(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            Dim fileName As String = txtProgFileMidX.Text

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try

    End Sub

    Private Sub ReadEditorTextOnLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim fileName As String = txtProgFileMidX.Text

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub

#End Region

#Region "Data Binding"

    ''' <summary>
    ''' Clears six tables and then refills four of them. Stages and DataResults stay empty after
    ''' this call until something else fills them.
    ''' </summary>
    Friend Sub ClearAndBindTables()


        Try

            curveDataSet.GetStagesTable().Clear()
            curveDataSet.GetRefUsersProgramsTable().Clear()
            curveDataSet.GetProgramsTable().Clear()
            curveDataSet.GetDataResultsTable().Clear()
            curveDataSet.GetResultsTable().Clear()
            curveDataSet.GetUsersTable().Clear()

            ' Fill loads the database rows into the typed tables that were just emptied.
            UsersTableAdapter.Fill(curveDataSet.GetUsersTable())
            WorkoutsTableAdapter.Fill(curveDataSet.GetProgramsTable())
            ResultsTableAdapter.Fill(curveDataSet.GetResultsTable())
            RefUsersProgramsTableAdapter.Fill(curveDataSet.GetRefUsersProgramsTable())

        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub

#End Region

#Region "Local Methods"

    ''' <summary>
    ''' Builds a new Results row from the current description, owner and unit settings. It writes
    ''' the row to the database and then reads back its ID by looking up the completion timestamp.
    ''' </summary>
    Private Sub SaveCurrentResult()

        Try

            _currentResult = Nothing
            _currentResult = curveDataSet.GetResultsTable().NewResultsRow()

            _currentResult.Description = _workoutDescription

            ' In group mode every result is stored under ResultsID 1; otherwise it is stored under
            ' the current user's ID.
            If GetGroupModeCheckBox().Checked Then
                _currentResult.ResultsID = 1
            Else

                _currentResult.ResultsID = GetCurrentUserId()

            End If

            ' The formatted timestamp also serves as CustomName and as the key for GetIdByDateTime
            ' below. The lookup therefore depends on this string matching the stored row.
            _currentResult.DateTimeCompleted = _
            Format(Now, NameLookup.Lookup(-1736389770))
            _currentResult.CustomName = _currentResult.DateTimeCompleted

            _currentResult.DistanceUnits = _unitSettings.DistanceUnits
            _currentResult.PaceUnits = _unitSettings.PaceUnits
            _currentResult.ForceUnits = _unitSettings.ForceUnits
            _currentResult.PowerUnits = _unitSettings.PowerUnits
            _currentResult.SpeedUnits = _unitSettings.SpeedUnits
            _currentResult.WorkUnits = _unitSettings.WorkUnits
            _currentResult.WeightUnits = _unitSettings.WeightUnits
            _currentResult.SampPerSecUnit = _unitSettings.SampPerSecUnit

            curveDataSet.GetResultsTable().Rows.Add(_currentResult)
            ' Commits any pending edit on the binding source so Update sees a finished row.
            ResultsBindingSource.EndEdit()

            ResultsTableAdapter.Update(curveDataSet.GetResultsTable())

            ' Marks the saved rows as unchanged, so a later Update does not send this insert
            ' again.
            curveDataSet.GetResultsTable().AcceptChanges()

            _currentResult.ResultTables = ResultsTableAdapter.GetIdByDateTime(_currentResult.DateTimeCompleted)

            ' DataResultsId receives the ID found by the timestamp lookup. CInt throws if the
            ' lookup returned nothing convertible, and the catch then logs it.
            DataResultsId = CInt(_currentResult.ResultTables)

            ' In group mode the curve items and split times are dropped and the result data is
            ' reset. This leaves nothing from this session to save a second time.
            If GetGroupModeCheckBox().Checked = True Then 'Do not allow files to be over written (i.e. re-saved)
                _curveItems = Nothing
                _splitTimes = Nothing
                ResetResultData()

            End If


        Catch ex As Exception

            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))  'Error

        End Try
    End Sub


#End Region
End Class 'frmCurve
