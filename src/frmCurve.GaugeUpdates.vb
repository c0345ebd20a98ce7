' Pushes values from the shared Me.Data object onto several Dundas gauge controls (clock, speed,
' pace, heart rate), drives a looping audio alert while distance is below the current
' SecondaryWeights entry, and rebuilds fixed-size frames from bytes arriving at a comm control.
' The alert state lives in IsBelowTarget and NegStateWavPlayerActiveFlag, so each change fires
' once rather than on every call. Frame parsing keeps partial data in _pendingBytes and
' _parseIndex across events. UpdatePaceDisplay reads the speed from Gauge5's numeric indicator, so
' it shows the current speed only after UpdateSpeedGauge has run. Every method catches its own
' exceptions and logs them through _errorLogger.AppendText, so one failing display does not stop
' the caller.
Imports System.Globalization
Imports Dundas.Gauges.WinControl

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ' Set while the alert sound is looping, reset when it is stopped.

    Private Sub UpdateClockGauges()
        Dim Hours As Long
        Dim Minutes As Long
        Dim Seconds As Long

        Try
            ' For example, WholeSeconds = 3725 gives 1, 2 and 5.
            Hours = CType(Me.Data.WholeSeconds, Long) \ 3600
            Minutes = CType(Me.Data.WholeSeconds - Hours * 3600, Long) \ 60
            ' Seconds is what is left after whole hours and minutes are removed, so for a
            ' non-negative count it stays within 0 to 59.
            Seconds = CType(Me.Data.WholeSeconds - Hours * 3600 - Minutes * 60, Long)

            ' The first pointer shows Data.Unit converted to Double. The second pointer gets
            ' Seconds, and the numeric indicator below gets the raw ElapsedSeconds rather than the
            ' split parts.
            Me.GetGauge6().CircularGauges(NameLookup.Lookup(-1736381566)).Pointers(NameLookup.Lookup(-1736383311)).Value = CDbl(Me.Data.Unit)
            Me.GetGauge6().CircularGauges(NameLookup.Lookup(-1736381534)).Pointers(NameLookup.Lookup(-1736381517)).Value = Seconds
            Me.GetGauge6().NumericIndicators(NameLookup.Lookup(-1736387486)).Value = Me.Data.ElapsedSeconds
            ' When TimeText is Nothing, the LED text keeps whatever it last showed.
            If Not (Me.Data.TimeText Is Nothing) Then
                ' TimeText needs at least 8 characters. The characters at positions 2 and 5 are
                ' replaced. A shorter text throws, which also skips the ElapsedMinutes update.
                Me.ledTime.NumericIndicators(NameLookup.Lookup(-1736382619)).OutOfRangeString = Me.Data.TimeText.Substring(0, 2) & NameLookup.Lookup(-1736395594) & Me.Data.TimeText.Substring(3, 2) & NameLookup.Lookup(-1736395594) & Me.Data.TimeText.Substring(6, 2)
                Me.ledTime.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = 99999999
            End If

            If Me.Data.WholeSeconds > 0 Then
                ' For example, WholeSeconds = 150 gives 2.5. This is left unchanged while WholeSeconds is zero or
                ' negative.
                Me.Data.ElapsedMinutes = (Me.Data.WholeSeconds / 60)
            End If

        Catch exc As System.Exception
            ' The exception is logged and not rethrown, so any assignment after the failing one is
            ' skipped for this call only.
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Data.Speed is written to Gauge5's indicator first and then read back from that indicator for
    ''' the pointer and Gauge4. All three therefore show the value as the indicator stored it, and
    ''' UpdatePaceDisplay reads the same indicator.
    ''' </summary>
    Private Sub UpdateSpeedGauge()
        Try
            Me.GetGauge5().NumericIndicators(NameLookup.Lookup(-1736381471)).Value = Me.Data.Speed
            Me.GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Pointers(NameLookup.Lookup(-1736383311)).Value = (Me.GetGauge5().NumericIndicators(NameLookup.Lookup(-1736381471)).Value)
            Me.GetGauge4().NumericIndicators(NameLookup.Lookup(-1736382619)).Value = Me.GetGauge5().NumericIndicators(NameLookup.Lookup(-1736381471)).Value
        Catch exc As System.Exception
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Turns speed into a pace written as minutes, separator, then two-digit seconds. Ignoring the
    ''' formats, a converted speed of 8 gives 60 / 8 = 7.5, whole part 7, fraction 0.5 × 60 = 30
    ''' seconds, and the parsed result 7.30.
    ''' </summary>
    Private Sub UpdatePaceDisplay()
        Dim PerfPaceSpeedToDisplay As Single = 0
        Dim PerfPaceSpeedToDisplayWhole As String
        Dim PerfPaceSpeedToDisplaySeconds As String = 0
        Dim Str04 As String

        Try
            ' The alert logic runs only while the tab with this key is active. Pace display runs
            ' on every call.
            If Me.GetTabControl().ActiveTab.Key = NameLookup.Lookup(-1736382195) Then

                ' IsBelowTarget makes each crossing act once. If Distance equals the target
                ' exactly, neither branch runs and the previous state stays.
                If (Me.Data.Distance - SecondaryWeights(CurrentIndex)) < 0 And Not IsBelowTarget Then
                    Me.GetGauge1().StateIndicators(NameLookup.Lookup(-1736383155)).Value = -0.1
                    Me.GetGauge1().Refresh()

                    ' The alert waits until WholeSeconds is above 3. The check further down starts it
                    ' later if the athlete is still below target by then.
                    If AudioEnabled And (Me.Data.WholeSeconds > 3) Then
                        My.Computer.Audio.Play(AudioResources.AlertSound(), AudioPlayMode.BackgroundLoop)
                        NegStateWavPlayerActiveFlag = True
                    End If
                    IsBelowTarget = True
                ElseIf Me.Data.Distance - SecondaryWeights(CurrentIndex) > 0 And IsBelowTarget Then
                    Me.GetGauge1().StateIndicators(NameLookup.Lookup(-1736383155)).Value = 0.1
                    Me.GetGauge1().Refresh()
                    If AudioEnabled Then
                        My.Computer.Audio.Stop()
                        NegStateWavPlayerActiveFlag = False
                    End If
                    IsBelowTarget = False
                End If
                ' This catches up a crossing that happened while WholeSeconds was 3 or less.
                ' NegStateWavPlayerActiveFlag stops the loop from being restarted on every call.
                If AudioEnabled AndAlso (IsBelowTarget And Not NegStateWavPlayerActiveFlag And Me.Data.WholeSeconds > 3) Then
                    My.Computer.Audio.Play(AudioResources.AlertSound(), AudioPlayMode.BackgroundLoop)
                    NegStateWavPlayerActiveFlag = True
                End If
            End If

            ' A speed that formats to zero shows a pace of 0 and skips dividing 60 by it.
            ' PerfPaceSpeedToDisplay then stays 0, and that value is recorded as Data.Pace.
            If Format$(Me.GetGauge5().NumericIndicators(NameLookup.Lookup(-1736381471)).Value, NameLookup.Lookup(-1736377440)) = 0 Then
                Me.ledPace.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = 0
            Else

                ' The combo box text selects which conversion supplies the speed that 60 is
                ' divided by.
                If Me.cboPace.Text = NameLookup.Lookup(-1736384559) Then
                    PerfPaceSpeedToDisplay = Format$((60 / (ConfigureUnitsSpeedToMilesPerHrFrom(Format$(Data.Speed, NameLookup.Lookup(-1736386595))))), NameLookup.Lookup(-1736386991))
                Else
                    PerfPaceSpeedToDisplay = Format$((60 / (ConfigureUnitsSpeedToKilometersPerHrFrom(Format$(Data.Speed, NameLookup.Lookup(-1736386595))))), NameLookup.Lookup(-1736386991))
                End If

                ' Int floors the value, and the whole minutes are kept as a String for the
                ' concatenation below.
                PerfPaceSpeedToDisplayWhole = CType(Int(PerfPaceSpeedToDisplay), Integer)

                PerfPaceSpeedToDisplay = Format$(PerfPaceSpeedToDisplay - CType(PerfPaceSpeedToDisplayWhole, Double), NameLookup.Lookup(-1736395586)) '  This gets us only the part after the period.
                ' The fractional minutes are scaled to seconds. For example, 60 / 11.8 ≈ 5.0847
                ' gives a fraction of 0.0847 and Math.Round(5.08) = 5.
                PerfPaceSpeedToDisplaySeconds = CType(Math.Round(PerfPaceSpeedToDisplay * 60), String)

                ' If less than ten, a pad zero is necessary to fill up the slot.
                If PerfPaceSpeedToDisplaySeconds < 10 Then
                    ' The current culture's decimal separator is used so that the CType to Single
                    ' below parses Str04 back in the same culture.
                    Str04 = PerfPaceSpeedToDisplayWhole + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + NameLookup.Lookup(-1736377807) + PerfPaceSpeedToDisplaySeconds
                Else
                    Str04 = PerfPaceSpeedToDisplayWhole + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + PerfPaceSpeedToDisplaySeconds
                End If

                ' The digits after the separator are seconds, not a fraction of a minute: 7.30
                ' means 7 minutes 30 seconds.
                PerfPaceSpeedToDisplay = CType(Str04, Single)

                ' Paces above 99.99 show one decimal instead of two.
                If PerfPaceSpeedToDisplay > 99.99 Then
                    ' No need for precision at the level of a second..
                    Me.ledPace.NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                    Me.ledPace.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = Format$(PerfPaceSpeedToDisplay, NameLookup.Lookup(-1736386991))
                Else
                    Me.ledPace.NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 2
                    Me.ledPace.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = Format$(PerfPaceSpeedToDisplay, NameLookup.Lookup(-1736386991))
                End If

            End If
            '  Finally, record if needed:
            Me.Data.Pace = PerfPaceSpeedToDisplay

        Catch exc As System.Exception
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    Private Sub UpdateHeartRateDisplay()
        Try
            HeartRateGauge.NumericIndicators(NameLookup.Lookup(-1736382619)).Value = Me.Data.HeartRate
        Catch exc As System.Exception
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' CommEvent 1 shows a message box. CommEvent 2 appends the port's input to _pendingBytes and
    ''' scans it for frames, keeping any incomplete tail for the next event.
    ''' </summary>
    Private Sub OnCommEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmpvalue2 As Single
        Dim tmpvalue As Single

        Try
            Select Case Me.GetCommControl().CommEvent
                Case 1
                    MsgBox(NameLookup.Lookup(-1736395647))
                Case 2

                    ' This gets input from the RS232 port directly.
                    mybyte = CType(Me.GetCommControl().Input, Byte())
                    ' The method returns only when there is neither new input nor a kept tail.
                    If mybyte Is Nothing And _pendingBytes Is Nothing Then
                        Exit Sub
                    End If

                    If Not _pendingBytes Is Nothing Then
                        ' Appending example: a kept tail of 3 bytes (UBound 2) plus 5 new bytes
                        ' (UBound 4) gives UBound 7, an 8-byte array, and the new bytes are copied
                        ' starting at offset 3.
                        _bufferOffset = UBound(_pendingBytes) + 1
                        ReDim Preserve _pendingBytes(UBound(_pendingBytes) + UBound(mybyte) + 1)
                        System.Array.Copy(mybyte, 0, _pendingBytes, _bufferOffset, UBound(mybyte) + 1)
                    Else
                        _pendingBytes = Nothing
                        _pendingBytes = mybyte
                    End If

                    ' The bytes are matched by their decimal text. The For end value is evaluated
                    ' once, so when _parseIndex is advanced inside the loop, the loop skips those
                    ' bytes.
                    For _parseIndex = 0 To UBound(_pendingBytes)
                        Dim byteeval As String
                        byteeval = _pendingBytes(_parseIndex).ToString
                        Select Case byteeval
                            Case NameLookup.Lookup(-1736395426)
                                If Not _parseIndex + 1 > UBound(_pendingBytes) Then
                                    Select Case _pendingBytes(_parseIndex + 1).ToString
                                        Case NameLookup.Lookup(-1736377807)
                                            ' A frame of this kind needs 16 bytes from its start
                                            ' byte, so index + 15 must still lie inside the
                                            ' buffer.
                                            If Not _parseIndex + 15 > UBound(_pendingBytes) Then
                                                _frameCounter = 0
                                                _frameCounter = 0
                                                ' Bytes +3 and +4 form a big-endian 16-bit value;
                                                ' for example, 0x01 and 0x2C give 256 + 44 = 300.
                                                ' That value is joined to the text of byte +2 by one
                                                ' of three strings, chosen by whether it is below
                                                ' 10, below 100, or larger, and converted with CSng.
                                                _frameCounter = _pendingBytes(_parseIndex + 3)
                                                _frameCounter = _frameCounter << 8
                                                _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 4)
                                                If _frameCounter < 10 Then
                                                    tmpvalue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString & NameLookup.Lookup(-1736395483) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                Else
                                                    If _frameCounter < 100 Then
                                                        tmpvalue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString & NameLookup.Lookup(-1736395458) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                    Else
                                                        tmpvalue = Format(CSng(_pendingBytes(_parseIndex + 2).ToString & NameLookup.Lookup(-1736395594) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                    End If
                                                End If

                                                _frameCounter = 0
                                                ' The second value repeats the same scheme with
                                                ' bytes +12, +13 and +14.
                                                _frameCounter = _pendingBytes(_parseIndex + 13)
                                                _frameCounter = _frameCounter << 8
                                                _frameCounter = _frameCounter Or _pendingBytes(_parseIndex + 14)

                                                If _frameCounter < 10 Then
                                                    tmpvalue2 = Format(CSng(_pendingBytes(_parseIndex + 12).ToString & NameLookup.Lookup(-1736395483) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                Else
                                                    If _frameCounter < 100 Then
                                                        tmpvalue2 = Format(CSng(_pendingBytes(_parseIndex + 12).ToString & NameLookup.Lookup(-1736395458) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                    Else
                                                        tmpvalue2 = Format(CSng(_pendingBytes(_parseIndex + 12).ToString & NameLookup.Lookup(-1736395594) + _frameCounter.ToString), NameLookup.Lookup(-1736395477))
                                                    End If
                                                End If

                                                ' Adding 15 here and 1 from Next moves past all 16
                                                ' bytes of the frame.
                                                _parseIndex = _parseIndex + 15
                                            Else
                                                ' For an incomplete frame, everything from its start
                                                ' byte to the end is kept as the new _pendingBytes
                                                ' and completed by later input.
                                                ReDim mybyte(UBound(_pendingBytes) - _parseIndex)
                                                Array.Copy(_pendingBytes, _parseIndex, mybyte, 0, UBound(mybyte) + 1)
                                                _pendingBytes = Nothing
                                                _pendingBytes = mybyte
                                                ' Parsing resumes at the kept start byte, index 0.
                                                _parseIndex = 0
                                                Exit For
                                            End If
                                        ' These second-byte values skip only that byte (two bytes
                                        ' in all, counting Next), with no decoding.
                                        Case NameLookup.Lookup(-1736395515)
                                            _parseIndex = _parseIndex + 1
                                        Case NameLookup.Lookup(-1736395507)
                                            _parseIndex = _parseIndex + 1
                                    End Select
                                Else
                                    ' A start byte that is the last byte in the buffer is kept
                                    ' alone until its next byte arrives.
                                    ReDim mybyte(UBound(_pendingBytes) - _parseIndex)
                                    Array.Copy(_pendingBytes, _parseIndex, mybyte, 0, UBound(mybyte) + 1)
                                    _pendingBytes = Nothing
                                    _pendingBytes = mybyte
                                    _parseIndex = 0
                                    Exit For
                                End If
                        End Select
                    Next
                    ' Drop the buffer once every byte in it has been consumed; a kept tail has
                    ' _parseIndex 0.
                    If _parseIndex = _pendingBytes.Length() Then
                        _pendingBytes = Nothing
                    End If
                    Return
            End Select
        Catch exc As System.Exception
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Settings are saved on every tick, and a failure is logged rather than propagated out of the
    ''' timer handler.
    ''' </summary>
    Private Sub OnTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SaveSettings()
        Catch exc As System.Exception
            _errorLogger.AppendText(exc.Message, exc.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

End Class
