' Part of the form that prepares and runs a workout session: it reads the logged-in user from the
' status bar, resets per-run counters and the Data fields, locks or unlocks navigation and goal
' editors, switches the main timer, and drives a serial device through background workers.
' RefreshDisplay loads stage one into the labels, locks the controls and starts the timer.
' OnTimerElapsed then raises TimerTrigger and, on one tab, adds a chart point per tick.
' OpenDevicePort and StartPolling open or reuse the amp port and start their BackgroundWorkers.
' SendAckWorker and WaitForAck are DoWork handlers that write single characters to that port and
' coordinate through the shared ACKTrigger flag.
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by RefreshDisplay when a run's display is prepared.
    ''' </summary>
    Private _isDisplayActive As Boolean

    ''' <summary>
    ''' Parses status bar panel 0 into a name and a login and looks them up in the users view.
    ''' Returns 0 when the panel holds nothing after the first separator, when no row matches, or
    ''' when any step throws.
    ''' </summary>
    Private Function GetCurrentUserId() As Integer
        'Get the user id of logged in user
        Dim dvUsers As New System.Data.DataView(Me.CurveDBDataSet.GetUsersTable(), String.Empty, StringTable.Lookup(-1736390008), DataViewRowState.CurrentRows)
        Dim strCurrentLogin, strCurrentName, strInst As String
        Dim drcUserrow As DataRowView()
        Dim uRow As CurveDBDataSet.UsersRow
        Try

            ' Keeps everything after the first separator. If the separator is absent, IndexOf
            ' gives -1, so Substring(0) keeps the whole panel text.
            strInst = Me.GetStatusBar().Panels(0).Text.Substring(Me.GetStatusBar().Panels(0).Text.IndexOf(StringTable.Lookup(-1736389873)) + 1).Trim
            If strInst = String.Empty Then
                Return 0
            End If
            ' The login is the text after the second separator and the name is the text before it.
            ' If that separator is missing, the Remove call below gets -1, throws, and the Catch
            ' returns 0.
            strCurrentLogin = strInst.Substring(strInst.IndexOf(StringTable.Lookup(-1736389778)) + 1).Trim
            strCurrentName = strInst.Remove(strInst.IndexOf(StringTable.Lookup(-1736389778))).Trim
            drcUserrow = dvUsers.FindRows(New Object() {strCurrentName, strCurrentLogin})

            If drcUserrow.Length = 0 Then
                Return 0
            Else
                ' With duplicate name and login pairs, the first matching row wins.
                uRow = drcUserrow(0).Row
                Return uRow.UsersID
            End If
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Shown modally, so the caller waits until the new-user form closes.
    ''' </summary>
    Private Sub ShowNewUserForm()
        Try
            Dim objNewUser As New frmNewUser
            objNewUser.ShowDialog()
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Panel 3 holds a fixed prefix followed by a value. Clearing leaves only the prefix, and
    ''' SetStatusPanel appends its argument to that same prefix.
    ''' </summary>
    Private Sub ClearStatusPanel()
        Try
            Me.GetStatusBar().Panels(3).Text = StringTable.Lookup(-1736389548)
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub
    Private Sub SetStatusPanel(ByVal strSt As String)
        Try
            Me.GetStatusBar().Panels(3).Text = StringTable.Lookup(-1736389548) & strSt
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Reads back what follows the first 15 characters of panel 3. Text shorter than 15 characters
    ''' makes Remove throw, and the fallback lookup string is returned instead.
    ''' </summary>
    Private Function ReadStatusPanel() As String
        Try
            Return Me.GetStatusBar().Panels(3).Text.Remove(0, 15)
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            Return StringTable.Lookup(-1736377807)
        End Try

    End Function

    ''' <summary>
    ''' Returns the run counters and every listed Data field to their starting values, so values
    ''' from a previous run cannot leak into the next run's chart, gauges or totals.
    ''' </summary>
    Private Sub ResetState()
        TimerTrigger = False
        LastReading = 0
        IsBelowTarget = False
        CurrentLabel = CStr(0)
        PeakValue = 0
        MaxValue = 0
        CaloriesPerSample = 0
        Baseline = 0
        CurrentIndex = 0
        ' Starts at 1, not 0, so the chart loop in OnTimerElapsed adds ElapsedSeconds - 1 points.
        ElapsedSecondsCounter = 1
        ScaleY = 0
        OffsetX = 0
        NextHeartRateChangeTime = 0
        MeanA = 0
        PreviousTimeSeconds = 0
        MeanB = 0
        ' ElapsedSeconds = 0 stops chart points from being added until a program sets it again.
        With Data
            .ElapsedSeconds = 0
            .Unit = StringTable.Lookup(-1736377807)
            .WholeSeconds = 0
            .ElapsedMinutes = 0
            .Distance = 0
            .Speed = 0
            .Mets = 0
            .Pace = 0
            .TargetSpeed = 0
            .Work = 0
            .HeartRate = 0
        End With
    End Sub

    ''' <summary>
    ''' Locks the UI for a running workout: four items in one group of the second explorer bar,
    ''' every group of the main explorer bar, the user tree, the goal editors and four tab pages.
    ''' </summary>
    Private Sub DisableControls()
        Dim uegCurrentGroup As UltraExplorerBarGroup
        Try
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736378499)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.False
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736383601)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.False
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736381323)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.False
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736381352)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.False
            ' The overflow button area is a UI element rather than a control, so it is invalidated
            ' after the loop to repaint it in its disabled look.
            Me.GetExplorerBar().NavigationOverflowButtonAreaUIElement.Enabled = False
            For Each uegCurrentGroup In Me.GetExplorerBar().Groups
                uegCurrentGroup.Enabled = False
            Next
            Me.GetExplorerBar().NavigationOverflowButtonAreaUIElement.Invalidate()

            Me.treeUserTree.Enabled = False

            ' Button1 stays enabled. The group-mode and countdown boxes are enabled here but
            ' disabled again at the end of the method, so their final state is disabled.
            Me.GetButton1().Enabled = True
            Me.GetGroupModeCheckBox().Enabled = True
            Me.GetCountDownCheckBox().Enabled = True

            ' The goal checkboxes and editors are only touched while that tab is in view. On other
            ' tabs they keep whatever state they had.
            If Me.GetTabControl().Tabs(StringTable.Lookup(-1736382173)).IsInView = True Then
                Me.chkboxTime.Enabled = False
                Me.chkboxDist.Enabled = False
                Me.chkboxSpeed.Enabled = False
                Me.chkboxWork.Enabled = False
                Me.chkboxHR.Enabled = False
                Me.txtboxTime.Enabled = False
                Me.GetNumericEditor1().Enabled = False
                Me.GetNumericEditor2().Enabled = False
                Me.GetNumericEditor4().Enabled = False
                Me.txtboxHR.Enabled = False
            End If
            Me.tabGraphsPage.Enabled = False
            Me.tabOptionsPage.Enabled = False
            Me.tabProgEditorPage.Enabled = False
            Me.tabReportsPage.Enabled = False

            Me.GetGroupModeCheckBox().Enabled = False
            Me.GetCountDownCheckBox().Enabled = False
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Undoes DisableControls. Button1 is not touched here, so it keeps its current state.
    ''' </summary>
    Private Sub EnableControls()
        Dim uegCurrentGroup As UltraExplorerBarGroup
        Try
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736378499)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.True
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736383601)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.True
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736381323)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.True
            Me.GetExplorerBar2().Groups(StringTable.Lookup(-1736381428)).Items(StringTable.Lookup(-1736381352)).Settings.Enabled = Infragistics.Win.DefaultableBoolean.True
            Me.GetExplorerBar().NavigationOverflowButtonAreaUIElement.Enabled = True
            For Each uegCurrentGroup In Me.GetExplorerBar().Groups
                uegCurrentGroup.Enabled = True
            Next
            Me.GetExplorerBar().NavigationOverflowButtonAreaUIElement.Invalidate()

            Me.treeUserTree.Enabled = True

            ' Each goal editor is re-enabled only when its checkbox is checked, so goals the user
            ' switched off stay locked after a run.
            If Me.GetTabControl().Tabs(StringTable.Lookup(-1736382173)).IsInView = True Then
                Me.chkboxTime.Enabled = True
                Me.chkboxDist.Enabled = True
                Me.chkboxSpeed.Enabled = True
                Me.chkboxWork.Enabled = True
                Me.chkboxHR.Enabled = True
                If Me.chkboxTime.CheckState = CheckState.Checked Then
                    Me.txtboxTime.Enabled = True
                End If
                If Me.chkboxDist.CheckState = CheckState.Checked Then
                    Me.GetNumericEditor1().Enabled = True
                End If

                If Me.chkboxDist.CheckState = CheckState.Checked Then
                    Me.GetNumericEditor1().Enabled = True
                End If

                If Me.chkboxSpeed.CheckState = CheckState.Checked Then
                    Me.GetNumericEditor2().Enabled = True
                End If
                If Me.chkboxWork.CheckState = CheckState.Checked Then
                    Me.GetNumericEditor4().Enabled = True
                End If
                If Me.chkboxHR.CheckState = CheckState.Checked Then
                    Me.txtboxHR.Enabled = True
                End If

            End If

            Me.tabGraphsPage.Enabled = True
            Me.tabOptionsPage.Enabled = True
            Me.tabProgEditorPage.Enabled = True
            Me.tabReportsPage.Enabled = True

            Me.GetGroupModeCheckBox().Enabled = True
            Me.GetCountDownCheckBox().Enabled = True
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Friend so code outside this form can start and stop ticking around a run.
    ''' </summary>
    Friend Sub EnableTimer()
        Try
            Me.GetMainTimer().Enabled = True
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub
    Friend Sub DisableTimer()
        Try
            Me.GetMainTimer().Enabled = False
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Handles a System.Timers tick. The order matters: the trigger is set first, then the chart is
    ''' updated.
    ''' </summary>
    Private Sub OnTimerElapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            ' A System.Timers.Timer can still raise Elapsed just after it is disabled, so the
            ' trigger is set only while the timer is still enabled.
            If Me.GetMainTimer().Enabled = True Then
                SetTimerTrigger()
            End If

            If Me.GetTabControl().ActiveTab.Key = StringTable.Lookup(-1736382173) Then
                ' Adds one point per tick while the counter is below Data.ElapsedSeconds. ResetState
                ' starts the counter at 1, so ElapsedSeconds = 10 gives 9 points (counter 1 through 9).
                ' ElapsedSeconds is 0 after ResetState, so no points are added until it is set above 1.1.
                If ElapsedSecondsCounter < Data.ElapsedSeconds And Data.ElapsedSeconds > 1.1 Then
                    AddChartPoints(Me.ResultChart())
                    ElapsedSecondsCounter = ElapsedSecondsCounter + 1
                End If

            End If

        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Appends one x/y pair to each of the first two series, using Data.ElapsedMinutes as x. For
    ''' example, at 2.5 minutes with a gauge reading of 8 and a heart rate of 130, it adds (2.5, 8)
    ''' and (2.5, 130).
    ''' </summary>
    Private Sub AddChartPoints(ByVal chtReportChart As Steema.TeeChart.TChart)
        Dim rdmdataGenerator2 As System.Random = New System.Random()
        With chtReportChart
            ' Turning AutoRepaint off lets both Adds land before one repaint, which the Refresh
            ' after the With block then forces.
            .AutoRepaint = False
            Dim dateReadingTime As Double
            Dim actualReading As Double
            dateReadingTime = Data.ElapsedMinutes
            actualReading = Me.GetGauge4().NumericIndicators(StringTable.Lookup(-1736382619)).Value

            ' Series 0 gets the live gauge reading and series 1 gets Data.HeartRate, both at the same
            ' x value.
            .Series(0).Add(dateReadingTime, actualReading)
            actualReading = Data.HeartRate
            .Series(1).Add(dateReadingTime, actualReading)

            .AutoRepaint = True

        End With
        chtReportChart.Refresh()
    End Sub

    ''' <summary>
    ''' Sets the shared flag that the timer tick raises; reading and clearing it are left to other
    ''' code.
    ''' </summary>
    Friend Sub SetTimerTrigger()
        Try
            TimerTrigger = True
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            MsgBox(StringTable.Lookup(-1736389865) & Err.Description.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sends one acknowledgement character to the amp port. The character code comes from the
    ''' string table, and CInt and Chr turn it into that single character.
    ''' </summary>
    Private Sub SendAckWorker(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim t As New TimeSpan(0)  'Declare a timespan variable
        Dim sTime As DateTime = Date.Now
        Dim cTime As DateTime = Date.Now
        ACKTrigger = False
        Try
            Me.GetAmpPort().Output = RTrim(CStr(Chr(CInt(StringTable.Lookup(-1736389163)))))

            ' The pause gives the device time to take the byte, and DoEvents lets pending messages
            ' run before ACKTrigger is cleared again.
            Sleep(70)
            My.Application.DoEvents()

            ACKTrigger = False
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736389662))
        End Try

    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws if the worker is already running, so it is started only when idle. On
    ''' any failure, both ports are closed before the error is shown and logged.
    ''' </summary>
    Private Sub StartPolling()
        Try
            If Me.BackgroundWorkerStopWorkout.IsBusy <> True Then
                Me.BackgroundWorkerStopWorkout.RunWorkerAsync()
            End If
        Catch ex As Exception
            If Me.GetMainPort().PortOpen = True Then Me.GetMainPort().PortOpen = False
            If Me.GetAmpPort().PortOpen = True Then Me.GetAmpPort().PortOpen = False
            MsgBox(StringTable.Lookup(-1736390503) & _
                Environment.NewLine & Environment.NewLine & _
                 ex.TargetSite.ToString & StringTable.Lookup(-1736379821) & ex.Source.ToString)
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Repeats a one-character write until ACKTrigger is set elsewhere or about 0.45 s have passed.
    ''' ACKTrigger is cleared again on exit so the next call starts fresh.
    ''' </summary>
    Private Sub WaitForAck(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim t As New TimeSpan(0)  'Declare a timespan variable
        Dim sTime As DateTime = Date.Now
        Dim cTime As DateTime = Date.Now
        Try
            ACKTrigger = False
            t = New TimeSpan()
            Dim i As Integer = 0
            ' Both conditions are evaluated on every pass, but both are cheap flag and number
            ' reads.
            While (t.TotalSeconds < 0.45) And Not ACKTrigger

                Me.GetAmpPort().Output = RTrim(CStr(Chr(CInt(StringTable.Lookup(-1736389976)))))
                Sleep(50)
                cTime = Date.Now
                ' t grows by the measured wall-clock gap between passes rather than by the nominal
                ' 50 ms. At roughly 50 ms per pass, this gives about nine writes before timing
                ' out.
                t = t.Add(cTime.Subtract(sTime))
                sTime = cTime

                i = i + 1
            End While
            ACKTrigger = False
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736389692))
        End Try

    End Sub

    ''' <summary>
    ''' Opens the amp port only when communication is ready and the device listing returns status 0
    ''' or 1. Otherwise the port is closed if it is open.
    ''' </summary>
    Private Sub OpenDevicePort()
        Try
            ' Neither And nor Or short-circuits, so FT_ListDevices runs twice and IsCommReady does
            ' not prevent those calls.
            If IsCommReady = True And (FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 1) Then
                Try
                    If Me.GetAmpPort().PortOpen = False Then
                        Me.GetAmpPort().PortOpen = True
                    End If
                    ' Zeroing both buffer counts discards bytes left from earlier traffic, so the
                    ' worker starts with empty buffers.
                    Me.GetAmpPort().InBufferCount = 0
                    Me.GetAmpPort().OutBufferCount = 0

                    ' Clearing these two fields drops any partial data kept from a previous
                    ' exchange.
                    _pendingBytes = Nothing
                    mybyte = Nothing
                    ' RunWorkerAsync throws on a busy worker, so this check lets a second call
                    ' reuse the running worker.
                    If Me.BackgroundWorkerStartWorkout.IsBusy <> True Then
                        Me.BackgroundWorkerStartWorkout.RunWorkerAsync()
                    End If
                    Exit Sub
                Catch ex As Exception
                    ' On failure, both ports are closed so neither stays open after an aborted
                    ' start, and the error is then shown and logged.
                    If Me.GetMainPort().PortOpen = True Then
                        Me.GetMainPort().PortOpen = False
                    End If
                    If Me.GetAmpPort().PortOpen = True Then
                        Me.GetAmpPort().PortOpen = False
                    End If
                    MsgBox(StringTable.Lookup(-1736390503) & _
                          Environment.NewLine & Environment.NewLine & _
                           ex.TargetSite.ToString & StringTable.Lookup(-1736379821) & ex.Source.ToString)

                    _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))

                    Exit Sub
                End Try
            Else
                If Me.GetAmpPort().PortOpen = True Then
                    Me.GetAmpPort().PortOpen = False
                End If
            End If
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the form for a run: it shows stage one, locks the controls, starts the timer and
    ''' sets the runner image. An exception skips the remaining steps, leaving the controls unlocked
    ''' and the timer off.
    ''' </summary>
    Private Sub RefreshDisplay()
        Try
            _isDisplayActive = True
            ' Index 0 means stage one. Every label and target below reads element 0, and the stage
            ' number label shows CurrentIndex + 1, which is 1.
            CurrentIndex = 0
            If Me.GetTabControl().ActiveTab.Key = StringTable.Lookup(-1736382159) Then
                ' Time-based programs show element 0 of PrimaryValues as a duration, while other
                ' programs show element 0 of RawValues formatted as a number. Speed, command and
                ' gauge target are filled the same way in both branches.
                If _isTimeBased Then
                    ' SaveResults runs only when the array is still Nothing. If the array is still
                    ' Nothing afterwards, the indexing below throws and the Catch logs it.
                    If PrimaryValues Is Nothing Then
                        SaveResults()
                    End If
                    Me.lblStageNumber.Text = CStr(CurrentIndex + 1)
                    Me.lblStageTimeDist.Text = Me.FormatDuration(CLng(PrimaryValues(CurrentIndex)))
                    ' Before the first stage change, the next-stage label shows the same text as
                    ' the current stage.
                    Me.lblNextStageTimeDist.Text = Me.lblStageTimeDist.Text
                    Me.lblStageSpeed.Text = Format(LabelValues(CurrentIndex), StringTable.Lookup(-1736386595))
                    Me.lblStageCommand.Text = Labels(CurrentIndex)
                    ' TargetSpeed goes through the same format string as Label23, so the gauge uses the
                    ' value shown, not the unrounded one.
                    Data.TargetSpeed = CSng(Format(LabelValues(CurrentIndex), StringTable.Lookup(-1736386595)))
                    UpdateSpeedGauge()
                    ' Keeps the stage-one amount as a number for use after the labels are filled.
                    PrimaryTotal = CSng(PrimaryValues(CurrentIndex))
                Else
                    If RawValues Is Nothing Then
                        SaveResults()
                    End If
                    Me.lblStageNumber.Text = CStr(CurrentIndex + 1)
                    Me.lblStageTimeDist.Text = Format(RawValues(CurrentIndex), StringTable.Lookup(-1736389706))
                    Me.lblNextStageTimeDist.Text = Me.lblStageTimeDist.Text
                    Me.lblStageSpeed.Text = Format(LabelValues(CurrentIndex), StringTable.Lookup(-1736386595))
                    Me.lblStageCommand.Text = Labels(CurrentIndex)
                    Data.TargetSpeed = CSng(Format(LabelValues(CurrentIndex), StringTable.Lookup(-1736386595)))
                    UpdateSpeedGauge()
                    RawValue = CSng(RawValues(CurrentIndex))
                End If
                ' The progress bar restarts at 0 for this run. On the second tab key only this
                ' reset happens, and the third key does nothing here.
                Me.GetStatusBar().Panels(StringTable.Lookup(-1736391751)).ProgressBarInfo.Value = 0
                PlaySelectedSound()
            ElseIf Me.GetTabControl().ActiveTab.Key = StringTable.Lookup(-1736382195) Then
                Me.GetStatusBar().Panels(StringTable.Lookup(-1736391751)).ProgressBarInfo.Value = 0
            ElseIf Me.GetTabControl().ActiveTab.Key = StringTable.Lookup(-1736382173) Then
            End If
            Me.GetExplorerBar().Groups(StringTable.Lookup(-1736378517)).EnsureGroupInView()
            ' Controls are locked before the timer starts, so no tick can run while the goal
            ' editors are still editable.
            DisableControls()
            EnableTimer()
            Me.picRunner.Image = AudioResources.RunnerImage
        Catch ex As Exception
            _errorLogger.WriteIt(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub
End Class
