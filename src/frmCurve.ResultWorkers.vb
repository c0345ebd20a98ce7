' Background-worker handlers for the curve form. The DoWork handlers load, chart, export, delete
' or save workout results, and every RunWorkerCompleted handler closes the shared frmProgress
' form. Sample rows for one result id are read through m_tdaDataResults into a fresh local table
' and taken in DefaultView sort order. Chart work is either passed to the UI thread with Invoke or
' done by LoadChartSeries, which is itself invoked there. The peak and average values are then
' read back from the chart series, stored on the Results row and saved through
' ResultsTableAdapter. Shared state is the chart arrays, the pending upload table _activeDataRow
' and the cached _resultRows, and each handler logs its exceptions through _errorLogger instead of
' rethrowing.
#Region " Imports "

Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports Softgroup.Gui.Misc
Imports System.Data.SqlClient

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors

#End Region

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Public / Friend / Private Class Variables "

    'data rows waiting to be bulk copied to the database

    'data associated with the selected results

    Private _chartTargetSpeeds() As Double

#End Region

#Region " Public / Friend / Private Methcod Declarations "

#End Region

    ''' <summary>
    ''' DoWork handler that charts one result, given its id in e.Argument, and then writes that
    ''' result's average and peak heart rate and speed back to its Results row. Loading runs on the
    ''' worker thread, and all chart and check box work goes through Invoke. Invoke blocks until the
    ''' UI thread finishes, so the series are full before the peak and average values are read from
    ''' them below.
    ''' </summary>
    Private Sub PlotResultSeries(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim drDescriptionRow As CurveDBDataSet.DataResultsRow

        ' A new table on each call, so rows from a previously loaded result never mix with this
        ' one.
        Dim m_dtLoadCurveFromResults As New CurveDBDataSet.DataResultsDataTable


        Try

            Dim nResultToLoadFrom As Integer = CInt(e.Argument)
            ' Only sample rows whose result id matches are loaded. CInt throws on a non-numeric
            ' argument, and that exception is caught and logged below.
            m_tdaDataResults.FillBy_Result_ID(m_dtLoadCurveFromResults, nResultToLoadFrom)

            ' Rows are read below through DefaultView in this sort order, not through Rows, so the
            ' chart points follow the sort rather than the fill order.
            m_dtLoadCurveFromResults.DefaultView.Sort = StringTable.Lookup(-1736411822)

            Dim aryfSampleTime() As Single
            Dim aryfCurveDistance() As Double
            Dim aryfCurveSpeed() As Double
            Dim aryfCurveHR() As Double
            Dim aryfCurveTargetSpeed() As Double

            ' Each array gets one slot per row. With no rows the upper bound is -1, which gives
            ' empty arrays, so the loop adds nothing and the series stay empty.
            ReDim aryfSampleTime(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveDistance(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveSpeed(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveHR(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveTargetSpeed(m_dtLoadCurveFromResults.Rows.Count - 1)


            ' The chart and the switches belong to the UI thread, so they are used there.
            Me.Invoke(New MethodInvoker(
                Sub()
                    ' Only series 0 is checked because the four series are always cleared and
                    ' filled together, so its count stands for all of them.
                    If tchtResults.Series(0).Count <> 0 Then
                        tchtResults.Series(0).Clear()
                        tchtResults.Series(1).Clear()
                        tchtResults.Series(2).Clear()
                        tchtResults.Series(3).Clear()
                    End If


                    For i As Integer = 0 To m_dtLoadCurveFromResults.Rows.Count - 1
                        drDescriptionRow = m_dtLoadCurveFromResults.DefaultView.Item(i).Row

                        ' Time is multiplied by 0.01666, so a Time of 600 becomes 9.996. This
                        ' scaled value is the X of every point and later becomes the stored peak
                        ' times.
                        aryfSampleTime(i) = drDescriptionRow.Time() * 0.01666
                        ' Format rounds the distance with the pattern from StringTable and returns
                        ' a string, which is converted back to Double when stored in the array.
                        aryfCurveDistance(i) = Format(drDescriptionRow.Distance, StringTable.Lookup(-1736386991))
                        aryfCurveSpeed(i) = drDescriptionRow.Speed()
                        aryfCurveHR(i) = drDescriptionRow.HeartRate()
                        aryfCurveTargetSpeed(i) = drDescriptionRow.TargetSpeed()
                    Next
                    ' Undoes any zoom left from the previous result before the new points are
                    ' added.
                    tchtResults.Page.Chart.Zoom.Undo()


                    ' All four series share the same X array, so index n in every series refers to
                    ' the same sample row.
                    tchtResults.Series(0).Add(aryfSampleTime, aryfCurveDistance)
                    tchtResults.Series(1).Add(aryfSampleTime, aryfCurveSpeed)
                    tchtResults.Series(2).Add(aryfSampleTime, aryfCurveHR)
                    tchtResults.Series(3).Add(aryfSampleTime, aryfCurveTargetSpeed)
                    ' Hidden series still hold their points, and the heart rate and speed series
                    ' are read below whatever their check boxes say.
                    If chkDistanceRep.Checked = False Then
                        tchtResults.Series(0).Visible = False
                    Else
                        tchtResults.Series(0).Visible = True
                    End If


                    If chkSpeedRep.Checked = False Then
                        tchtResults.Series(1).Visible = False
                    Else
                        tchtResults.Series(1).Visible = True
                    End If


                    If chkHeartRateRep.Checked = False Then
                        tchtResults.Series(2).Visible = False
                    Else
                        tchtResults.Series(2).Visible = True
                    End If

                    If chkTargetSpeedRep.Checked = False Then
                        tchtResults.Series(3).Visible = False
                    Else
                        tchtResults.Series(3).Visible = True
                    End If

                    tchtResults.Refresh()
                End Sub))

            ' A sample set with no matching Results row is only charted; Exit Try skips the
            ' write-back and the save.
            If TTMdb.GetResultsTable().FindByResultID(e.Argument.ToString()) Is Nothing Then
                Exit Try
            End If


            ' ''enter the data into the sql db
            Dim drResult As CurveDBDataSet.ResultsRow
            drResult = TTMdb.GetResultsTable().FindByResultID(e.Argument.ToString())

            ''update the average speed and hr on the results table

            drResult.AverageHeartRate = Format(tchtResults.Series(2).YValues.Total / tchtResults.Series(2).Count, StringTable.Lookup(-1736389702))
            ' The average on the line above is the sum of the Y values divided by the point count.
            ' The peak is the largest Y in series 2, and its time is the X of the first point
            ' holding that value: heart rates 120, 150, 150 at X 1, 2, 3 give a peak of 150 at
            ' time 2.
            drResult.PeakHeartRate = tchtResults.Series(2).YValues.Maximum
            drResult.PeakHeartRateTime = Format(tchtResults.Series(2).Item(tchtResults.Series(2).YValues.IndexOf(tchtResults.Series(2).YValues.Maximum)).X, StringTable.Lookup(-1736389702))


            ' Speed uses series 1 in the same way, so speeds 3, 4 and 5 average to 4. Average and
            ' peak speed are rounded with the same pattern used for distances.
            drResult.AverageSpeed = Format(tchtResults.Series(1).YValues.Total / tchtResults.Series(1).Count, StringTable.Lookup(-1736386991))
            drResult.PeakSpeed = Format(tchtResults.Series(1).YValues.Maximum, StringTable.Lookup(-1736386991))
            drResult.PeakSpeedTime = Format(tchtResults.Series(1).Item(tchtResults.Series(1).YValues.IndexOf(tchtResults.Series(1).YValues.Maximum)).X, StringTable.Lookup(-1736389702))

            ' EndEdit commits pending binding edits so they are part of what Update sends.
            ' AcceptChanges then marks the table unchanged, so the same edits are not sent again.
            Me.ResultsBindingSource.EndEdit()
            Me.ResultsTableAdapter.Update(TTMdb.GetResultsTable())
            TTMdb.GetResultsTable().AcceptChanges()


        Catch ex As Exception

            ' A failed load, lookup or save ends here and is only logged, so the worker completes
            ' with no error for the completed handler to see.
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Completion handler for the chart worker: it closes the progress form whether or not the
    ''' worker logged an error.
    ''' </summary>
    Private Sub CloseChartDialog(ByVal sender As Object, _
                                                  ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)


        Try

            My.Forms.frmProgress.Close()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub


    ''' <summary>
    ''' DoWork handler that writes one result to the file named in SaveDialog. It writes a header
    ''' from the Results row, a column line with units, then one line per sample row. e.Result
    ''' carries an IO error message back to ShowExportResult, or an empty string when there was
    ''' none.
    ''' </summary>
    Private Sub ExportResultToFile(ByVal sender As Object, _
                ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim drDescriptionRow As CurveDBDataSet.DataResultsRow
        Dim m_dtLoadCurveFromResults As New CurveDBDataSet.DataResultsDataTable

        Try

            ' Set first, so that every path without an IO error, including a logged exception or a
            ' missing Results row, reports nothing to the user.
            e.Result = String.Empty

            Dim nResultToLoadFrom As Integer = CInt(e.Argument)

            ' Runs first, on the UI thread that owns the chart, so the peak and average fields of
            ' the results row are recalculated and saved before the file header reads them.
            Me.Invoke(New MethodInvoker(Sub() LoadChartSeries(nResultToLoadFrom)))


            Dim drResult As CurveDBDataSet.ResultsRow

            ' Without a Results row there is nothing to build the header from, so no file is
            ' opened.
            If TTMdb.GetResultsTable().FindByResultID(e.Argument.ToString()) Is Nothing Then Exit Try

            drResult = TTMdb.GetResultsTable().FindByResultID(e.Argument.ToString())


            m_tdaDataResults.FillBy_Result_ID(m_dtLoadCurveFromResults, nResultToLoadFrom)


            m_dtLoadCurveFromResults.DefaultView.Sort = StringTable.Lookup(-1736411822)

            ' The shared chart arrays are released and re-created at this result's row count, so
            ' later readers see arrays sized for this result; this method does not assign their
            ' elements.
            _calorieSeries = Nothing
            _chartDistances = Nothing
            _chartSpeeds = Nothing
            _chartHeartRates = Nothing
            _chartTargetSpeeds = Nothing
            _paces = Nothing
            _heartRateDataSeries = Nothing

            ReDim _chartDistances(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartSpeeds(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartHeartRates(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartTargetSpeeds(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _calorieSeries(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _paces(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _heartRateDataSeries(m_dtLoadCurveFromResults.Rows.Count - 1)

            Try
                Dim strFile As String = SaveDialog.FileName
                Dim writefile As System.IO.StreamWriter
                ' False makes the writer overwrite an existing file instead of appending to it,
                ' and the text uses the system default encoding.
                writefile = My.Computer.FileSystem.OpenTextFileWriter(strFile, False, Encoding.Default) 'fil is full path to file to open 

                writefile.WriteLine(StringTable.Lookup(-1736394080) & drResult.UserName)
                writefile.WriteLine(StringTable.Lookup(-1736394050) & drResult.DateTimeCompleted)

                writefile.Write(StringTable.Lookup(-1736411913))
                writefile.WriteLine(StringTable.Lookup(-1736394104))
                ' TimeTotal is converted to Long and formatted by FormatDuration. Unlike the chart
                ' times, it is not scaled by 0.01666.
                writefile.WriteLine(StringTable.Lookup(-1736394085) & FormatDuration(CLng(drResult.TimeTotal)))
                writefile.WriteLine(StringTable.Lookup(-1736393874) & drResult.DistanceTotal & StringTable.Lookup(-1736379821) & drResult.DistanceUnits)
                writefile.WriteLine(StringTable.Lookup(-1736393859) & drResult.WorkTotal & StringTable.Lookup(-1736379821) & drResult.WorkUnits)
                writefile.Write(StringTable.Lookup(-1736411913))
                writefile.WriteLine(StringTable.Lookup(-1736393920))
                writefile.WriteLine(StringTable.Lookup(-1736393900) & drResult.PeakHeartRate & StringTable.Lookup(-1736393441) & drResult.PeakHeartRateTime & StringTable.Lookup(-1736393243))
                writefile.WriteLine(StringTable.Lookup(-1736393951) & drResult.PeakSpeed & StringTable.Lookup(-1736393441) & drResult.PeakSpeedTime & StringTable.Lookup(-1736393243))
                writefile.Write(StringTable.Lookup(-1736411913))
                writefile.WriteLine(StringTable.Lookup(-1736393933))
                writefile.WriteLine(StringTable.Lookup(-1736393900) & drResult.AverageHeartRate & StringTable.Lookup(-1736393472))
                writefile.WriteLine(StringTable.Lookup(-1736393951) & drResult.AverageSpeed & StringTable.Lookup(-1736379821) & drResult.SpeedUnits)
                writefile.Write(StringTable.Lookup(-1736411913))
                writefile.Write(StringTable.Lookup(-1736411913))
                ' Unit names from the Results row are placed between looked-up labels to form the
                ' column heading that comes before the data lines.
                writefile.WriteLine(StringTable.Lookup(-1736393980) & drResult.DistanceUnits & StringTable.Lookup(-1736393954) & drResult.SpeedUnits & StringTable.Lookup(-1736393746) & drResult.SpeedUnits & StringTable.Lookup(-1736393769) & drResult.PaceUnits & StringTable.Lookup(-1736393768) & drResult.WorkUnits & StringTable.Lookup(-1736394150))
                'write one line for each data row
                For i As Integer = 0 To m_dtLoadCurveFromResults.Rows.Count - 1
                    ' Lines are written in the DefaultView sort order, the same order the chart
                    ' uses.
                    drDescriptionRow = m_dtLoadCurveFromResults.DefaultView.Item(i).Row

                    ' Each line holds Time, Distance, Speed, METs, HeartRate, TargetSpeed, Pace
                    ' and Work as stored, neither scaled nor rounded, joined by one looked-up
                    ' separator.
                    writefile.WriteLine(drDescriptionRow.Time().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.Distance().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.Speed().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.METs().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.HeartRate().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.TargetSpeed().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.Pace().ToString & StringTable.Lookup(-1736389778) & drDescriptionRow.Work.ToString)

                Next
                ' Close flushes the buffered text to the file and releases it.
                writefile.Close()

            Catch ioe As IOException
                ' Only an IOException becomes a message for the user; any other exception goes to
                ' the outer handler and is only logged.
                e.Result = ioe.Message
            End Try

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Does the same loading, plotting and write-back as PlotResultSeries, but it works on the
    ''' chart directly, so it runs on the UI thread; ExportResultToFile calls it through Invoke. The
    ''' parameter e is the result id.
    ''' </summary>
    Private Sub LoadChartSeries(ByVal e As Integer)

        Dim drDescriptionRow As CurveDBDataSet.DataResultsRow
        Dim m_dtLoadCurveFromResults As New CurveDBDataSet.DataResultsDataTable

        Try

            m_tdaDataResults.FillBy_Result_ID(m_dtLoadCurveFromResults, e)

            m_dtLoadCurveFromResults.DefaultView.Sort = StringTable.Lookup(-1736411822)

            Dim aryfSampleTime() As Single
            Dim aryfCurveDistance() As Double
            Dim aryfCurveSpeed() As Double
            Dim aryfCurveHR() As Double
            Dim aryfCurveTargetSpeed() As Double

            ReDim aryfSampleTime(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveDistance(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveSpeed(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveHR(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim aryfCurveTargetSpeed(m_dtLoadCurveFromResults.Rows.Count - 1)

            If tchtResults.Series(0).Count <> 0 Then
                tchtResults.Series(0).Clear()
                tchtResults.Series(1).Clear()
                tchtResults.Series(2).Clear()
                tchtResults.Series(3).Clear()
            End If


            For i As Integer = 0 To m_dtLoadCurveFromResults.Rows.Count - 1
                drDescriptionRow = m_dtLoadCurveFromResults.DefaultView.Item(i).Row

                aryfSampleTime(i) = drDescriptionRow.Time() * 0.01666
                aryfCurveDistance(i) = Format(drDescriptionRow.Distance, StringTable.Lookup(-1736386991))
                aryfCurveSpeed(i) = drDescriptionRow.Speed()
                aryfCurveHR(i) = drDescriptionRow.HeartRate()
                aryfCurveTargetSpeed(i) = drDescriptionRow.TargetSpeed()
            Next
            tchtResults.Page.Chart.Zoom.Undo()


            tchtResults.Series(0).Add(aryfSampleTime, aryfCurveDistance)
            tchtResults.Series(1).Add(aryfSampleTime, aryfCurveSpeed)
            tchtResults.Series(2).Add(aryfSampleTime, aryfCurveHR)
            tchtResults.Series(3).Add(aryfSampleTime, aryfCurveTargetSpeed)
            If chkDistanceRep.Checked = False Then
                tchtResults.Series(0).Visible = False
            Else
                tchtResults.Series(0).Visible = True
            End If


            If chkSpeedRep.Checked = False Then
                tchtResults.Series(1).Visible = False
            Else
                tchtResults.Series(1).Visible = True
            End If


            If chkHeartRateRep.Checked = False Then
                tchtResults.Series(2).Visible = False
            Else
                tchtResults.Series(2).Visible = True
            End If

            If chkTargetSpeedRep.Checked = False Then
                tchtResults.Series(3).Visible = False
            Else
                tchtResults.Series(3).Visible = True
            End If

            tchtResults.Refresh()


            ' Here the result id is passed to FindByResultID as an Integer rather than as a
            ' string.
            If TTMdb.GetResultsTable().FindByResultID(e) Is Nothing Then
                Exit Try
            End If

            ' ''enter the data into the sql db
            Dim drResult As CurveDBDataSet.ResultsRow
            drResult = TTMdb.GetResultsTable().FindByResultID(e)

            ''update the average speed and hr on the results table


            drResult.AverageHeartRate = Format(tchtResults.Series(2).YValues.Total / tchtResults.Series(2).Count, StringTable.Lookup(-1736389702))
            drResult.PeakHeartRate = tchtResults.Series(2).YValues.Maximum
            drResult.PeakHeartRateTime = Format(tchtResults.Series(2).Item(tchtResults.Series(2).YValues.IndexOf(tchtResults.Series(2).YValues.Maximum)).X, StringTable.Lookup(-1736389702))


            drResult.AverageSpeed = Format(tchtResults.Series(1).YValues.Total / tchtResults.Series(1).Count, StringTable.Lookup(-1736386991))
            drResult.PeakSpeed = Format(tchtResults.Series(1).YValues.Maximum, StringTable.Lookup(-1736386991))
            drResult.PeakSpeedTime = Format(tchtResults.Series(1).Item(tchtResults.Series(1).YValues.IndexOf(tchtResults.Series(1).YValues.Maximum)).X, StringTable.Lookup(-1736389702))


            Me.ResultsBindingSource.EndEdit()
            Me.ResultsTableAdapter.Update(TTMdb.GetResultsTable())
            TTMdb.GetResultsTable().AcceptChanges()


        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub


    ''' <summary>
    ''' Completion handler for the export: it closes the progress form, then shows e.Result in a
    ''' warning box when the worker stored an IO error message there.
    ''' </summary>
    Private Sub ShowExportResult(ByVal sender As Object, _
                                        ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)


        Try

            My.Forms.frmProgress.Close()

            ' e.Result is empty after a successful export and also after an error that was only
            ' logged, so only IO errors reach the user.
            If e.Result <> String.Empty Then
                MsgBox(e.Result, MsgBoxStyle.Exclamation, StringTable.Lookup(-1736378785))
            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub


    ''' <summary>
    ''' DoWork handler that deletes the Results row for the tree's active node, saves the deletion,
    ''' and refills the DataResults table through FillByClear_Table.
    ''' </summary>
    Private Sub DeleteSelectedResult(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try

            ' The active node's DataKey is used as the result id. If no node is active or no row
            ' matches, the exception is logged and nothing is saved.
            TTMdb.GetResultsTable().FindByResultID(CLng(treeUserTree.ActiveNode.DataKey)).Delete()
            Me.ResultsBindingSource.EndEdit()
            Me.ResultsTableAdapter.Update(TTMdb.GetResultsTable())
            m_tdaDataResults.FillByClear_Table(TTMdb.GetDataResultsTable())

            ' Accepts changes on the whole data set rather than only the Results table, so the
            ' refilled DataResults rows are also marked unchanged.
            TTMdb.AcceptChanges()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub


    Private Sub CloseDeleteDialog(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try
            My.Forms.frmProgress.Close()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' DoWork handler that first saves edits to the Results table, then sends the pending sample
    ''' rows held in _activeDataRow through DataResultsTableAdapter.
    ''' </summary>
    Private Sub BulkCopyPendingResults(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try
            ' The inner handler catches every exception, so a failed Results save skips the sample
            ' upload and leaves _activeDataRow untouched.
            Try


                Me.ResultsBindingSource.EndEdit()
                Me.ResultsTableAdapter.Update(TTMdb.GetResultsTable())
                TTMdb.GetResultsTable().AcceptChanges()

                DataResultsTableAdapter.Update(_activeDataRow)
                ' Once the copy succeeds, the pending table is replaced by an empty one, so the
                ' same rows are never sent twice. A failed copy is logged and keeps the rows.
                _activeDataRow = Nothing
                _activeDataRow = New CurveDBDataSet.DataResultsDataTable

            Catch ex As Exception
                _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            End Try


        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub


    ''' <summary>
    ''' Completion handler that rebuilds the tree nodes, drops the cached _resultRows, rebinds the
    ''' tables and only then closes the progress form. An exception in the earlier steps is logged
    ''' before the close is reached.
    ''' </summary>
    Private Sub ReloadResultsList(ByVal sender As Object, _
                                            ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try

            AddResultNodes()
            _resultRows = Nothing
            ClearAndBindTables()
            My.Forms.frmProgress.Close()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' DoWork handler that copies the active result's sorted samples into PrimaryWeights (Time),
    ''' SecondaryWeights (Distance) and _paceSeries (Speed). It also keeps the result's description
    ''' and sets TotalValue from the last sample.
    ''' </summary>
    Private Sub LoadSelectedResult(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim dvResults As System.Data.DataView
        Dim drDescriptionRow As CurveDBDataSet.DataResultsRow
        Dim i As Integer = 0
        Dim drResult As CurveDBDataSet.ResultsRow

        Try

            drResult = TTMdb.GetResultsTable().FindByResultID(CLng(treeUserTree.ActiveNode.DataKey))
            If drResult Is Nothing Then
                Exit Sub
            End If

            ' The view is looked up by the row's ResultTables value, not by the tree key.
            dvResults = GetSortedResultsView(CInt(drResult.ResultTables))
            If dvResults Is Nothing Then
                Exit Sub
            End If

            _workoutDescription = drResult.Description

            ' _commandSeries is sized along with the other arrays, but no element of it is
            ' assigned here.
            PrimaryWeights = Nothing
            SecondaryWeights = Nothing
            _paceSeries = Nothing
            _commandSeries = Nothing

            ReDim PrimaryWeights(dvResults.Count - 1)
            ReDim SecondaryWeights(dvResults.Count - 1)
            ReDim _paceSeries(dvResults.Count - 1)
            ReDim _commandSeries(dvResults.Count - 1)

            For i = 0 To dvResults.Count - 1
                drDescriptionRow = dvResults.Item(i).Row

                PrimaryWeights(i) = drDescriptionRow.Time
                SecondaryWeights(i) = drDescriptionRow.Distance
                _paceSeries(i) = drDescriptionRow.Speed
            Next

            ' After the loop, i equals dvResults.Count, so i - 1 is the bound the arrays already
            ' have and their length is kept. With 5 rows the loop leaves i at 5, and each array
            ' keeps bounds 0 to 4.
            ReDim Preserve PrimaryWeights(i - 1)
            ReDim Preserve SecondaryWeights(i - 1)
            ReDim Preserve _paceSeries(i - 1)
            ReDim Preserve _commandSeries(i - 1)

            ' TotalValue is the Time of the last row in view order. With an empty view i is 0,
            ' index -1 throws, and the exception is logged.
            TotalValue = PrimaryWeights(i - 1)

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler for loading a result: it only closes the progress form.
    ''' </summary>
    Private Sub CloseLoadResultDialog(ByVal sender As Object, _
                                                       ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)


        Try

            My.Forms.frmProgress.Close()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try


    End Sub

    ''' <summary>
    ''' DoWork handler that discards pending sample rows and the current result, then deletes the
    ''' Results row for DataResultsId. In group mode it also deletes every row listed in
    ''' _resultRows, then saves and rebinds.
    ''' </summary>
    Private Sub DeleteSelectedResults(ByVal sender As Object, ByVal args As System.ComponentModel.DoWorkEventArgs)

        Dim drResult As CurveDBDataSet.ResultsRow

        Try
            ' Replacing the pending table means samples not yet uploaded by BulkCopyPendingResults
            ' are discarded along with the deleted results.
            _activeDataRow = Nothing
            _activeDataRow = New CurveDBDataSet.DataResultsDataTable
            _currentResult = Nothing

            TTMdb.GetResultsTable().FindByResultID(DataResultsId).Delete()

            If GetGroupModeCheckBox.Checked Then
                For Each drResult In _resultRows
                    ' Each grouped row is looked up by its ResultTables value. A missing row
                    ' throws before Update runs, so none of the deletions are saved.
                    TTMdb.GetResultsTable().FindByResultID(drResult.ResultTables).Delete()
                Next
            End If

            _resultRows = Nothing
            ' One Update sends every deletion. AcceptChanges then clears the row states across the
            ' data set before ClearAndBindTables rebinds.
            Me.ResultsTableAdapter.Update(TTMdb.GetResultsTable())
            TTMdb.AcceptChanges()
            ClearAndBindTables()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler for the batch delete: it closes the progress form even when the worker
    ''' logged an error.
    ''' </summary>
    Private Sub CloseBatchDeleteDialog(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            My.Forms.frmProgress.Close()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub


    ''' <summary>
    ''' DoWork handler that fills the shared arrays with one result's sorted samples without
    ''' touching the chart. Index n in each array refers to the same sample row.
    ''' </summary>
    Private Sub LoadChartData(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim drDescriptionRow As CurveDBDataSet.DataResultsRow
        Dim m_dtLoadCurveFromResults As New CurveDBDataSet.DataResultsDataTable

        Try
            Dim nResultToLoadFrom As Integer = CInt(e.Argument)

            m_tdaDataResults.FillBy_Result_ID(m_dtLoadCurveFromResults, nResultToLoadFrom)

            m_dtLoadCurveFromResults.DefaultView.Sort = StringTable.Lookup(-1736411822)

            _chartDistances = Nothing
            _chartSpeeds = Nothing
            _chartHeartRates = Nothing
            _chartTargetSpeeds = Nothing
            _calorieSeries = Nothing

            ReDim _chartDistances(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartSpeeds(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartHeartRates(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _chartTargetSpeeds(m_dtLoadCurveFromResults.Rows.Count - 1)
            ReDim _calorieSeries(m_dtLoadCurveFromResults.Rows.Count - 1)


            For i As Integer = 0 To m_dtLoadCurveFromResults.Rows.Count - 1
                drDescriptionRow = m_dtLoadCurveFromResults.DefaultView.Item(i).Row

                ' _calorieSeries gets the same 0.01666 time scaling, and distances get the same
                ' rounding, as PlotResultSeries applies to its points.
                _calorieSeries(i) = drDescriptionRow.Time() * 0.01666
                _chartDistances(i) = Format(drDescriptionRow.Distance, StringTable.Lookup(-1736386991))
                _chartSpeeds(i) = drDescriptionRow.Speed()
                _chartHeartRates(i) = drDescriptionRow.HeartRate()
                _chartTargetSpeeds(i) = drDescriptionRow.TargetSpeed()
            Next

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Completion handler for loading the series data: it closes the progress form.
    ''' </summary>
    Private Sub CloseSeriesLoadDialog(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try

            My.Forms.frmProgress.Close()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

End Class
