' Turns data from a serial device, or from a timer-driven random simulation, into live readings,
' gauge values, chart points and result rows on the curve form. OnCommEvent2 passes each received
' byte array to ProcessReceivedData. That method joins it to any tail left in _pendingBytes, looks
' for a marker byte and reads the byte after it to choose between a sixteen-byte data frame and a
' short device reply. An incomplete tail is kept for the next call. Both the serial path and
' OnTimerElapsed2 share running state: PreviousTimeSeconds turns the last elapsed time into a time
' step, MaxValue and Baseline accumulate distance and work, and LastReading stops a row for a time
' not past the previous sample. The remaining handlers select text on entry, move focus, commit
' edits to the database, show help and switch the audio alarm.
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinTabControl
Imports Microsoft.VisualBasic.DateAndTime
Imports Dundas.Gauges.WinControl

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "New OUtput Variables"
    ''' <summary>
    ''' Returns _isDisplayActive; ProcessReceivedData calls UpdateProgress only while this is True.
    ''' </summary>
    Private Function ProgressEnabled() As Boolean
        Return _isDisplayActive
    End Function
#End Region

#End Region

#Region "Windows APIs"

#End Region

#Region "Scripting APIs"

#End Region

#Region "Serial Port"
#Region "Serial Port Setup"
    ''' <summary>
    ''' Parses one received chunk e together with any leftover bytes in _pendingBytes. A data frame
    ''' runs from the marker at _parseIndex to _parseIndex+15: a selector byte, then four readings
    ''' each made of an integer byte and a two-byte fraction, then a heart-rate byte. Bytes that are
    ''' not the marker are passed over one at a time. On an exception the error is logged and the
    ''' method returns, leaving _pendingBytes as it stood at the failure.
    ''' </summary>
    Private Sub ProcessReceivedData(ByVal e() As Byte)
        ' These hold the values decoded from one frame. speedValue stays unconverted for the
        ' distance step, while Data.Speed gets the converted speed.
        Dim leadingValue, speedValue, trailingValue, distanceStep As Single
        Try
            'Create a string SentByte
            Dim SentByte As String = Nothing
            ' mybyte is a class field and is reused below as scratch space when an incomplete tail
            ' is cropped.
            mybyte = e

            ' Returns only when there is neither new data nor a leftover tail. Otherwise a
            ' leftover tail is extended with the new chunk; for example, a 6-byte tail and a
            ' 12-byte chunk become 18 bytes, with the chunk starting at index 6.
            If mybyte Is Nothing And _pendingBytes Is Nothing Then
                Exit Sub
            End If
            If ProgressEnabled Then
                UpdateProgress()
            End If
            ' combine the previous buffer and the current one
            If _pendingBytes Is Nothing = False Then
                '_pendingBytes = previous buffer, or array that contains some of the last message
                'mybyte = current buffer, or array that contains the rest
                _bufferOffset = UBound(_pendingBytes) + 1
                ' - Resize the arrays
                ReDim Preserve _pendingBytes(UBound(_pendingBytes) + UBound(mybyte) + 1)
                ' - Copy the mybyte to the end of the _pendingBytes
                System.Array.Copy(mybyte, 0, _pendingBytes, _bufferOffset, UBound(mybyte) + 1)
            Else
                ' With no leftover, the new chunk is used as the working buffer as it is.
                _pendingBytes = Nothing
                _pendingBytes = mybyte
            End If
            'Put the byte into the string
            For _parseIndex = 0 To UBound(_pendingBytes)
                ' Byte.ToString gives the decimal text of the byte (65 becomes "65"), so both the
                ' marker and the selector are matched as text against looked-up strings.
                SentByte = _pendingBytes(_parseIndex).ToString
                Select Case SentByte
                    Case StringTable.Lookup(-1736395426)    'sensor starting position
                        ' The selector needs one more byte. If the marker is the last byte, the
                        ' Else branch keeps it for the next chunk.
                        If _parseIndex + 1 <= UBound(_pendingBytes) Then
                            ' sentbyte (2) comes in the next index of the array
                            Dim SentByte2 As String = _pendingBytes(_parseIndex + 1).ToString
                            ' Only this selector starts a data frame. Every other selector falls
                            ' through to the short replies handled below.
                            If SentByte2 = StringTable.Lookup(-1736377807) Then
                                ' Fewer than 16 bytes from the marker onward means a partial
                                ' frame. It is kept for the next call instead of being read past
                                ' the end of the array.
                                If _parseIndex + 15 <= UBound(_pendingBytes) Then
                                    ' _frameCounter is reused throughout as a scratch 16-bit value
                                    ' for each fraction and for the seconds.
                                    _frameCounter = 0
                                    ' Fractions arrive high byte first: bytes 0x01 and 0x2C give
                                    ' (1 << 8) Or 44 = 300.
                                    _frameCounter = _pendingBytes(_parseIndex + 3)
                                    _frameCounter = _frameCounter << 8
                                    _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 4)
                                    ' The reading's text is the integer byte, then a separator
                                    ' chosen by whether the fraction is below 10, below 100 or
                                    ' larger, then the fraction digits. CSng and Format turn that
                                    ' text back into a number.
                                    If _frameCounter < &HA Then
                                        leadingValue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString + StringTable.Lookup(-1736395483) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    ElseIf _frameCounter < &H64 Then
                                        leadingValue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString + StringTable.Lookup(-1736395458) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    Else
                                        leadingValue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString + StringTable.Lookup(-1736395594) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    End If
                                    _frameCounter = 0
                                    ' Speed uses the same scheme with the integer byte at +5 and
                                    ' the fraction at +6 and +7, without Format.
                                    _frameCounter = _pendingBytes(_parseIndex + 6)
                                    _frameCounter = _frameCounter << 8
                                    _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 7)
                                    If _frameCounter < &HA Then
                                        speedValue = CSng(_pendingBytes(_parseIndex + 5).ToString + StringTable.Lookup(-1736395483) + _frameCounter.ToString)
                                    ElseIf _frameCounter < &H64 Then
                                        speedValue = CSng(_pendingBytes(_parseIndex + 5).ToString + StringTable.Lookup(-1736395458) + _frameCounter.ToString)
                                    Else
                                        speedValue = CSng(_pendingBytes(_parseIndex + 5).ToString + StringTable.Lookup(-1736395594) + _frameCounter.ToString)
                                    End If
                                    'Secs
                                    _frameCounter = 0
                                    ' Elapsed seconds use +8 and +9 as a 16-bit whole part, and
                                    ' +10 and +11 as a 16-bit fraction held in _frameErrorCount.
                                    _frameErrorCount = 0
                                    _frameCounter = _pendingBytes(_parseIndex + 8)
                                    _frameCounter = _frameCounter << 8
                                    _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 9)
                                    _frameErrorCount = _pendingBytes(_parseIndex + 10)
                                    _frameErrorCount = _frameErrorCount << 8
                                    _frameErrorCount = _frameErrorCount Or _pendingBytes(_parseIndex + 11)
                                    ' Data.WholeSeconds keeps only the whole seconds. The group-mode row
                                    ' below stores this as its time, while the primary row stores
                                    ' Data.ElapsedSeconds with the fraction.
                                    Data.WholeSeconds = _frameCounter
                                    ' The same three-way separator choice builds
                                    ' Data.ElapsedSeconds from the whole seconds and the fraction.
                                    If _frameErrorCount < &HA Then
                                        Data.ElapsedSeconds = Format(CSng(_frameCounter.ToString + StringTable.Lookup(-1736395483) + _frameErrorCount.ToString), StringTable.Lookup(-1736394014))
                                        ' The "0 & 0 &" text becomes, for example, "007" for 7,
                                        ' and CSng reads that back as 7. In all three branches,
                                        ' therefore, Data.Unit ends up with the fraction's plain
                                        ' value.
                                        Data.Unit = Format(CSng(0 & 0 & CUInt(_frameErrorCount)), StringTable.Lookup(-1736382026))
                                    ElseIf _frameErrorCount < &H64 Then
                                        Data.ElapsedSeconds = Format(CSng(_frameCounter.ToString + StringTable.Lookup(-1736395458) + _frameErrorCount.ToString), StringTable.Lookup(-1736394014))
                                        Data.Unit = Format(CSng(0 & CUInt(_frameErrorCount)), StringTable.Lookup(-1736382026))
                                    Else
                                        Data.ElapsedSeconds = Format(CSng(_frameCounter.ToString + StringTable.Lookup(-1736395594) + _frameErrorCount.ToString), StringTable.Lookup(-1736394014))
                                        Data.Unit = CUInt(_frameErrorCount)
                                    End If
                                    ' The display time is built only from the whole seconds in
                                    ' bytes +8 and +9.
                                    Data.TimeText = Me.FormatDuration(CLng(_frameCounter.ToString))
                                    _frameCounter = 0
                                    ' The last reading takes its integer byte from +12 and its
                                    ' fraction from +13 and +14. Byte +15, read next, completes
                                    ' the 16-byte frame.
                                    _frameCounter = _pendingBytes(_parseIndex + 13)
                                    _frameCounter = _frameCounter << 8
                                    _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 14)
                                    If _frameCounter < &HA Then
                                        trailingValue = Format(CSng(_pendingBytes(_parseIndex + 12).ToString + StringTable.Lookup(-1736395483) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    ElseIf _frameCounter < &H64 Then
                                        trailingValue = Format(CSng(_pendingBytes(_parseIndex + 12).ToString + StringTable.Lookup(-1736395458) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    Else
                                        trailingValue = Format(CSng(_pendingBytes(_parseIndex + 12).ToString + StringTable.Lookup(-1736395594) + _frameCounter.ToString), StringTable.Lookup(-1736395477))
                                    End If
                                    'HeartRate
                                    Data.HeartRate = CInt(_pendingBytes(_parseIndex + 15).ToString)
                                    ' Data.Speed is unit-converted, while the distance step below
                                    ' multiplies the raw speedValue.
                                    Data.Speed = ConfigureUnitsSpeed(speedValue)
                                    ' PeakValue snapshots the running distance before this frame's
                                    ' step is added.
                                    PeakValue = MaxValue
                                    ' At this point PreviousTimeSeconds still holds the previous
                                    ' frame's elapsed time, so this line turns it into the step
                                    ' since that frame; for example, 12.5 after 12.0 gives 0.5.
                                    PreviousTimeSeconds = Data.ElapsedSeconds - PreviousTimeSeconds
                                    ' Speed 6.0 over a 0.5 step gives 3.0. That amount is
                                    ' converted by ConfigureUnitsDistance and added to the running
                                    ' total in MaxValue.
                                    distanceStep = speedValue * PreviousTimeSeconds
                                    MaxValue = PeakValue + ConfigureUnitsDistance(distanceStep)
                                    Data.Distance = MaxValue
                                    ' UpdateMets runs before the calorie step, which reads
                                    ' Data.Mets; the rows record Data.Mets as METs.
                                    UpdateMets()
                                    ' METs times 3.5 times body mass in kilograms (the weight
                                    ' converted to pounds, then times 0.4536), divided by 200,
                                    ' gives a per-minute figure. Dividing by 60 and multiplying by
                                    ' the step gives this frame's share. For example, 8 METs, 70
                                    ' kg and 0.5 s give 8*3.5*70/200 = 9.8, then 9.8/60 ≈ 0.163,
                                    ' then × 0.5 ≈ 0.082.
                                    CaloriesPerSample = Data.Mets * 3.5 * (ConfigureUnitsWeightToPoundsFrom(GetWeightEditor.Value) * 0.4536) / 200 / 60 * PreviousTimeSeconds
                                    ' Baseline accumulates the converted work across frames and is
                                    ' shown as Data.Work.
                                    Baseline = Baseline + ConfigureUnitsWorkFromCaloriesTo(CaloriesPerSample)
                                    Data.Work = Baseline
                                    ' Group-mode time values and totals advance only while the
                                    ' session is running and recording and is not paused.
                                    If GetGroupModeCheckBox.Checked And Not IsPaused And IsRecording And IsRunning Then
                                        UpdateTimeValues()
                                        AccumulateTotals()
                                    End If
                                    ' Storing this frame's elapsed time lets the next frame's
                                    ' subtraction yield its own step.
                                    PreviousTimeSeconds = Data.ElapsedSeconds
                                    'Record every row in the OutputTable
                                    If IsRecording And IsRunning And LastReading < Data.ElapsedSeconds And Not IsPaused Then
                                        Dim dr As CurveDBDataSet.DataResultsRow
                                        dr = _activeDataRow.NewDataResultsRow()
                                        dr.DataResultsID = DataResultsId
                                        dr.LoggedInUserID = LoggedInUserId
                                        dr.Speed = Data.Speed
                                        dr.Time = Data.ElapsedSeconds
                                        dr.Pace = Data.Pace
                                        dr.METs = Data.Mets
                                        dr.Work = Data.Work
                                        dr.Distance = Data.Distance
                                        dr.HeartRate = Data.HeartRate
                                        ' TargetSpeed is recorded only while the tab with the
                                        ' looked-up key is active; on any other tab the row stores
                                        ' 0.
                                        If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382159) Then
                                            dr.TargetSpeed = Data.TargetSpeed
                                        Else
                                            dr.TargetSpeed = 0
                                        End If
                                        _activeDataRow.Rows.Add(dr)
                                        ' In group mode a second row goes under
                                        ' SecondaryDataResultsId for the same frame. Its speed is
                                        ' Data.Speed passed through Format, and its work and
                                        ' distance come from _curveItems(SampleIndex), not from
                                        ' the totals above.
                                        If GetGroupModeCheckBox.Checked Then
                                            dr = _activeDataRow.NewDataResultsRow()
                                            dr.DataResultsID = SecondaryDataResultsId
                                            dr.LoggedInUserID = LoggedInUserId
                                            dr.Time = Data.WholeSeconds
                                            ' Format with a looked-up pattern reshapes the speed
                                            ' stored in _curveItems(SampleIndex), and the row
                                            ' takes that formatted value rather than Data.Speed
                                            ' directly.
                                            _curveItems(SampleIndex).Speed = Format(Data.Speed, StringTable.Lookup(-1736386595))
                                            dr.Speed = _curveItems(SampleIndex).Speed
                                            _curveItems(SampleIndex).Pace = Data.Pace
                                            dr.Pace = Data.Pace
                                            _curveItems(SampleIndex).Mets = Data.Mets
                                            dr.METs = _curveItems(SampleIndex).Mets
                                            dr.Work = _curveItems(SampleIndex).Work
                                            dr.Distance = _curveItems(SampleIndex).Distance
                                            dr.HeartRate = Data.HeartRate
                                            If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382159) Then
                                                dr.TargetSpeed = Data.TargetSpeed
                                            Else
                                                dr.TargetSpeed = 0
                                            End If
                                            _activeDataRow.Rows.Add(dr)
                                        End If
                                        ' MeanB grows by WorkIncrement once for each recorded
                                        ' frame, whether or not group mode is on.
                                        MeanB = MeanB + WorkIncrement
                                    End If
                                    ' At most one chart point is added per frame. If
                                    ' ElapsedSecondsCounter lags behind the elapsed seconds, it
                                    ' catches up by one second per frame rather than all at once.
                                    If ElapsedSecondsCounter < ElapsedTime.TotalSeconds Then
                                        AddChartPoints(ResultChart)
                                        ElapsedSecondsCounter = ElapsedSecondsCounter + 1
                                    End If
                                    If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382195) Then
                                        ' Once elapsed seconds reach PrimaryWeights(CurrentIndex),
                                        ' the gauges show distance minus
                                        ' SecondaryWeights(CurrentIndex) and the index advances.
                                        ' It stops at the last index, so neither array is read
                                        ' past its end.
                                        If Data.ElapsedSeconds >= PrimaryWeights(CurrentIndex) And CurrentIndex < PrimaryWeights.Length - 1 Then
                                            GetGauge1.LinearGauges(StringTable.Lookup(-1736383311)).Pointers(StringTable.Lookup(-1736383311)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                                            GetGaugePaceDist.NumericIndicators(StringTable.Lookup(-1736382619)).Value = SecondaryWeights(CurrentIndex)
                                            GetGauge1.NumericIndicators(StringTable.Lookup(-1736383123)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                                            CurrentIndex = CurrentIndex + 1
                                        End If
                                    End If
                                    ' This is set for every decoded frame, recorded or not, so the
                                    ' row check always compares against the previous frame.
                                    LastReading = Data.ElapsedSeconds
                                    ' Adding 15 here, plus the For loop's own step of 1, moves the
                                    ' scan to the first byte after this 16-byte frame.
                                    _parseIndex = _parseIndex + 15  'added to verify if it speeds up the serial port
                                Else
                                    ' *** NEW FEATURE in in case the buffer is incomplete we crop it.
                                    ' *** to have the remainder at the beginning of the loop again and
                                    ' *** complete it with the next sent buffer.
                                    ' Crop the incomplete buffer
                                    ReDim mybyte(UBound(_pendingBytes) - _parseIndex)
                                    ' For example, a marker at index 10 in a 20-byte buffer keeps
                                    ' bytes 10 to 19 as a 10-byte array, and the next chunk is
                                    ' appended after them.
                                    System.Array.Copy(_pendingBytes, _parseIndex, mybyte, 0, UBound(mybyte) + 1)
                                    _pendingBytes = Nothing
                                    _pendingBytes = mybyte
                                    ' Parsing resumes at the kept header, index 0.
                                    _parseIndex = 0
                                    ' Exit the for loop
                                    Exit For
                                    ' *** END NEW FEATURE.
                                End If
                            Else
                                ' A selector matching none of these cases is ignored, and the scan
                                ' goes on at the selector byte itself as a possible new marker.
                                Select Case SentByte2
                                    Case StringTable.Lookup(-1736393997)    'brake position
                                        ' Each brake reply raises its own trigger flag. The first
                                        ' two also write back a one-character acknowledgement
                                        ' built from the matching code.
                                        BrakeACKTrigger1 = True
                                        GetCommControl.Output = RTrim(Chr(BrakeAckCode1))
                                    Case StringTable.Lookup(-1736378703)    'brake position
                                        BrakeACKTrigger2 = True
                                        GetCommControl.Output = RTrim(Chr(BrakeAckCode2))
                                    Case StringTable.Lookup(-1736393989)    'brake NAK
                                        BrakeACKTrigger3 = True
                                    Case StringTable.Lookup(-1736395515)    'Get Device Characteristics response
                                        ACKTrigger = True
                                        ' Only the first such reply while stopped starts a run. A
                                        ' recording in progress is saved first, then IsRunning is
                                        ' set and the display refreshed.
                                        If IsRunning = False Then
                                            If IsRecording Then
                                                SaveCurrentResult()
                                            End If
                                            IsRunning = True
                                            RefreshDisplay()
                                            ' If GetButton2 is already disabled, the method
                                            ' returns here and the remaining bytes of this buffer
                                            ' are dropped unparsed.
                                            If GetButton2.Enabled Then
                                                GetButton2.Enabled = False
                                            Else
                                                _pendingBytes = Nothing
                                                Exit Sub
                                            End If
                                        End If
                                        ' Skipping the selector byte here, plus the loop step,
                                        ' resumes the scan two bytes after the marker.
                                        _parseIndex = _parseIndex + 1
                                    Case StringTable.Lookup(-1736395507)  'resume after standby
                                        ACKTrigger = True
                                        _parseIndex = _parseIndex + 1
                                        ' The rest of this chunk and any leftover are dropped, and
                                        ' both buffer counts on the port control are set to zero.
                                        ' A running session is stopped and saved before the method
                                        ' returns.
                                        _pendingBytes = Nothing
                                        GetCommControl.InBufferCount = 0
                                        GetCommControl.OutBufferCount = 0
                                        If IsRunning = True Then   'to restart the timer
                                            IsRunning = False
                                            SaveResults()
                                        End If
                                        Exit Sub
                                    Case StringTable.Lookup(-1736394045)    'Data rate for timer data response
                                        DataRateACKTrigger1 = True
                                        _parseIndex = _parseIndex + 1
                                    Case StringTable.Lookup(-1736394037)    'Data rate for my data response
                                        DataRateACKTrigger2 = True
                                        _parseIndex = _parseIndex + 1
                                    Case StringTable.Lookup(-1736394030)    'NAK error
                                        ' Two different selectors set this same flag.
                                        BrakeNAK_ErrorTrigger = True
                                        _parseIndex = _parseIndex + 1
                                    Case StringTable.Lookup(-1736394023)    'NAK error
                                        BrakeNAK_ErrorTrigger = True
                                        _parseIndex = _parseIndex + 1
                                End Select
                            End If
                        Else
                            ' *** NEW FEATURE in in case the buffer is incomplete we crop it.
                            ' *** to have the remainder at the beginning of the loop again and
                            ' *** complete it with the next sent buffer.
                            ' Crop the incomplete buffer
                            ReDim mybyte(UBound(_pendingBytes) - _parseIndex)
                            ' Here the marker was the last byte, so the kept tail is a one-byte
                            ' array holding just the marker.
                            System.Array.Copy(_pendingBytes, _parseIndex, mybyte, 0, UBound(mybyte) + 1)
                            _pendingBytes = Nothing
                            _pendingBytes = mybyte
                            _parseIndex = 0
                            ' Exit the for loop
                            Exit For
                            ' *** END NEW FEATURE.
                        End If
                End Select

            Next

            ' A loop that finishes on its own leaves _parseIndex at Length, because the 15- and
            ' 1-byte skips never pass the buffer's end; the buffer is then cleared. The crop
            ' branches reset the index to 0, so the kept tail survives for the next call.
            If _parseIndex = _pendingBytes.Length Then
                _pendingBytes = Nothing
            End If

        Catch ex As Exception
            ' The error message and stack trace are logged with a looked-up text as the third
            ' argument.
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub


    ''' <summary>
    ''' Nothing happens until IsCommReady is True. Event code 2 reads Input and parses it, code 1
    ''' shows a looked-up message, and codes 3 to 7, like any others, do nothing.
    ''' </summary>
    Private Sub OnCommEvent2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If IsCommReady Then
                Select Case GetCommControl.CommEvent
                    Case 3
                    Case 4
                    Case 5
                    Case 6
                    Case 7
                    Case 1
                        MsgBox(StringTable.Lookup(-1736395647))
                    Case 2
                        ' Whatever Input returns becomes the e argument, which the parser copies
                        ' into mybyte.
                        Me.ProcessReceivedData(GetCommControl.Input)
                End Select
            End If
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

#End Region

#Region "Serial Port Setup textbox Sortcuts"
    ''' <summary>
    ''' Selecting all the text of txtPEDistance on entry lets typing replace the old value.
    ''' </summary>
    Private Sub OnMaskedBoxEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txtPEDistance.SelectAll()
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnAvgClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Delegates to RecalculateSelected; any exception it throws is logged here.
            RecalculateSelected()
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnSecondMaskedBoxEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Same as the handler above, for txtPESpeed.
            txtPESpeed.SelectAll()
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

#End Region

#Region "Serial Port Enter key support textboxes"
    'Setup Tab
    Private Sub OnFocusCheckedControl(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Focus moves to UltraNumericEditor1 only while chkSpeedEnter is checked.
            If chkSpeedEnter.Checked = True Then
                UltraNumericEditor1.Select()
            End If
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub SaveAndCommitEdits(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The order matters: Validate commits the focused control's value, EndEdit pushes the
            ' binding source's pending edit into its row, and only then does Update send the
            ' table's changes to the database.
            Me.Validate()
            DataResultsBindingSource.EndEdit()
            DataResultsTableAdapter.Update(CurveDBDataSet.GetDataResultsTable())
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnFocusCheckedControlAlt(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Behaves exactly like OnFocusCheckedControl.
            If chkSpeedEnter.Checked = True Then
                UltraNumericEditor1.Select()
            End If
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub
#End Region

#End Region

#Region "Timer Functions"

    ''' <summary>
    ''' Simulates a session on each timer tick. Random speed, pace, grade and heart-rate values are
    ''' each held for a random interval. Then the same distance, work, row, chart and gauge steps as
    ''' a decoded serial frame are run, using ElapsedTime instead of decoded seconds.
    ''' </summary>
    Private Sub OnTimerElapsed2(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            Me.UpdateProgress()

            'Speed
            Randomize()
            If ElapsedTime.TotalSeconds > MeanA Then
                ' OffsetX is a speed from 0.1 up to 9.0, held until MeanA. Because Int(5.1*Rnd())
                ' is 0 to 5, MeanA is set 2.1 to 7.1 seconds ahead.
                OffsetX = CSng(8.9 * Rnd() + 0.1)
                MeanA = CSng(Int(5.1 * Rnd()) + 2.1) + ElapsedTime.TotalSeconds
            End If
            If ElapsedTime.TotalSeconds > NextPaceChangeTime Then
                ' RandomPace ranges from 0.1 up to 2.0 and changes again 1.1 to 4.1 seconds later;
                ' RandomGrade below follows the same rule.
                RandomPace = CSng(1.9 * Rnd() + 0.1)
                NextPaceChangeTime = CSng(Int(3.1 * Rnd()) + 1.1) + ElapsedTime.TotalSeconds
            End If
            If ElapsedTime.TotalSeconds > NextGradeChangeTime Then
                RandomGrade = CSng(1.9 * Rnd() + 0.1)
                NextGradeChangeTime = CSng(Int(3.1 * Rnd()) + 1.1) + ElapsedTime.TotalSeconds
            End If
            'HeartRate
            If ElapsedTime.TotalSeconds > NextHeartRateChangeTime Then
                ' Int(31*Rnd()+68) gives a whole heart rate from 68 to 98, held for 1.1 to 4.1
                ' seconds.
                Data.HeartRate = CInt(Int((99 - 68) * Rnd() + 68))
                NextHeartRateChangeTime = CSng(Int(3.1 * Rnd()) + 1.1) + ElapsedTime.TotalSeconds
            End If
            ' The time text is built from whole elapsed seconds, with any fraction dropped by
            ' CLng.
            Data.TimeText = Me.FormatDuration(CLng(ElapsedTime.TotalSeconds))
            ' The three gauge parts show the millisecond part, the seconds part and the formatted
            ' total seconds of ElapsedTime.
            GetGauge6.CircularGauges(StringTable.Lookup(-1736381566)).Pointers(StringTable.Lookup(-1736383311)).Value = ElapsedTime.Milliseconds
            GetGauge6.CircularGauges(StringTable.Lookup(-1736381534)).Pointers(StringTable.Lookup(-1736381517)).Value = ElapsedTime.Seconds
            GetGauge6.NumericIndicators(StringTable.Lookup(-1736387486)).Value = Format(ElapsedTime.TotalSeconds, StringTable.Lookup(-1736389702))
            ' The substrings assume Data.TimeText has two-character fields at positions 0, 3 and 6 and
            ' at least 8 characters. A shorter name throws, and the handler reports it.
            ledTime.NumericIndicators(StringTable.Lookup(-1736382619)).OutOfRangeString = Data.TimeText.Substring(0, 2) & StringTable.Lookup(-1736395594) & Data.TimeText.Substring(3, 2) & StringTable.Lookup(-1736395594) & Data.TimeText.Substring(6, 2)
            ledTime.NumericIndicators(StringTable.Lookup(-1736382619)).Value = 99999999
            ' The timer's elapsed time takes the place of the seconds a data frame would supply.
            Data.ElapsedSeconds = CSng(ElapsedTime.TotalSeconds)
            Data.ElapsedMinutes = CSng(ElapsedTime.TotalMinutes)
            Data.Speed = ConfigureUnitsSpeed(OffsetX)
            PeakValue = MaxValue
            ' PreviousTimeSeconds holds the last tick's elapsed time (set below), so this gives
            ' the step since that tick.
            PreviousTimeSeconds = ElapsedTime.TotalSeconds - PreviousTimeSeconds
            ' As in the serial path, distance uses the raw OffsetX while Data.Speed gets the
            ' converted speed.
            ScaleY = OffsetX * PreviousTimeSeconds
            MaxValue = PeakValue + ConfigureUnitsDistance(ScaleY)
            Data.Distance = MaxValue
            UpdateMets()
            CaloriesPerSample = Data.Mets * 3.5 * (ConfigureUnitsWeightToPoundsFrom(GetWeightEditor.Value) * 0.4536) / 200 / 60 * PreviousTimeSeconds
            Baseline = Baseline + ConfigureUnitsWorkFromCaloriesTo(CaloriesPerSample)
            Data.Work = Baseline
            If GetGroupModeCheckBox.Checked And Not IsPaused And IsRecording And IsRunning Then
                UpdateTimeValues()
                AccumulateTotals()
            End If
            PreviousTimeSeconds = ElapsedTime.TotalSeconds
            'Record the information into the output table
            If IsRecording And IsRunning And LastReading < Data.ElapsedSeconds And Not IsPaused Then
                Dim dr As CurveDBDataSet.DataResultsRow
                dr = _activeDataRow.NewDataResultsRow()
                dr.DataResultsID = DataResultsId
                dr.LoggedInUserID = LoggedInUserId
                dr.Speed = Data.Speed
                dr.Time = Data.ElapsedSeconds
                dr.Work = Data.Work
                dr.Distance = Data.Distance
                dr.Pace = Data.Pace
                dr.METs = Data.Mets
                dr.HeartRate = Data.HeartRate
                If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382159) Then
                    dr.TargetSpeed = Data.TargetSpeed
                Else
                    dr.TargetSpeed = 0
                End If
                _activeDataRow.Rows.Add(dr)
                If GetGroupModeCheckBox.Checked Then
                    dr = _activeDataRow.NewDataResultsRow()
                    dr.DataResultsID = SecondaryDataResultsId
                    dr.LoggedInUserID = LoggedInUserId
                    ' Unlike the serial path, the simulated group row stores the full time from
                    ' Data.ElapsedSeconds and also sets Brake from Data.Index.
                    dr.Time = Data.ElapsedSeconds
                    dr.Brake = Data.Index
                    _curveItems(SampleIndex).Speed = Format(Data.Speed, StringTable.Lookup(-1736386595))
                    dr.Speed = _curveItems(SampleIndex).Speed
                    _curveItems(SampleIndex).Pace = Data.Pace
                    dr.Pace = Data.Pace
                    _curveItems(SampleIndex).Mets = Data.Mets
                    dr.METs = _curveItems(SampleIndex).Mets
                    dr.Work = _curveItems(SampleIndex).Work
                    dr.Distance = _curveItems(SampleIndex).Distance
                    dr.HeartRate = Data.HeartRate
                    If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382159) Then
                        dr.TargetSpeed = Data.TargetSpeed
                    Else
                        dr.TargetSpeed = 0
                    End If
                    _activeDataRow.Rows.Add(dr)
                End If
                ' MeanB grows by WorkIncrement once per recorded tick.
                MeanB = MeanB + WorkIncrement
            End If
            ' As in the serial path, the chart catches up by at most one point per tick.
            If ElapsedSecondsCounter < ElapsedTime.TotalSeconds Then
                AddChartPoints(ResultChart)
                ElapsedSecondsCounter = ElapsedSecondsCounter + 1
            End If
            If GetTabControl.ActiveTab.Key = StringTable.Lookup(-1736382195) Then
                ' The same checkpoint rule as the serial path applies, stopping at the last index
                ' of PrimaryWeights.
                If Data.ElapsedSeconds >= PrimaryWeights(CurrentIndex) And CurrentIndex < PrimaryWeights.Length - 1 Then
                    GetGauge1.LinearGauges(StringTable.Lookup(-1736383311)).Pointers(StringTable.Lookup(-1736383311)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                    GetGaugePaceDist.NumericIndicators(StringTable.Lookup(-1736382619)).Value = SecondaryWeights(CurrentIndex)
                    GetGauge1.NumericIndicators(StringTable.Lookup(-1736383123)).Value = Data.Distance - SecondaryWeights(CurrentIndex)
                    CurrentIndex = CurrentIndex + 1
                End If
            End If
            ' Updated on every tick so the next row check compares against this one.
            LastReading = Data.ElapsedSeconds
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

#End Region

    Private Sub OnHelpKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            ' Only F1 opens the help file named by HelpHints.HelpNamespace for this form; other
            ' keys are ignored.
            If e.KeyCode = Keys.F1 Then

                System.Windows.Forms.Help.ShowHelp(Me, HelpHints.HelpNamespace)
            End If
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnAudioCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Checking the box only sets AudioEnabled. Unchecking it also stops any sound playing
            ' through My.Computer.Audio and clears NegStateWavPlayerActiveFlag.
            If chkLagAlarm.Checked = True Then
                AudioEnabled = True
            Else
                AudioEnabled = False
                My.Computer.Audio.Stop()
                NegStateWavPlayerActiveFlag = False
            End If
        Catch ex As Exception
            _errorLogger.ReportError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub
End Class
