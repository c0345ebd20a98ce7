Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Curve
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Xunit

''' <summary>The jobs on a saved result: its report, printing the graphs, the chart image, deleting it.</summary>
Public Class ResultJobsTests

    ''' <summary>One user with one result of 20 samples (the new database holds the report settings row).</summary>
    Friend Shared Function SeedResult(program As RunningProgram) As Long
        ' The rows live in this fresh dataset only until the adapters below write them to the
        ' run's database file, which is where the started program reads them from.
        Dim data As New CurveDBDataSet()
        Dim user = program.AddUser(data)
        Dim result = data.GetResultsTable().NewResultsRow()
        ' ResultsID takes the user's UsersID, which ties the result to that user. ResultTables,
        ' read after the row is added and saved, is the key the samples point at and the value
        ' returned.
        result.ResultsID = user.UsersID
        result.UserName = "Ann Last"
        result.CustomName = "Hills"
        result.DateTimeCompleted = "01.02.2024 10:11:12"
        result.TimeTotal = "600"
        ' Each listed text column, including WorkUnits and SpeedUnits, is set to "1" by name
        ' through late binding. That fits the report's expected average speed "1 1", just as
        ' "1000" and "m" give "1000 m".
        For Each column In {"WorkTotal", "Notes", "AverageHeartRate", "AverageSpeed", "PeakHeartRate", "PeakHeartRateTime", "PeakSpeed", "PeakSpeedTime", "WorkUnits", "SpeedUnits"}
            CallByName(result, column, CallType.Let, "1")
        Next
        result.DistanceTotal = "1000"
        result.DistanceUnits = "m"
        data.GetResultsTable().AddResultsRow(result)
        ' The results row is saved before any sample is built, because each sample carries
        ' result.ResultTables as its DataResultsID.
        program.Adapter(Of ResultsTableAdapter)().Update(data.GetResultsTable())
        ' Sample i is at time 30*i, distance 50*i and speed 1.5 + i/10. The twentieth is at 600
        ' and 1000, matching TimeTotal and DistanceTotal, with speed 3.5. Heart rates run from 101
        ' to 120 and fit in a Byte.
        For i = 1 To 20
            Dim sample = data.GetDataResultsTable().NewDataResultsRow()
            sample.DataResultsID = result.ResultTables
            sample.Time = i * 30
            sample.Distance = 50 * i
            sample.Speed = 1.5F + i / 10.0F
            sample.HeartRate = CByte(100 + i)
            data.GetDataResultsTable().Rows.Add(sample)
        Next
        program.Adapter(Of DataResultsTableAdapter)().Update(data.GetDataResultsTable())
        Return result.ResultTables
    End Function

    ''' <summary>
    ''' The result's node under the user's results node, as PopulateNodes adds it (the listing itself
    ''' filters with a hidden text), made active as a click on it does.
    ''' </summary>
    Private Shared Function SelectResult(curve As frmCurve, id As Long) As UltraTreeNode
        ' Nodes.Add takes the completion time as the node's key and the custom name as its text.
        ' DataKey below holds the id narrowed by CInt, which throws OverflowException for an id
        ' outside the Integer range.
        Dim node = RunningProgram.UserNode(curve, 0).Nodes(0).Nodes.Add("01.02.2024 10:11:12", "Hills")
        node.DataKey = CInt(id)
        curve.GetUsersTree().ActiveNode = node
        Return node
    End Function

    Private Shared Sub ClickTool(curve As frmCurve, key As String)
        ' OnToolClick is called directly with the tool looked up by key, so the tool's handler
        ' runs to its end on the UI thread before this returns, with no mouse input.
        curve.fileToolbarsManager.OnToolClick(New ToolClickEventArgs(curve.fileToolbarsManager.Tools(key)))
    End Sub

    Private Shared Sub ClickItem(pane As UltraExplorerBar, id As Integer)
        ' The item is looked up by the text StringTable returns for the id, and only in the pane's
        ' first group.
        pane.OnItemClick(pane.Groups(0).Items(StringTable.Lookup(id)))
    End Sub

    Private Shared Sub WaitFor(worker As System.ComponentModel.BackgroundWorker)
        ' The worker's completion is posted to this UI thread, so DoEvents must pump for IsBusy to
        ' clear. After 20 seconds the wait returns even if the worker is still busy, and the
        ' assertions that follow then fail.
        Dim limit = DateTime.Now.AddSeconds(20)
        While worker.IsBusy AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Shared Function AppFile(name As String) As String
        ' Paths resolve to the folder of the program's assembly, the same folder where the test
        ' deletes and later checks curve.png and ChartTempUnit.png.
        Return Path.Combine(Path.GetDirectoryName(GetType(frmCurve).Assembly.Location), name)
    End Function

    <Fact>
    Public Sub ReportOfAResultIsSavedShownAndItsChartExported()
        Using program As New RunningProgram()
            Dim id = SeedResult(program)
            ' Both images are deleted first, so the Exists check and the Bitmap load can only pass
            ' if this run wrote them. File.Delete does nothing when the file is absent.
            File.Delete(AppFile("curve.png"))
            File.Delete(AppFile("ChartTempUnit.png"))
            Dim selectedTab As String = Nothing
            Dim shown As String = Nothing
            Dim refreshed As String = Nothing
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = Nothing
            ' The steps run on the program's own UI thread, so they only copy values into locals.
            ' The assertions run after Run returns, and Run rethrows any exception a step raised,
            ' wrapped.
            program.Run(
                Sub(curve)
                    SelectResult(curve, id)
                    ClickTool(curve, "New folder")
                    ' The report load runs on BackgroundWorkerLoadReport, so the selected tab and
                    ' the viewer text are read only after it ends.
                    WaitFor(curve.BackgroundWorkerLoadReport)
                    selectedTab = curve.MainTabControl().SelectedTab.Key
                    viewer = curve.ReportViewer1
                    ' The text of the viewer's first child control is taken as what it shows. The
                    ' refresh below must leave it unchanged.
                    shown = viewer.Controls(0).Text
                    ' Refresh (F5 / the Reports item) binds again and exports the chart image.
                    ClickItem(curve.exbarReportsPane, -1736382428)
                    refreshed = viewer.Controls(0).Text
                End Sub)

            ' The report row is read back from the database file, so the assertions check what the
            ' job saved rather than the form's dataset.
            Dim reports As New CurveDBDataSet.ReportsDataTable()
            program.Adapter(Of ReportsTableAdapter)().Fill(reports)
            Dim report = reports(0)
            ' reports(0) expects at least one saved row. The fields compared are the seeded texts,
            ' with the distance joined to its unit.
            Assert.Equal({"Ann Last", "Hills", "01.02.2024 10:11:12", "1000 m", "1 1"}, {report.UserName, report.CustomName, report.DateTimeCompleted, report.DistanceTotal, report.AverageSpeed})
            Assert.Equal(c.DataTabDataReport, selectedTab)
            Assert.Equal("Curve.cbsReport.BRIDEZA.rdlc", viewer.LocalReport.ReportEmbeddedResource)
            Assert.Equal("dsReporting_dtReportingDS", viewer.LocalReport.DataSources.Single().Name)
            Assert.Contains("Hills", shown)
            Assert.Equal(shown, refreshed)
            Assert.True(File.Exists(AppFile("curve.png")))
            ' The Using block releases the image file once its size has been read.
            Using chart As New Bitmap(AppFile("ChartTempUnit.png"))
                Assert.Equal(New Size(785, 314), chart.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PrintGraphsOpensThePreviewOfTheGraphPageAsTheScreenShowsIt()
        Using program As New RunningProgram()
            Dim previewed As Printing.PrintDocument = Nothing
            Dim onPage As Color, chartColor As Color, pageColor As Color
            program.Run(
                Sub(curve)
                    ' The window where the screen shows all of it, on the graphs tab.
                    curve.Location = Point.Empty
                    ' The graphs group is looked up by its text. DoEvents and Update then let the
                    ' tab lay out and paint before the print job captures it.
                    curve.exbarNavigationBar.OnGroupClick(curve.exbarNavigationBar.Groups(StringTable.Lookup(-1736388462)))
                    Application.DoEvents()
                    curve.Update()
                    ' Load runs only when the preview is about to show, so a captured Document
                    ' proves the job reached the preview. Run's idle handler then closes the
                    ' preview with its accept or first button.
                    AddHandler curve.PrintPreviewDialogFD.Load, Sub() previewed = curve.PrintPreviewDialogFD.Document
                    ClickItem(curve.exbarGraphsPane, -1736380549)
                    ' The page image holds the graph where the screen shows it on the graph page.
                    Dim page = CType(GetType(frmCurve).GetField("CaptureBitmap", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(curve), Bitmap)
                    ' The graph's centre is mapped from TGraph1's coordinates to the screen and
                    ' back into tabGraphsPage's coordinates. That gives the pixel where the graph
                    ' lies if the captured image matches the tab page.
                    Dim graphCentre = curve.tabGraphsPage.PointToClient(curve.TGraph1.PointToScreen(New Point(curve.TGraph1.Width \ 2, curve.TGraph1.Height \ 2)))
                    onPage = page.GetPixel(graphCentre.X, graphCentre.Y)
                    chartColor = curve.TGraph1.BackColor
                    pageColor = curve.tabGraphsPage.BackColor
                End Sub)
            ' No printer here: the preview shows no page and its OK prints nothing.
            Assert.NotNull(previewed)
            ' The two colours must differ, or finding the chart colour at the centre would not
            ' show that the graph itself was captured there.
            Assert.NotEqual(pageColor.ToArgb(), chartColor.ToArgb())
            Assert.Equal(chartColor.ToArgb(), onPage.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAResultRemovesItsRowAndNode()
        Using program As New RunningProgram()
            Dim id = SeedResult(program)
            Dim resultsNode As UltraTreeNode = Nothing
            Dim activeAfter As UltraTreeNode = Nothing
            program.Run(
                Sub(curve)
                    Dim node = SelectResult(curve, id)
                    ' The parent is kept because the deleted node leaves the tree, and the test
                    ' expects the active node to fall back to it.
                    resultsNode = node.Parent
                    ' The delete runs on BackgroundWorkerDeleteResult, so ActiveNode is read only
                    ' once that worker has finished.
                    ClickTool(curve, "Interrupt run")
                    WaitFor(curve.BackgroundWorkerDeleteResult)
                    activeAfter = curve.GetUsersTree().ActiveNode
                End Sub)
            ' Both tables are read back from the file. No result row and no sample for the id may
            ' remain, so the delete has to remove the samples as well.
            Dim results As New CurveDBDataSet.ResultsDataTable()
            program.Adapter(Of ResultsTableAdapter)().Fill(results)
            Assert.Empty(results)
            Dim samples As New CurveDBDataSet.DataResultsDataTable()
            program.Adapter(Of DataResultsTableAdapter)().FillBy_Result_ID(samples, CInt(id))
            Assert.Empty(samples)
            Assert.Equal(0, resultsNode.Nodes.Count)
            Assert.Same(resultsNode, activeAfter)
        End Using
    End Sub

End Class
