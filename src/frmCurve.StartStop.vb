' Runs a workout session on frmCurve from start to end. StartTest checks the portable or trial
' state and sets up ForceComm. It then either hands control to OpenDevicePort or starts
' RefreshTimer itself. StopTest either calls StartPolling on the device path or stops the timer
' and calls SaveResults. SaveResults writes totals and data rows into CurveDataSet behind modal
' wait dialogs and can add reports, exports and a graph file. The remaining routines keep
' per-sample totals in _curveItems and push Data values onto the gauges. IsCommReady, IsRecording
' and IsRunning carry the session state between these methods.
Option Explicit On

Partial Public Class frmCurve
    Inherits Form


#Region "Save Results"

    ''' <summary>
    ''' Ends a session and decides whether to keep it. It only saves when IsRecording is set and
    ''' GetButton1 is enabled; otherwise it just resets the controls and flags.
    ''' </summary>
    Private Sub SaveResults()

        Try

            Dim newRow As CurveDBDataSet.DataResultsRow = Nothing
            Dim userRow As CurveDBDataSet.UsersRow
            Dim loginResult As DialogResult
            Dim resultTableId As Integer = 0
            Dim rowIndex As Integer
            Dim resultRow As CurveDBDataSet.ResultsRow
            Dim savedResult As CurveDBDataSet.ResultsRow
            Dim ex As Exception
            Dim graphError As Exception

            ' This inner Try catches only the UI shutdown steps, so a failure there is logged and
            ' the save branch below is skipped.
            Try

                frmFlash.Hide()

                ' Display updates, the timer and the timer trigger are all stopped before any
                ' dialog is shown, so no tick can change Data while the totals are being read.
                _isDisplayActive = False

                DisableTimer()

                TimerTrigger = False

                ' GetButton2 is switched off by StartTest when the timer path starts, so turning
                ' it back on here re-arms the start controls.
                If GetButton2.Enabled = False Then

                    GetButton2.Enabled = True
                    EnableControls()

                End If

                picRunner.Image = AudioResources.EndImage

                GetGauge5.CircularGauges("GC45Speed").Pointers("GC45Speed").Value = 0.00

                ' The running sound is stopped and its flag is cleared together, so the next
                ' session starts without a stale playing state.
                If AudioEnabled = True Then
                    My.Computer.Audio.Stop()
                    NegStateWavPlayerActiveFlag = False
                End If

                Try

                    If IsRecording = True And GetButton1.Enabled = True Then

                        frmSaveWorkout.TextBoxName.Text = _currentResult.CustomName
                        ' GetAutoSaveCheckBox is tri-state. Unchecked asks the user through
                        ' frmSaveWorkout, Indeterminate always discards, and Checked always saves
                        ' without asking. The report and export steps below also require
                        ' Unchecked, so they never run during an auto-save.
                        If GetAutoSaveCheckBox.CheckState = CheckState.Unchecked Then
                            loginResult = frmSaveWorkout.ShowDialog()
                        ElseIf GetAutoSaveCheckBox.CheckState = CheckState.Indeterminate Then
                            loginResult = DialogResult.No
                        Else
                            loginResult = DialogResult.Yes
                        End If

                        If loginResult = DialogResult.Yes Then
                            ' The user row must exist, because its FirstName and LastName are read
                            ' without a check. A Nothing result throws and lands in the Catch that
                            ' rejects the dataset changes.
                            userRow = CurveDataSet.GetUsersTable().IfLoggedInUserSelectedReturnUserName(
                                _currentResult.ResultsID)
                            ' Totals are stored as strings rounded to two decimals. For example, a
                            ' distance of 1.236 becomes "1.24".
                            _currentResult.DistanceTotal = Format(Data.Distance, "0.00")
                            _currentResult.TimeTotal = Format(Data.ElapsedSeconds, "0.00")
                            _currentResult.WorkTotal = Format(Data.Work, "0.00")
                            _currentResult.Notes = frmSaveWorkout.TextBoxNotes.Text
                            _currentResult.UserName = userRow.FirstName & " " & userRow.LastName
                            _currentResult.CustomName = frmSaveWorkout.TextBoxName.Text
                            _currentResult.Weight = CInt(GetWeightEditor.Value)


                            ' One final data row is added that records the last readings of the
                            ' session under DataResultsId and LoggedInUserId.
                            newRow = _activeDataRow.NewDataResultsRow()
                            newRow.DataResultsID = DataResultsId
                            newRow.LoggedInUserID = LoggedInUserId
                            newRow.Speed = Format(Data.Speed, "0.00")
                            newRow.Time = Data.WholeSeconds
                            newRow.Pace = Data.Pace
                            newRow.METs = Data.Mets
                            newRow.Work = Data.Work
                            newRow.Distance = Data.Distance
                            newRow.HeartRate = Data.HeartRate
                            ' A target speed is only kept when the session ran from the "Start"
                            ' tab; any other tab stores 0.
                            If GetTabControl.ActiveTab.Key = "Start" Then
                                newRow.TargetSpeed = Data.TargetSpeed
                            Else
                                newRow.TargetSpeed = 0
                            End If
                            _activeDataRow.Rows.Add(newRow)

                            ' Group mode pairs each entry of _resultRows with _curveItems at the
                            ' same position, so _curveItems needs at least as many entries. Each
                            ' member gets one data row with zero readings and the shared time
                            ' Data.WholeSeconds.
                            If GetGroupModeCheckBox.Checked = True Then
                                rowIndex = 0
                                For Each resultRow In _resultRows
                                    resultRow.DistanceTotal = Format(_curveItems(rowIndex).Distance, "0.00")
                                    resultRow.TimeTotal = Format(_curveItems(rowIndex).WholeSeconds, "0.00")
                                    resultRow.WorkTotal = Format(_curveItems(rowIndex).Work, "0.00")
                                    resultRow.Notes = frmSaveWorkout.TextBoxNotes.Text
                                    resultRow.CustomName = frmSaveWorkout.TextBoxName.Text
                                    newRow = _activeDataRow.NewDataResultsRow()
                                    newRow.DataResultsID = _resultRows(rowIndex).ResultTables
                                    newRow.LoggedInUserID = _resultRows(rowIndex).ResultsID
                                    newRow.Speed = 0
                                    newRow.Time = Data.WholeSeconds
                                    newRow.Pace = 0
                                    newRow.METs = 0
                                    newRow.Work = 0
                                    newRow.Distance = 0
                                    newRow.HeartRate = 0
                                    newRow.Brake = 0
                                    newRow.TargetSpeed = 0
                                    _activeDataRow.Rows.Add(newRow)
                                    rowIndex += 1
                                Next

                            End If

                            ' The table id is taken before _currentResult is cleared further down,
                            ' because the report, export and graph steps all need it.
                            resultTableId = CInt(_currentResult.ResultTables)
                            ' ShowDialog blocks this method until frmWaiting is closed, so the
                            ' report and graph steps only run after that point. The form is set
                            ' invisible first because ShowDialog cannot be called on a form that
                            ' is already visible.
                            BackgroundWorkerSave.RunWorkerAsync()
                            frmWaiting.Label1.Text = "Saving Data..."
                            frmWaiting.Visible = False
                            frmWaiting.ShowDialog()

                            ' Building a report selects and reveals the RESULTS tab and its
                            ' navigation group. It renders the chart to Graph.png beside the
                            ' executable at a fixed 785 by 314 pixels, then binds and refreshes
                            ' ReportViewer1.
                            If frmSaveWorkout.CheckBoxReportCreate.Checked = True And GetAutoSaveCheckBox.CheckState = CheckState.Unchecked Then
                                ResultsControl.Cursor = Cursors.WaitCursor 'display hour glass
                                ReportViewer1.Visible = False
                                Me.ResultsControl.Tabs("RESULTS").Visible = True
                                Me.ResultsControl.Tabs("RESULTS").Selected = True
                                exbarNavigationBar.Groups("RESULTS").Visible = True
                                frmWaiting.Label1.Text = "Creating reports. Please be patient..."
                                ApplyResultToReport(resultTableId)
                                TChartReport.Export.Image.PNG.GrayScale = False
                                TChartReport.Export.Image.PNG.Width = 785
                                TChartReport.Export.Image.PNG.Height = 314
                                TChartReport.Export.Image.PNG.Save(My.Application.Info.DirectoryPath & "\Graph.png")
                                BindReportData()
                                ReportViewer1.Visible = True
                                ReportViewer1.RefreshReport()
                                ResultsControl.Cursor = Cursors.Default

                            End If

                            ' The export step reveals the ViewData tab and group, then loads the
                            ' saved series for resultTableId starting at index 0.
                            If frmSaveWorkout.CheckBoxExportToExcel.Checked = True And GetAutoSaveCheckBox.CheckState = CheckState.Unchecked Then
                                Me.GetTGraph1.Cursor = Cursors.WaitCursor 'display hour glass
                                Me.GetTGraph2.Cursor = Cursors.WaitCursor 'display hour glass
                                frmWaiting.Label1.Text = "Exporting data to Excel. Please be patient..."
                                Me.ResultsControl.Tabs("ViewData").Visible = True
                                Me.ResultsControl.Tabs("ViewData").Selected = True
                                Me.exbarNavigationBar.Groups("ViewData").Visible = True
                                LoadResultSeries(resultTableId, 0)
                                Me.GetTGraph1.Cursor = Cursors.Default
                                Me.GetTGraph2.Cursor = Cursors.Default
                            End If
                            ' Unlike the report and export steps, this one does not depend on the
                            ' auto-save state. It only reads CheckBoxGraph as it was last left on
                            ' frmSaveWorkout.
                            If frmSaveWorkout.CheckBoxGraph.Checked = True Then
                                ResultsControl.Cursor = Cursors.WaitCursor 'display hour glass
                                frmWaiting.Label1.Text = "Creating graphs. Please be patient..."
                                Try
                                    ' The highest-id result for this table is taken to be the
                                    ' session just saved.
                                    savedResult = CurveDataSet.GetResultsTable().GetMaxIDResults(resultTableId)
                                    If savedResult Is Nothing Then
                                        ResultsControl.Cursor = Cursors.Default
                                        ' With no saved result, the graph step is left and
                                        ' BackgroundWorkerExportCSV is not started.
                                        Exit Try
                                    End If
                                    ' The user name is only put in the file name when it is valid
                                    ' there. The completion time always has '/' and ':' swapped
                                    ' for '_', since neither is allowed in a file name.
                                    If IsValidFileNameOrPath(savedResult.UserName) Then

                                        SaveDialog.FileName =
                                            savedResult.UserName & " " &
                                            savedResult.DateTimeCompleted.ToString().Replace("/"c, "_"c).Replace(":"c, "_"c)
                                    Else
                                        SaveDialog.FileName =
                                            savedResult.DateTimeCompleted.ToString().Replace("/"c, "_"c).Replace(":"c, "_"c)

                                    End If
                                    ' The final name is the text of txtExportCsv, then " Session
                                    ' No. ", then the part above, then ".png".
                                    SaveDialog.FileName = txtExportCsv.Text & " Session No. " & SaveDialog.FileName & ".png"
                                    ' The graph export runs on a background worker, so the cursor
                                    ' is reset right away and no wait dialog is shown.
                                    BackgroundWorkerExportCSV.RunWorkerAsync(resultTableId)
                                    ResultsControl.Cursor = Cursors.Default 'display normal cursor
                                Catch graphError
                                    _errorLogger.Log(graphError.Message, graphError.StackTrace, "Error")
                                End Try
                            End If
                            ' Both are dropped only after a successful save. The discard branch
                            ' leaves them in place.
                            _currentResult = Nothing
                            _resultRows = Nothing
                        Else

                            ' Declining or discarding still runs a background worker behind the
                            ' same modal wait dialog, this time BackgroundWorkerNoSave.
                            BackgroundWorkerNoSave.RunWorkerAsync()
                            frmWaiting.Label1.Text = "Disregarding Data..."
                            frmWaiting.Visible = False
                            frmWaiting.ShowDialog()

                        End If
                    End If

                    ' These resets only run when no exception was thrown. After an error
                    ' IsRecording stays set and GetButton1 stays enabled.
                    GetButton1.Enabled = False
                    IsRecording = False
                    GetGroupModeCheckBox.Enabled = True
                    GetCountDownCheckBox.Enabled = True

                    Exit Sub
                Catch ex
                    ' Any failure while saving rolls back every uncommitted change in
                    ' CurveDataSet, including the data rows added above, before the message is
                    ' shown.
                    CurveDataSet.RejectChanges()
                    MsgBox("An error has occured: " & ex.Message.ToString())
                    Exit Sub
                End Try

            Catch Quit As Exception
                _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")

            End Try
        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")
        End Try

    End Sub


#End Region

#Region "Start"

    ''' <summary>
    ''' Prepares a session. With a usable device it opens the port and returns after OpenDevicePort.
    ''' Without one it starts the timer-driven session itself.
    ''' </summary>
    Private Sub StartTest()

        Try

            ' This flag stays True on the portable path, so there only a negative status from
            ' ValidatePortable marks the link as not ready.
            Dim portableValid As Boolean = True

            Dim macAddress As String = getMacAddress()
            Dim portableStatus As Integer = PortableComm.PerformComRun()

            ' A positive result from PerformComRun means a portable answered and is validated.
            ' Otherwise only the trial check from TimeLock decides.
            If portableStatus > 0 Then

                portableStatus = PortableComm.ValidatePortable(1, CInt(_lastSelectedItem), _deviceStatus)

            Else

                portableValid = TimeLock.CheckTrail()

            End If

            If Not portableValid Or portableStatus < 0 Then

                IsCommReady = False

            Else

                IsCommReady = True

                ' The port is closed before its number is changed, because CommPort is reassigned
                ' below.
                If ForceComm.PortOpen = True Then
                    ForceComm.PortOpen = False
                End If


                _deviceIndex = FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001)

                ' Any non-zero return from FT_ListDevices is treated as no device, and the start
                ' is abandoned before IsRecording is set.
                If _deviceIndex <> 0 Then

                    Dialogbox.TextBoxError.Text = "No available Com Ports. Ftd2xx02.dll cannot find a connection with the portable"
                    Dialogbox.ShowDialog()
                    Exit Sub

                End If

                ' The serial is the text before the first hyphen in DeviceDescription, so the
                ' description must contain one.
                _deviceSerial = Strings.Left(DeviceDescription, InStr(1, DeviceDescription, "-") - 1)

                ' The registry value "PortName" under a key built from the serial gives the COM
                ' name, and that is empty when the value is absent.
                _comPortKey = "SYSTEM\CurrentControlSet\Enum\FTDIBUS\" & _deviceSerial & "0000\0000\Device Parameters"
                _comPortKey = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.ehkey_local_machine, _comPortKey, "PortName", String.Empty)

                ' The first three characters are dropped to leave the number. For example, "COM12"
                ' becomes "12" and then port 12.
                ForceComm.CommPort = CShort(_comPortKey.Substring(3))

                ForceComm.InBufferCount = 0
                ForceComm.OutBufferCount = 0
                ForceComm.PortOpen = True
                _pendingBytes = Nothing
                mybyte = Nothing

            End If

            ' Recording is assumed on here, and the checks below can turn it off or leave early.
            IsRecording = True

            If Me.GetTabControl.ActiveTab.Key = "Stop" Then

                If ConfirmWorkoutEdit() = False Then
                    Exit Sub
                End If

            End If


            ' With no id, the user is asked whether to go on. Yes runs the session without
            ' recording, while No reveals the GroupGraphs navigation group and abandons the start.
            If GetCurrentUserId() = 0 Then
                Dim graphChoice As MsgBoxResult
                graphChoice = MsgBox("You have not selected a graph style, do you wish to continue" _
                      & " without a graph?", MsgBoxStyle.YesNo)
                If graphChoice = MsgBoxResult.Yes Then
                    IsRecording = False
                Else
                    IsRecording = True


                    Me.exbarNavigationBar.Groups("GroupGraphs").Visible = True
                    Me.exbarNavigationBar.Groups("GroupGraphs").EnsureGroupInView()
                    Exit Sub
                End If
            End If

            ' Gauges and chart are zeroed and the pending byte buffers are cleared before any
            ' countdown or data, so nothing from the last run leaks in.
            ResetState()
            ResetGauges()

            _pendingBytes = Nothing
            mybyte = Nothing
            If GetCountDownCheckBox.Checked = True Then
                frmCountDown.ShowDialog()
            End If
            ' The device path needs a ready link and a listing result of 0 or 1. On this path the
            ' method exits after OpenDevicePort, so the timer setup below never runs.
            If IsCommReady = True And (FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 1) Then
                Try


                If ForceComm.PortOpen = False Then
                    ForceComm.PortOpen = True


                End If
                ForceComm.Output = RTrim(Chr(CInt("")))
                ' A 30 ms pause follows the output before the sample rate is set and the input
                ' buffer is cleared.
                Sleep(30)
                SetSamplesPerSec()
                _pendingBytes = Nothing
                mybyte = Nothing
                ForceComm.InBufferCount = 0
                OpenDevicePort()
                Exit Sub
                Catch ex As Exception
                    ' On failure both ports are closed, so a later start can open them again from
                    ' a clean state.
                    If MSCommSecondary.PortOpen = True Then
                        MSCommSecondary.PortOpen = False
                    End If
                    If ForceComm.PortOpen = True Then
                        ForceComm.PortOpen = False
                    End If
                    MsgBox("There Was an Error Trying To Open Or Search The Com Port" & Environment.NewLine _
                    & Environment.NewLine & ex.TargetSite.ToString() & " " & ex.Source.ToString())
                    _errorLogger.Log(ex.Message, ex.StackTrace, "Error")
                    Exit Sub

                End Try
            Else

            ' On the timer path the serial port is kept closed.
            If ForceComm.PortOpen = True Then
                ForceComm.PortOpen = False
                End If
            End If


            ' The current result is only created when recording survived the checks above.
            If IsRecording = True Then
                SaveCurrentResult()

            End If

            IsRunning = True

            If GetButton2.Enabled = True Then
                GetButton2.Enabled = False
            End If


        ' Elapsed time starts at zero and LastTick marks now, so the first tick measures from this
        ' moment.
        ElapsedTime = New TimeSpan 'zero
        LastTick = System.DateTime.Now

            RefreshDisplay()

        ' The interval is in milliseconds per sample. For example, a rate of 10 gives 1000 / 10 =
        ' 100 ms.
        RefreshTimer.Interval = 1000 / txtDataColRate.Value
        RefreshTimer.Enabled = True

            Exit Sub

        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")
        End Try

    End Sub

#End Region

#Region "Stop"

    ''' <summary>
    ''' Mirrors the two paths of StartTest. With a device it calls StartPolling, and without one it
    ''' stops the timer and saves at once.
    ''' </summary>
    Private Sub StopTest()


        Try
            frmFlash.Hide()

            ' The same listing check as in StartTest picks the device path. There the port is
            ' reopened if needed, with its input cleared before polling.
            If IsCommReady = True And (FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 1) Then
                Try
                    If ForceComm.PortOpen = False Then
                        ForceComm.PortOpen = True
                        ForceComm.InBufferCount = 0
                    End If
                    StartPolling()
                Catch ex As Exception
                    If MSCommSecondary.PortOpen = True Then
                        MSCommSecondary.PortOpen = False
                    End If
                    If ForceComm.PortOpen = True Then
                        ForceComm.PortOpen = False
                    End If
                    _errorLogger.Log(ex.Message, ex.StackTrace, "Error")
                End Try


            Else
                ' On the timer path the timer must stop and IsRunning must clear before
                ' SaveResults, so no tick runs while the totals are being saved.
                If ForceComm.PortOpen = True Then
                    ForceComm.PortOpen = False
                End If
                RefreshTimer.Enabled = False
                IsRunning = False
                SaveResults()
                IsRecording = False
            End If


            ' Pending bytes are cleared on both paths, so no partial frame carries into the next
            ' session.
            _pendingBytes = Nothing
            mybyte = Nothing

        Catch ex As Exception
            _errorLogger.Log(ex.Message, ex.StackTrace, "Error")
        End Try

    End Sub

#End Region

#Region "Reset"

    ''' <summary>
    ''' Sets every gauge, the progress bar and both chart series back to their starting values. A
    ''' missing gauge key throws, and the remaining resets are then skipped.
    ''' </summary>
    Private Sub ResetGauges()

        Try
            GetGauge6.CircularGauges("GC45Speed").Pointers("GC45Speed").Value = 0.00
            GetGauge6.CircularGauges("GC46RSpeed").Pointers("GC45Speed").Value = 0.00
            GetGauge6.NumericIndicators("NIMeasureMetric").Value = 0.00
            GetGauge5.NumericIndicators("NIRWork").Value = 0.00
            GetGauge5.CircularGauges("GC45Speed").Pointers("GC45Speed").Value = 0.00
            GetGaugeWork.NumericIndicators("NIRWork").Value = 0.00
            GetGaugeWork.CircularGauges("GC45Speed").Pointers("GC45Speed").Value = 0.00
            GetGauge1.LinearGauges("GC45Speed").Pointers("GC45Speed").Value = 0.00
            GetGauge1.StateIndicators("SICalibration").Value = 0
            GetGaugePaceDist.NumericIndicators("NISpeedGraph").Value = 0.00
            ' The time readout gets NaN instead of 0.00, unlike every other indicator here.
            ledTime.NumericIndicators("NISpeedGraph").Value = Double.NaN
            GetGauge4.NumericIndicators("NISpeedGraph").Value = 0.00
            ledWork.NumericIndicators("NISpeedGraph").Value = 0.00
            GetGauge2.NumericIndicators("NISpeedGraph").Value = 0.00
            HeartRateGauge.NumericIndicators("NISpeedGraph").Value = 0.00
            ledMETs.NumericIndicators("NISpeedGraph").Value = 0.00
            ledPace.NumericIndicators("NISpeedGraph").Value = 0.00

            StatusBar.Panels("runtime").ProgressBarInfo.Value = 0

            ' Each series is cleared and seeded with the point (0, 0), so a new plot starts at the
            ' origin.
            ResultChart.Series(0).Clear()
            ResultChart.Series(1).Clear()
            ResultChart.Series(0).Add(0.00, 0.00)
            ResultChart.Series(1).Add(0.00, 0.00)

        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")
        End Try

    End Sub

#End Region

#Region "Routines - Calculate"


    ''' <summary>
    ''' Refreshes all readouts from Data. The clock gauges are only updated when the device link is
    ''' ready. A throw in one update skips the ones after it.
    ''' </summary>
    Private Sub UpdateDisplays()

        Try


            If IsCommReady = True Then

                UpdateClockGauges()

            End If


            UpdateSpeedGauge()

            UpdateMets()

            UpdateDistance()

            UpdateWork()

            UpdateHeartRateDisplay()

            UpdatePaceDisplay()

        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")
        End Try


    End Sub


    ''' <summary>
    ''' Copies the split time at SampleIndex into the time fields of the current curve item. For
    ''' example, 75.8 s gives WholeSeconds 75.8, Unit 75800 and a TimeText built from 75, since Int
    ''' truncates.
    ''' </summary>
    Private Sub UpdateTimeValues()

        Try

            _curveItems(SampleIndex).TimeText = FormatDuration(CInt(Int(_splitTimes(SampleIndex).TotalSeconds)))
            _curveItems(SampleIndex).WholeSeconds = CSng(_splitTimes(SampleIndex).TotalSeconds)
            _curveItems(SampleIndex).Unit = _splitTimes(SampleIndex).TotalMilliseconds
            _curveItems(SampleIndex).ElapsedMinutes = CSng(_splitTimes(SampleIndex).TotalMinutes)

        Catch Quit As Exception

            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Shows Data.Distance on the distance indicator of GetGauge2.
    ''' </summary>
    Private Sub UpdateDistance()

        Try

            GetGauge2.NumericIndicators("NISpeedGraph").Value = CDbl(Format(Data.Distance, ""))

        Catch Quit As Exception

            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")

        End Try


    End Sub

    ''' <summary>
    ''' The circular pointer shows the work with its two leading digits cut off, while both numeric
    ''' indicators show the full value.
    ''' </summary>
    Private Sub UpdateWork()
        Try
            Dim workText As String

            workText = Format(Data.Work, "00000.00")
            ' Format pads to at least five whole digits, and Remove drops the first two. For
            ' example, 12345.678 becomes "12345.68" and then "345.68", and 42 becomes "00042.00"
            ' and then "042.00".
            workText = workText.Remove(0, 2)
            GetGaugeWork.CircularGauges("GC45Speed").Pointers("GC45Speed").Value = CDbl(workText)
            GetGaugeWork.NumericIndicators("NIRWork").Value = CDbl(Format(Data.Work, "00000.00"))
            ledWork.NumericIndicators("NISpeedGraph").Value = CDbl(Format(Data.Work, "00000.00"))

        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")

        End Try

    End Sub
#End Region

#Region "Totals"

    ''' <summary>
    ''' Adds the distance and calories covered since the previous sample to the current curve item.
    ''' _distanceTotal holds the previous split time in seconds between calls.
    ''' </summary>
    Private Sub AccumulateTotals()

        Try

            ' The difference from the stored previous split time gives the seconds elapsed in this
            ' step. This must be computed before the store at the end of the method.
            _distanceTotal = CSng(_splitTimes(SampleIndex).TotalSeconds - _distanceTotal)
            ' Speed in mph times 1/3600 times the seconds gives the miles covered. For example, 6
            ' mph for 0.5 s gives about 0.000833 miles, which is then converted to display units
            ' and added to the running distance.
            PeakValue = ConfigureUnitsSpeedToMilesPerHrFrom(Data.Speed) * 0.00027777778F * _distanceTotal
            PeakValue = ConfigureUnitsDistanceFromMilesTo(PeakValue) + _curveItems(SampleIndex).Distance
            _curveItems(SampleIndex).Distance = PeakValue
            ' Calories per minute are METs × 3.5 × kg / 200, then divided by 60 and multiplied by
            ' the step seconds. For example, 8 METs at 150 lb (68.04 kg) over 0.5 s gives about
            ' 0.079 calories.
            CaloriesPerSample = CSng(Data.Mets * 3.5 * CSng(ConfigureUnitsWeightToPoundsFrom(CSng(GetWeightEditor.Value)) * 0.4536) / 200 / 60 * _distanceTotal)
            CaloriesPerSample = _curveItems(SampleIndex).Work + ConfigureUnitsWorkFromCaloriesTo(CaloriesPerSample)
            _curveItems(SampleIndex).Work = CaloriesPerSample
            ' The current split time is stored as the base for the next call's step length.
            _distanceTotal = CSng(_splitTimes(SampleIndex).TotalSeconds)

        Catch Quit As Exception

            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")

        End Try

    End Sub


#End Region

#Region "Routine - METs"


    ''' <summary>
    ''' Estimates METs from speed alone. Two formulas are used depending on whether the speed is at
    ''' least 5 mph, each with a fixed factor of 0.1.
    ''' </summary>
    Private Sub UpdateMets()
        Try
            Dim speedFactor As Single


            ' Speed in mph times 26.822 gives meters per minute.
            speedFactor = ConfigureUnitsSpeedToMilesPerHrFrom(Data.Speed) * 26.822

            ' For example, 6 mph gives 160.93 m/min and (3.5 + 32.19 + 14.48) / 3.5 ≈ 14.33. The
            ' lower formula at 3 mph gives (3.5 + 8.05 + 14.48) / 3.5 ≈ 7.44, and a speed of 0
            ' gives exactly 1.0.
            If ConfigureUnitsSpeedToMilesPerHrFrom(Data.Speed) >= 5 Then
                Data.Mets = (3.5 + speedFactor * 0.2 + 0.1 * speedFactor * 0.9) / 3.5
            Else
                Data.Mets = (3.5 + speedFactor * 0.1 + 0.1 * speedFactor * 1.8) / 3.5
            End If
            ledMETs.NumericIndicators("NISpeedGraph").Value = Data.Mets

        Catch Quit As Exception
            _errorLogger.Log(Quit.Message, Quit.StackTrace, "Error")
        End Try

    End Sub

#End Region

#Region "Button Handlers"


    ''' <summary>
    ''' The start button only calls StartTest, which handles all of its own errors.
    ''' </summary>
    Private Sub OnStartClick(sender As Object, e As EventArgs)

        StartTest()

    End Sub

    ''' <summary>
    ''' The stop button only calls StopTest.
    ''' </summary>
    Private Sub OnStopClick(sender As Object, e As EventArgs)

        StopTest()

    End Sub

#End Region

End Class
