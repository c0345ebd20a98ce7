' Drives a running session once per timer tick. Each tick adds to the elapsed and per-sample split
' times, refreshes the displays, then applies the rules of whichever tab is active. On one tab,
' the run ends at the first checked limit reached: time, distance, speed, work or heart rate. On
' another, a staged program is stepped through by time or distance, updating the stage labels, the
' target, a chart marker, a below-target state and a looping alarm. On a third, the run ends once
' elapsed time reaches the last weight entry; every end path either calls StartPolling when
' IsCommReady is set or stops RefreshTimer, clears IsRunning, calls SaveResults and then clears
' IsRecording.
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinStatusBar
Imports System.Math
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Microsoft.Reporting.WinForms
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Dundas.Gauges.WinControl

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Returns _totalSamples. The distance-based program branch of UpdateProgress divides
    ''' Data.Distance by this value to get its progress percentage.
    ''' </summary>
    Private Function _totalRaw() As Double
        Return _totalSamples
    End Function
    '---------------------------------------------------------------------
#End Region    'Variable Declarations region end

#Region "Timer Execution"

    ''' <summary>
    ''' Called on each tick. It returns early through Exit Sub as soon as any end condition fires,
    ''' so later checks on that tick are skipped and TimerTrigger is not cleared at the bottom.
    ''' </summary>
    Private Sub UpdateProgress()
        Try
            Dim inpnumber As Object = Nothing
            Dim inpszNewText As EventArgs = Nothing
            Dim myCurveTempTimer As DateTime
            Dim CurveProgressPercent As Double
            ' One timestamp serves both the elapsed total and the split segment, so the two
            ' advance by the same interval on a tick.
            myCurveTempTimer = DateTime.Now
            ' ElapsedTime grows by the wall-clock gap since the previous tick on every tick,
            ' whether or not the run is paused.
            ElapsedTime += myCurveTempTimer.Subtract(LastTick)
            LastTick = myCurveTempTimer
            ' The split for the current SampleIndex only grows in group mode while the run is
            ' recording, running and not paused. SegmentStart is moved forward only in that case
            ' too.
            If GetGroupModeCheckBox.Checked = True And IsPaused = False And IsRecording = True And IsRunning = True Then
                _splitTimes(SampleIndex) += myCurveTempTimer.Subtract(SegmentStart)
                SegmentStart = myCurveTempTimer
            End If
            ' Runs before any end check, so the displays refresh even on a tick that ends the run.
            UpdateDisplays()
            ' On this tab the limits are tested in a fixed order: time, distance, speed, work,
            ' heart rate. Several boxes can be checked at once; each later percentage overwrites
            ' the progress bar. The first limit reached ends the run.
            If GetTabControl.ActiveTab.Key = NameLookup.Lookup(-1736382173) Then
                If chkboxTime.CheckState = CheckState.Checked Then

                    ' Percentage of the entered duration already used. Example: 90 s elapsed of a
                    ' 300 s limit gives 30.
                    CurveProgressPercent = Format(Data.ElapsedSeconds / ParseDuration2(txtboxTime.Text) * 100, NameLookup.Lookup(-1736386595))

                    ' NaN never equals itself with =, so NaN is detected by comparing string
                    ' forms. A NaN percentage is handled the same way as a reached limit.
                    If CurveProgressPercent.ToString = Double.NaN.ToString Then

                        ' With IsCommReady set, the run is handed to StartPolling instead of being
                        ' stopped. Otherwise SaveResults runs after IsRunning is cleared and
                        ' before IsRecording is cleared.
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    Else
                        ' Values above 100 are not written, which keeps the progress bar in range
                        ' once the limit is passed but before the end check fires.
                        If CurveProgressPercent <= 100 Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                        End If
                    End If
                    ' The bar is set to 100 explicitly, because the guard above skips any
                    ' percentage over 100.
                    If Data.ElapsedSeconds >= ParseDuration2(txtboxTime.Text) Then

                        UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    End If
                    'check for end condition
                End If
                '******************
                If chkboxDist.CheckState = CheckState.Checked Then

                    ' Distance progress is the GetGauge2 reading over the editor's Value, while
                    ' the end check below reads the editor's Text.
                    CurveProgressPercent = Format(GetGauge2.NumericIndicators(NameLookup.Lookup(-1736382619)).Value / GetNumericEditor1.Value * 100, NameLookup.Lookup(-1736386595))

                    If CurveProgressPercent.ToString = Double.NaN.ToString Then

                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    Else
                        If CurveProgressPercent <= 100 Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                        End If
                    End If
                    If GetGauge2.NumericIndicators(NameLookup.Lookup(-1736382619)).Value >= CDbl(GetNumericEditor1.Text) Then

                        UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    End If
                    'check for end condition
                End If
                '******************
                If chkboxSpeed.CheckState = CheckState.Checked AndAlso GetGauge4.NumericIndicators(NameLookup.Lookup(-1736382619)).Value >= CDbl(GetNumericEditor2.Text) Then
                    If IsCommReady = True Then
                        StartPolling()
                    Else
                        RefreshTimer.Enabled = False
                        IsRunning = False
                        SaveResults()
                        IsRecording = False
                    End If

                    Exit Sub
                End If
                '******************
                If chkboxWork.CheckState = CheckState.Checked Then

                    ' Work progress is the ledWork reading over GetNumericEditor4. It uses the
                    ' same NaN, clamp and end-condition pattern as time and distance.
                    CurveProgressPercent = Format(ledWork.NumericIndicators(NameLookup.Lookup(-1736382619)).Value / GetNumericEditor4.Value * 100, NameLookup.Lookup(-1736386595))

                    If CurveProgressPercent.ToString = Double.NaN.ToString Then

                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If

                        Exit Sub
                    Else
                        If CurveProgressPercent <= 100 Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                        End If
                    End If

                    If ledWork.NumericIndicators(NameLookup.Lookup(-1736382619)).Value >= CDbl(GetNumericEditor4.Text) Then

                        UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If

                        Exit Sub
                    End If
                    'check for end condition
                End If
                '******************
                If chkboxHR.CheckState = CheckState.Checked AndAlso HeartRateGauge.NumericIndicators(NameLookup.Lookup(-1736382619)).Value >= CDbl(GetNumericEditor3.Text) Then

                    If IsCommReady = True Then
                        StartPolling()
                    Else
                        RefreshTimer.Enabled = False
                        IsRunning = False
                        SaveResults()
                        IsRecording = False
                    End If

                    Exit Sub
                End If
            End If
            '********************
            If GetTabControl.ActiveTab.Key = NameLookup.Lookup(-1736382159) Then
                ' Time-based program: progress is Data.WholeSeconds over _totalTime.
                If _isTimeBased = True Then
                    ' Example: 45 whole seconds of a 180 s program gives 25.
                    CurveProgressPercent = Format(Data.WholeSeconds / _totalTime * 100, NameLookup.Lookup(-1736386595))
                    ' Series 1 is rebuilt every tick as a two-point horizontal line at the left
                    ' axis maximum, from x = 0 to Data.ElapsedMinutes.
                    GetChart.Series(1).Clear()
                    GetChart.Series(1).Add(0.0, GetChart.Chart.Axes.Left.MaxYValue)
                    GetChart.Series(1).Add(CDbl(Data.ElapsedMinutes), GetChart.Chart.Axes.Left.MaxYValue)

                    If CurveProgressPercent.ToString = Double.NaN.ToString Then
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    Else
                        If CurveProgressPercent <= 100 Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                        End If
                    End If

                    ' PrimaryTotal is the cumulative end of the current segment. Example:
                    ' durations 60 and 120 give 60, then 180. At most one segment is advanced per
                    ' tick, even if Data.ElapsedSeconds passes several ends.
                    If PrimaryTotal <= Data.ElapsedSeconds Then
                        ' Reaching the end of the last stage, the one at the upper bound of
                        ' PrimaryValues, finishes the run instead of advancing.
                        If CurrentIndex = UBound(PrimaryValues, 1) Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                            ' The alarm is only ever started after 3 whole seconds, so the stop
                            ' here uses the same condition.
                            If AudioEnabled And Data.WholeSeconds > 3 Then
                                My.Computer.Audio.Stop()
                                NegStateWavPlayerActiveFlag = False
                            End If
                            If IsCommReady = True Then
                                ' This path, unlike the limit checks, clears TimerTrigger and
                                ' calls DisableTimer before handing over to StartPolling.
                                TimerTrigger = False
                                DisableTimer()
                                StartPolling()
                            Else
                                RefreshTimer.Enabled = False
                                IsRunning = False
                                SaveResults()
                                IsRecording = False
                            End If
                            Exit Sub
                        End If
                        ' Advances exactly one stage. The label shows the one-based stage number,
                        ' so index 2 displays "3".
                        CurrentIndex = CurrentIndex + 1
                        lblStageNumber.Text = CStr(CurrentIndex + 1)
                        lblStageTimeDist.Text = FormatDuration(CLng(PrimaryValues(CurrentIndex)))
                        lblStageSpeed.Text = Format(LabelValues(CurrentIndex), NameLookup.Lookup(-1736386595))
                        lblStageCommand.Text = Labels(CurrentIndex)
                        ' TargetSpeed takes the rounded value, so it matches the target text in
                        ' lblStageSpeed.
                        Data.TargetSpeed = CSng(Format(LabelValues(CurrentIndex), NameLookup.Lookup(-1736386595)))
                        UpdateSpeedGauge()
                        ' Moves the boundary to the end of the new stage, which
                        ' lblNextStageTimeDist then shows as a formatted time.
                        PrimaryTotal = CSng(PrimaryTotal + PrimaryValues(CurrentIndex))
                        lblNextStageTimeDist.Text = FormatDuration(CLng(PrimaryTotal))
                        ' Announces the stage change after all labels and the target have been
                        ' updated.
                        PlaySelectedSound()
                    End If
                Else
                    ' Distance-based program: progress is Data.Distance over _totalRaw, and the marker
                    ' line ends at Data.Distance.
                    CurveProgressPercent = Format(Data.Distance / _totalRaw * 100, NameLookup.Lookup(-1736386595))
                    GetChart.Series(1).Clear()
                    GetChart.Series(1).Add(0.0, GetChart.Chart.Axes.Left.MaxYValue)
                    ' The chart marker here ends at the distance covered, not at elapsed minutes.
                    GetChart.Series(1).Add(CDbl(Data.Distance), GetChart.Chart.Axes.Left.MaxYValue)

                    If CurveProgressPercent.ToString = Double.NaN.ToString Then
                        If IsCommReady = True Then
                            StartPolling()
                        Else
                            RefreshTimer.Enabled = False
                            IsRunning = False
                            SaveResults()
                            IsRecording = False
                        End If
                        Exit Sub
                    Else
                        If CurveProgressPercent <= 100 Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                        End If
                    End If

                    ' RawValue holds the cumulative distance at which the current stage ends. Like
                    ' the time branch, it advances at most one stage per tick.
                    If RawValue <= Data.Distance Then
                        If CurrentIndex = UBound(RawValues, 1) Then
                            UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                            ' Unlike the time branch, the alarm is stopped here whatever the
                            ' elapsed seconds.
                            If AudioEnabled = True Then
                                My.Computer.Audio.Stop()
                                NegStateWavPlayerActiveFlag = False
                            End If
                            If IsCommReady = True Then
                                TimerTrigger = False
                                DisableTimer()
                                StartPolling()
                            Else
                                RefreshTimer.Enabled = False
                                IsRunning = False
                                SaveResults()
                                IsRecording = False
                            End If
                            Exit Sub
                        End If
                        CurrentIndex = CurrentIndex + 1
                        lblStageNumber.Text = CStr(CurrentIndex + 1)
                        lblStageTimeDist.Text = Format(RawValues(CurrentIndex), NameLookup.Lookup(-1736389706))
                        lblStageSpeed.Text = Format(LabelValues(CurrentIndex), NameLookup.Lookup(-1736386595))
                        lblStageCommand.Text = Labels(CurrentIndex)
                        ' The new stage's rounded value is written to Data.Speed before the speed
                        ' gauge is refreshed.
                        Data.Speed = CSng(Format(LabelValues(CurrentIndex), NameLookup.Lookup(-1736386595)))
                        UpdateSpeedGauge()
                        ' The running total is rounded to the display format at each step, so it
                        ' matches lblNextStageTimeDist.
                        RawValue = CSng(Format(RawValue + RawValues(CurrentIndex), NameLookup.Lookup(-1736389706)))
                        lblNextStageTimeDist.Text = Format(RawValue, NameLookup.Lookup(-1736389706))
                        PlaySelectedSound()
                    End If
                End If

                ' The flag stops the looping alarm from being restarted on every tick. The alarm
                ' starts only once Data.WholeSeconds is above 3.
                If AudioEnabled AndAlso (IsBelowTarget And Not NegStateWavPlayerActiveFlag And Data.WholeSeconds > 3) Then
                    ' This first check runs before the below-target state is recomputed for this
                    ' tick.
                    My.Computer.Audio.Play(AudioResources.AlarmSound, AudioPlayMode.BackgroundLoop)
                    NegStateWavPlayerActiveFlag = True
                End If

                ' Deviation is measured against the target parsed back from lblStageSpeed, so it uses
                ' the rounded, displayed value. Example: 9.5 against 10 gives -0.5.
                GetDeviationGauge.LinearGauges(NameLookup.Lookup(-1736383311)).Pointers(NameLookup.Lookup(-1736383311)).Value = GetGauge4.NumericIndicators(NameLookup.Lookup(-1736382619)).Value - CDbl(lblStageSpeed.Text)
                GetDeviationGauge.NumericIndicators(NameLookup.Lookup(-1736383123)).Value = GetGauge4.NumericIndicators(NameLookup.Lookup(-1736382619)).Value - CDbl(lblStageSpeed.Text)

                ' The state indicator only flips when the difference crosses zero against the
                ' stored IsBelowTarget. A difference of exactly 0 changes nothing, so a reading of
                ' 10 against a target of 10 keeps the previous state.
                If GetGauge4.NumericIndicators(NameLookup.Lookup(-1736382619)).Value - CDbl(lblStageSpeed.Text) < 0 And Not IsBelowTarget Then
                    GetDeviationGauge.StateIndicators(NameLookup.Lookup(-1736383155)).Value = -0.01
                    GetDeviationGauge.Refresh()
                    ' Entering the below-target state starts the looping alarm only after 3 whole
                    ' seconds. The flag records that the alarm is playing.
                    If AudioEnabled And Data.WholeSeconds > 3 Then
                        My.Computer.Audio.Play(AudioResources.AlarmSound, AudioPlayMode.BackgroundLoop)
                        NegStateWavPlayerActiveFlag = True
                    End If
                    IsBelowTarget = True
                ElseIf GetGauge4.NumericIndicators(NameLookup.Lookup(-1736382619)).Value - CDbl(lblStageSpeed.Text) > 0 And IsBelowTarget Then
                    GetDeviationGauge.StateIndicators(NameLookup.Lookup(-1736383155)).Value = 0.01
                    GetDeviationGauge.Refresh()
                    ' Stopping does not depend on Data.WholeSeconds, unlike starting.
                    If AudioEnabled = True Then
                        My.Computer.Audio.Stop()
                        NegStateWavPlayerActiveFlag = False
                    End If
                    IsBelowTarget = False
                End If

                ' Checked again after the state update, so the alarm plays on any tick that ends
                ' below target with Data.WholeSeconds above 3.
                If AudioEnabled = True Then
                    If IsBelowTarget And Not NegStateWavPlayerActiveFlag And Data.WholeSeconds > 3 Then
                        My.Computer.Audio.Play(AudioResources.AlarmSound, AudioPlayMode.BackgroundLoop)
                        NegStateWavPlayerActiveFlag = True
                    End If
                End If
            ElseIf GetTabControl.ActiveTab.Key = NameLookup.Lookup(-1736382195) Then
                ' Here progress is Data.ElapsedSeconds over TotalValue.
                CurveProgressPercent = Format(Data.ElapsedSeconds / TotalValue * 100, NameLookup.Lookup(-1736386595))

                If CurveProgressPercent.ToString = Double.NaN.ToString Then
                    If IsCommReady = True Then
                        StartPolling()
                    Else
                        RefreshTimer.Enabled = False
                        IsRunning = False
                        SaveResults()
                        IsRecording = False
                    End If
                    Exit Sub
                Else
                    If CurveProgressPercent <= 100 Then
                        UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = CurveProgressPercent
                    End If
                End If

                ' The run ends once Data.ElapsedSeconds reaches the last entry of PrimaryWeights. Before
                ' it ends, the gauges get a final difference against SecondaryWeights at
                ' CurrentIndex.
                If PrimaryWeights(UBound(PrimaryWeights, 1)) <= Data.ElapsedSeconds Then
                    ' Example: a distance of 1200 against a SecondaryWeights entry of 1250 gives
                    ' -50 on the pointer, the state indicator and the readout.
                    GetGauge1.LinearGauges(NameLookup.Lookup(-1736383311)).Pointers(NameLookup.Lookup(-1736383311)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                    GetGauge1.StateIndicators(NameLookup.Lookup(-1736383155)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                    ' GetGaugePaceDist shows the SecondaryWeights entry itself, not the
                    ' difference.
                    GetGaugePaceDist.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = SecondaryWeights(CurrentIndex)
                    GetGauge1.NumericIndicators(NameLookup.Lookup(-1736383123)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                    UltraStatusBar1.Panels(NameLookup.Lookup(-1736391751)).ProgressBarInfo.Value = 100
                    If AudioEnabled = True Then
                        My.Computer.Audio.Stop()
                        NegStateWavPlayerActiveFlag = False
                    End If
                    If IsCommReady = True Then
                        StartPolling()
                    Else
                        RefreshTimer.Enabled = False
                        IsRunning = False
                        SaveResults()
                        IsRecording = False
                    End If
                    Exit Sub
                End If
            End If

            ' TimerTrigger is only cleared when the tick completes without an end condition or an
            ' exception.
            TimerTrigger = False
            '*********************************************************************
        Catch ex As Exception
            ' Any failure during the tick is reported with its message and stack trace. The rest
            ' of that tick's updates are skipped.
            _errorLogger.ShowExceptionMsg(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

#End Region

End Class
