' Loads a workout's stages into shared arrays and draws them as a stepped chart, and fills the
' single report row from a stored result before showing it in the report viewer. LoadWorkout fills
' PrimaryValues and RawValues, which CumulativeTime and CumulativeDistance read, so those arrays
' must be filled before either helper is called. ShowReport drives ApplyResultToReport, which
' waits on a modal progress dialog and then calls BindReportData, which calls FillSplitValues when
' distance splits are ticked. OpenResultView only switches tabs and hands the active result key to
' LoadResultSeries. Exceptions raised inside the Try blocks are logged under "Form Parts" and are
' not rethrown.
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " ReportDisplay Code "

#End Region

#Region " UI Display Code "


#End Region

#Region " Report Code "

    ''' <summary>
    ''' Switches to the Workout tab, copies each stage row into the shared arrays, and shows the
    ''' first stage on the labels. It then builds two chart points per stage so each stage becomes a
    ''' flat step running from the cumulative total before it to the cumulative total after it.
    ''' </summary>
    Private Sub LoadWorkout(ByVal e As CurveDBDataSet.WorkoutsRow)
        Try

            Dim stageNumbers() As Integer
            Dim pointStages() As Integer
            Dim timeAxis() As Double
            Dim distanceAxis() As Double
            Dim timeValues() As Double
            Dim distanceValues() As Double
            Dim k As Integer
            Dim db As DataView
            Dim v As Integer
            Dim dr As DataRow
            Dim rw As DataRowView
            Dim stage As CurveDBDataSet.StagesRow
            ResetGauges()
            If GetTabControl.ActiveTab.Key <> "Workout" Then
                ExplorerBar.Groups("Results").EnsureGroupInView()
            End If
            MainTabControl.Tabs("Results").Selected = True
            GetTabControl.Tabs("Workout").Selected = True
            StatusBar.Panels("WorkoutName").Text = "Workout: " & e.WorkoutName
            v = 0
            k = 0
            If e Is Nothing Then
                Exit Sub
            End If
            ' _isTimeBased is True only for the program type "Time", which plots against the time
            ' axis; every other type plots against distance.
            If e.ProgramType = "Time" Then
                _isTimeBased = True
            Else
                _isTimeBased = False
            End If
            ' When no program view comes back, the method stops before the shared arrays are
            ' cleared, so they still hold the previous workout.
            db = LoadProgramView(e.WorkoutsID)
            If db Is Nothing Then
                Exit Sub
            End If
            _workoutDescription = e.Description
            PrimaryValues = Nothing
            LabelValues = Nothing
            RawValues = Nothing
            Labels = Nothing
            ' An empty view gives zero-length arrays, and db(0) below then raises an exception
            ' that the Catch logs, leaving the chart unchanged.
            ReDim stageNumbers(db.Count - 1)
            ReDim PrimaryValues(db.Count - 1)
            ReDim LabelValues(db.Count - 1)
            ReDim RawValues(db.Count - 1)
            ReDim Labels(db.Count - 1)
            For v = 0 To db.Count - 1
                dr = db(v).Row
                PrimaryValues(v) = Format(dr("lngTime"), "##")
                LabelValues(v) = Format(dr("sngSpeed"), "####.00")
                RawValues(v) = Format(CType(dr("sngDistance"), Single), "###.####")
                Labels(v) = dr("Intrcn")
                stageNumbers(v) = v + 1
            Next
            ' Only the first stage fills the labels, and the next-stage label starts with the same
            ' value.
            stage = db(0).Row
            If _isTimeBased = True Then
                lblStageTimeDist.Text = FormatDuration(stage.lngTime)

                lblNextStageTimeDist.Text = lblStageTimeDist.Text
                lblTextStageTimeDist.Text = "Total Time"
            Else
                lblStageTimeDist.Text = stage.sngDistance
                lblNextStageTimeDist.Text = lblStageTimeDist.Text
                lblTextStageTimeDist.Text = "Total Distance"
            End If

            lblStageSpeed.Text = stage.sngSpeed
            Data.TargetSpeed = stage.sngSpeed

            lblStageCommand.Text = stage.Instruction

            v = 0
            _totalTime = 0
            ' The loop runs for v = 0 through UBound, so it reads every element. With UBound 2 it
            ' reads indexes 0, 1 and 2 and stops at v = 3.
            Do Until v - 1 >= UBound(PrimaryValues)
                _totalTime = _totalTime + PrimaryValues(v)
                v = v + 1
            Loop
            v = 0
            _totalSamples = 0
            Do Until v - 1 >= UBound(RawValues)
                ' The running distance total is rounded to four decimals at every step, not only
                ' at the end.
                _totalSamples = Format(_totalSamples + RawValues(v), "###.####")
                v = v + 1
            Loop

            ' Each stage adds two points, a start and an end, so n stages need 2n slots, indexed 0
            ' to 2n-1.
            ReDim pointStages((db.Count - 1) * 2 + 1)
            ReDim timeAxis((db.Count - 1) * 2 + 1)
            ReDim timeValues((db.Count - 1) * 2 + 1)
            ReDim distanceValues((db.Count - 1) * 2 + 1)
            ReDim distanceAxis((db.Count - 1) * 2 + 1)
            v = 0
            If _isTimeBased = True Then
                udeDistanceVConstantPower.Chart.Axes.Bottom.Title.Text = "Time"
                udeDistanceVConstantPower.Chart.Axes.Bottom.Increment = 0.25
                udeDistanceVConstantPower.Chart.Axes.Bottom.Labels.ValueFormat = "#.###0"
                timeAxis(v) = 0
            Else
                udeDistanceVConstantPower.Chart.Axes.Bottom.Title.Text = "Distance"
                ' If DistanceUnits matches none of these four strings, the increment and label
                ' format keep whatever values they had before.
                If Units.DistanceUnits = "Kilometers" Then
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Increment = 0.001
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Labels.ValueFormat = "#.####"
                ElseIf Units.DistanceUnits = "Miles" Then
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Increment = 1
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Labels.ValueFormat = "#.###0"
                ElseIf Units.DistanceUnits = "Meters" Then
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Increment = 0.001
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Labels.ValueFormat = "#.####"
                ElseIf Units.DistanceUnits = "Yards" Then
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Increment = 1
                    udeDistanceVConstantPower.Chart.Axes.Bottom.Labels.ValueFormat = "#.###0"
                End If


                distanceAxis(v) = 0
            End If
            ' Point 0 sits at x = 0 with the first stage's values and opens the first step.
            dr = db(v).Row
            timeValues(v) = Format(dr("lngTime"), "####.00")
            distanceValues(v) = Format(dr("sngDistance"), "####.00")
            ' At the top of each pass, v = 2k. From the second stage on, point v repeats the
            ' previous x so the line rises vertically, and point v+1 is placed at the running
            ' total through stage k+1. For example, stage times of 120 and 180 give x values 0, 2,
            ' 2 and 5 on the time axis, because CumulativeTime divides each time by 60.
            For Each rw In db

                ' Point 0 and point 1 are handled outside this block: point 0 before the loop and
                ' point 1 just below.
                If v > 1 Then
                    If Not Math.Abs(v) Mod 2 Then

                        If _isTimeBased = True Then
                            timeAxis(v) = timeAxis(v - 1)
                        Else
                            distanceAxis(v) = distanceAxis(v - 1)
                        End If
                        timeValues(v) = Format(rw("lngTime"), "####.00")
                        distanceValues(v) = Format(rw("sngDistance"), "####.00")
                        pointStages(v) = k + 1
                    Else
                        If _isTimeBased = True Then
                            timeAxis(v) = CumulativeTime(k + 1)
                        Else
                            distanceAxis(v) = CumulativeDistance(k + 1)
                        End If

                        timeValues(v) = Format(rw("lngTime"), "####.00")
                        distanceValues(v) = Format(rw("sngDistance"), "####.00")
                        pointStages(v) = k + 1
                    End If
                End If
                ' This is the end point of stage k. Its x is the total of stages 0..k, and its y
                ' values come from the same row as the start point.
                v = v + 1
                If _isTimeBased = True Then
                    timeAxis(v) = CumulativeTime(k + 1)
                Else
                    distanceAxis(v) = CumulativeDistance(k + 1)
                End If
                timeValues(v) = Format(rw("lngTime"), "####.00")
                distanceValues(v) = Format(rw("sngDistance"), "####.00")
                pointStages(v) = k + 1
                v = v + 1

                k = k + 1

            Next

            If udeDistanceVConstantPower Is Nothing Then
                Exit Sub
            End If
            ' Both series are cleared only when series 0 already holds points, and the new points
            ' replace the old ones rather than adding to them.
            If udeDistanceVConstantPower.Series(0).Count <> 0 Then
                udeDistanceVConstantPower.Series(0).Clear()
                udeDistanceVConstantPower.Series(1).Clear()
            End If
            ' Series 0 always carries the lngTime values and series 1 the sngDistance values. Only
            ' the shared x array changes with _isTimeBased.
            If _isTimeBased = True Then
                udeDistanceVConstantPower.Series(0).Add(timeAxis, timeValues)
                udeDistanceVConstantPower.Series(1).Add(timeAxis, distanceValues)
            Else
                udeDistanceVConstantPower.Series(0).Add(distanceAxis, timeValues)
                udeDistanceVConstantPower.Series(1).Add(distanceAxis, distanceValues)
            End If
            ' The left axis drops to -10 only when some distance value is negative. Otherwise it
            ' starts at zero.
            If udeDistanceVConstantPower.Series(1).MinYValue < 0 Then
                udeDistanceVConstantPower.Chart.Axes.Left.Minimum = -10
            Else
                udeDistanceVConstantPower.Chart.Axes.Left.Minimum = 0
            End If
            ResultChart.Refresh()


        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")

        End Try

    End Sub


    ''' <summary>
    ''' Sums the first e entries of PrimaryValues, each divided by 60. When e is 0 it returns 0.
    ''' When e is past the end of the array, the index exception is logged and 0 is returned.
    ''' </summary>
    Private Function CumulativeTime(ByVal e As Integer) As Double

        Dim w As Double = 0
        Dim ee As Integer = 0
        Try
            For ee = 0 To e - 1

                w = w + PrimaryValues(ee) / 60
            Next
            Return w
        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")
            Return 0
        End Try


    End Function


    ''' <summary>
    ''' Sums the first e entries of RawValues and rounds the running total to four decimals after
    ''' each addition, the same way _totalSamples is built in LoadWorkout.
    ''' </summary>
    Private Function CumulativeDistance(ByVal e As Integer) As Double

        Dim i As Double = 0
        Dim ee As Integer = 0
        Try
            For ee = 0 To e - 1

                i = Format(i + RawValues(ee), "###.####")
            Next
            Return i

        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")
            Return 0
        End Try


    End Function


    ''' <summary>
    ''' Shows the report tab and hides the viewer while ApplyResultToReport fills the report row. It
    ''' then saves ReportChart as a colour 785 by 314 PNG, and only after that shows and refreshes
    ''' the viewer.
    ''' </summary>
    Private Sub ShowReport()
        Try
            MainTabControl.Cursor = Cursors.WaitCursor
            ReportViewer1.Visible = False
            MainTabControl.Tabs(c.DataTabDataReport).Visible = True
            MainTabControl.Tabs(c.DataTabDataReport).Selected = True
            ExplorerBar.Groups(c.DataTabDataReport).Visible = True
            My.Forms.frmProgress.lblStatus.Text = "Exporting Treeview Data..."

            ' The result ID comes from the tree's active node, so nothing is loaded unless a node
            ' is active.
            ApplyResultToReport(CInt(ResultsTree.ActiveNode.DataKey))
            ReportChart.Export.Image.PNG.GrayScale = False
            ReportChart.Export.Image.PNG.Width = 785
            ReportChart.Export.Image.PNG.Height = 314
            ' The same file in the application directory is overwritten every time a report is
            ' shown.
            ReportChart.Export.Image.PNG.Save(My.Application.Info.DirectoryPath & "\curve.png")

            ReportViewer1.Visible = True
            ReportViewer1.RefreshReport()
            MainTabControl.Cursor = Cursors.Default


        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")

        End Try


    End Sub

    ''' <summary>
    ''' Looks up the result by ID and copies its totals into the first row of the Reports default
    ''' view, so only one report row is ever reused. An unknown ID exits before any field changes.
    ''' </summary>
    Private Sub ApplyResultToReport(ByVal e As Integer)
        Try


            Dim rw As CurveDBDataSet.ReportsRow
            Dim dr As CurveDBDataSet.ResultsRow
            dr = CurveDataSet.GetResultsTable.FindByResultsID(e.ToString)
            If dr Is Nothing Then Exit Sub
            rw = CurveDataSet.GetReportsTable.DefaultView(0).Row

            rw.UserName = dr.UserName
            rw.CustomName = dr.CustomName
            rw.DateTimeCompleted = dr.DateTimeCompleted
            rw.TimeTotal = FormatDuration(dr.TimeTotal)

            rw.DistanceTotal = dr.DistanceTotal & " " & dr.DistanceUnits
            rw.WorkTotal = dr.WorkTotal & " " & dr.WorkUnits
            rw.Notes = dr.Notes

            lblDistSplitUnits.Text = dr.DistanceUnits

            ' ShowDialog keeps this method waiting until the progress form closes, so report
            ' binding and the remaining fields happen only after that.
            BackgroundWorkerLoadReport.RunWorkerAsync(e)

            My.Forms.frmProgress.ShowDialog()

            BindReportData()
            ' These fields are set after binding, and the viewer is not refreshed until ShowReport
            ' does it after this method returns.
            rw.AverageHeartRate = dr.AverageHeartRate & " "
            rw.AverageSpeed = dr.AverageSpeed & " " & dr.SpeedUnits
            rw.PeakHeartRate = dr.PeakHeartRate & " " & dr.PeakHeartRateTime & " seconds"
            rw.PeakSpeed = dr.PeakSpeed & " " & dr.PeakSpeedTime & " seconds"

            ' The row is committed to the binding source, written through the table adapter, and
            ' only then marked unchanged. Calling AcceptChanges before Update would leave nothing
            ' for Update to write.
            ReportsBindingSource.EndEdit()
            ReportsTableAdapter.Update(CurveDataSet.GetReportsTable)
            CurveDataSet.GetReportsTable.AcceptChanges()


        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, "Form Parts")

        End Try
    End Sub
    ''' <summary>
    ''' Reset clears the viewer's previous report, and ReportPath is emptied so the embedded
    ''' resource chosen here is the one that loads. The data source name must match the dataset name
    ''' that the report definition expects.
    ''' </summary>
    Private Sub BindReportData()

        Try
            ReportViewer1.Reset()
            If chkDistSplits.Checked = True Then
                ReportViewer1.LocalReport.ReportPath = String.Empty
                ReportViewer1.LocalReport.ReportEmbeddedResource = "Curve.cbsReport.rdlc"
            Else
                ReportViewer1.LocalReport.ReportPath = String.Empty
                ReportViewer1.LocalReport.ReportEmbeddedResource = "Curve.cbsReport.BRIDEZA.rdlc"
            End If
            ReportViewer1.LocalReport.EnableExternalImages = True
            _reportDataSource.Name = "dsReporting_dtReportingDS"
            _reportDataSource.Value = ReportsBindingSource

            ReportViewer1.LocalReport.DataSources.Add(_reportDataSource)
            If chkDistSplits.Checked = True Then
                FillSplitValues()
            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, "Form Parts")
        End Try
    End Sub

    ''' <summary>
    ''' Walks ReportChart series 0 and records the X value at the first point whose Y reaches each
    ''' multiple of txtDistSplits, filling slots 1 to 10. For example, with a split of 5 and Y
    ''' values 2, 5.3, 7 and 10.1, it records points at 5.3 and 10.1 with names 5 and 10. A single
    ''' point fills at most one slot, and slots that stay unfilled are written as 0.00.
    ''' </summary>
    Private Sub FillSplitValues()

        Dim rw As CurveDBDataSet.ReportsRow
        ' This lookup runs before the Try, so an empty Reports table raises the exception to
        ' BindReportData, whose Catch logs it.
        rw = CurveDataSet.GetReportsTable.Item(0)
        Dim z As Integer = 1
        Dim Dist As Integer = 0
        Dim splitValues(10) As Double
        Dim splitNames(10) As Integer
        Try
            Dist = txtDistSplits.Value
            Dim i As Integer = 0
            For i = 0 To ReportChart.Series(0).Count - 1
                ' A split size of 0 records no splits, so every slot keeps 0.
                If txtDistSplits.Value <> 0 Then
                    If ReportChart.Series(0).YValues(i) >= Dist And z <= 10 Then
                        splitValues(z) = ReportChart.Series(0).XValues(i)
                        splitNames(z) = Int(ReportChart.Series(0).YValues(i))
                        z = z + 1

                        Dist = txtDistSplits.Value * z

                    End If
                End If
            Next

            rw.SplitData1 = Format(splitValues(1), "##0.00")
            rw.SplitData2 = Format(splitValues(2), "##0.00")
            rw.SplitData3 = Format(splitValues(3), "##0.00")
            rw.SplitData4 = Format(splitValues(4), "##0.00")
            rw.SplitData5 = Format(splitValues(5), "##0.00")
            rw.SplitData6 = Format(splitValues(6), "##0.00")
            rw.SplitData7 = Format(splitValues(7), "##0.00")
            rw.SplitData8 = Format(splitValues(8), "##0.00")
            rw.SplitData9 = Format(splitValues(9), "##0.00")
            rw.SplitData10 = Format(splitValues(10), "##0.00")

            rw.SplitName1 = splitNames(1)
            rw.SplitName2 = splitNames(2)
            rw.SplitName3 = splitNames(3)
            rw.SplitName4 = splitNames(4)
            rw.SplitName5 = splitNames(5)
            rw.SplitName6 = splitNames(6)
            rw.SplitName7 = splitNames(7)
            rw.SplitName8 = splitNames(8)
            rw.SplitName9 = splitNames(9)
            rw.SplitName10 = splitNames(10)


        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")

        End Try


    End Sub

    ''' <summary>
    ''' Shows the history tab and passes the active node's result key, along with e, to
    ''' LoadResultSeries. The graph cursors return to Default only when that call finishes without
    ''' an exception.
    ''' </summary>
    Private Sub OpenResultView(ByVal e As Integer)
        Try
            GetTGraph1.Cursor = Cursors.WaitCursor
            GetTGraph2.Cursor = Cursors.WaitCursor
            My.Forms.frmProgress.lblStatus.Text = "Checking Workout Data..."
            MainTabControl.Tabs(c.DataTabDataHistory).Visible = True
            MainTabControl.Tabs(c.DataTabDataHistory).Selected = True
            ExplorerBar.Groups(c.DataTabDataHistory).Visible = True
            LoadResultSeries(CInt(ResultsTree.ActiveNode.DataKey), e)
            GetTGraph1.Cursor = Cursors.Default
            GetTGraph2.Cursor = Cursors.Default


        Catch ex As Exception
            _errorLogger.LogError(ex.Message(), ex.StackTrace(), "Form Parts")

        End Try


    End Sub

#End Region

End Class
