' Handles global key presses and the closing of the curve form. The keyboard hook's KeyDown events
' drive function-key shortcuts and a key-fob reader protocol: a semicolon starts capture, the
' following keys build a buffer, and '?' hands that buffer to backgroundWorkerKeyFob. The capture
' state lives in _isCapturingInput, _capturedInput and keyFobTimer. On close, the handler confirms
' with the user, saves results and layout, then shuts both serial ports before releasing
' application resources.
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    Friend WithEvents timePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents timeMaskedEdit As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents autoSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents captionLabel As System.Windows.Forms.Label
    Friend WithEvents autoStartCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Enabled by a semicolon and checked before '?' submits a buffer, so '?' with no prior
    ''' semicolon is ignored.
    ''' </summary>
    Friend WithEvents keyFobTimer As System.Timers.Timer
    Private WithEvents openDatabaseDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents databaseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents localDbRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents dbPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dbUserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents testConnectionButton As System.Windows.Forms.Button
    Private WithEvents serverNameEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents netResize As Softgroup.NetResize.NetResize

    Private WithEvents dropHighlightFilter As TreeDrawFilter

    Private WithEvents docToPrint As System.Drawing.Printing.PrintDocument
    Private WithEvents keyboardHook As KeyboardHook

    ''' <summary>
    ''' F5 and F7 are handled before the dialog check, so these shortcuts still work while the
    ''' new-user or save-as form is loaded. Only fob capture is suppressed then.
    ''' </summary>
    Private Sub HandleShortcutKey(ByVal key As Keys) Handles keyboardHook.KeyDown
        Dim converter As New KeysConverter
        Select Case key
            Case Keys.F5
                If MainTabControl.Tabs.TabControl.ActiveTab.Key = NameLookup.Lookup(-1736412246) Then
                    ExportChartToPng()
                End If
            Case Keys.F7
                If GetButton1.Enabled Then
                    GetButton1.PerformClick()
                End If
        End Select
        If frmNewUserLoaded Or frmSaveAsLoaded Then
            Return
        End If
        ' A semicolon starts a new fob read: the buffer is cleared and focus moves to ledTime.
        ' Returning here keeps the semicolon itself out of the captured text.
        If key = Keys.OemSemicolon Then
            keyFobTimer.Enabled = True
            _isCapturingInput = True
            _capturedInput = String.Empty
            ledTime.Focus()
            Return
        End If
        ' A Shift key ends capture. Later keys are dropped until the next semicolon restarts it,
        ' though a following '?' still submits what was gathered.
        If key = Keys.LShiftKey Or key = Keys.RShiftKey Or key = Keys.ShiftKey Then
            _isCapturingInput = False
        End If
        ' '?' submits only while keyFobTimer is enabled. A read submitted while the worker is
        ' still busy with the previous one is dropped, as RunWorkerAsync would throw.
        If key = Keys.OemQuestion And keyFobTimer.Enabled Then
            If Not backgroundWorkerKeyFob.IsBusy Then backgroundWorkerKeyFob.RunWorkerAsync(_capturedInput)
            ' The buffer is cleared even when the worker was busy, so a dropped read is not merged
            ' into the next one.
            _capturedInput = String.Empty
            _isCapturingInput = False
        End If
        If _isCapturingInput Then
            ' Appends the converter's string for each key pressed between the semicolon and '?'.
            _capturedInput &= converter.ConvertToString(key)
        End If
    End Sub

    ''' <summary>
    ''' Without a ready comm link the running session is stopped and its results saved once the user
    ''' confirms; a cancelled close leaves it running.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' Any failure in the steps below is logged and the form still closes, because e.Cancel is
        ' set only when the user declines.
        Try
            Dim result As MsgBoxResult
            If IsCommReady Then
                Try
                    If AxMSComm1.PortOpen Then
                        ' Polling is started and given 500 ms to run before the confirmation
                        ' prompt appears.
                        StartPolling()
                        Sleep(500)
                    End If
                Catch ex As Exception
                    ' If the port check or polling throws, both ports are closed so the later
                    ' shutdown steps start from closed ports.
                    If AxMSComm2.PortOpen Then
                        AxMSComm2.PortOpen = False
                    End If
                    If AxMSComm1.PortOpen Then
                        AxMSComm1.PortOpen = False
                    End If
                    _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
                End Try
            End If
            ' A close triggered by validation skips the confirmation prompt.
            If Not _closedByValidation Then
                result = MsgBox(NameLookup.Lookup(-1736389347), MsgBoxStyle.YesNo)
                If result <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Return
                End If
            End If
            If Not IsCommReady Then
                ' The refresh timer and running flag are cleared before SaveResults, and recording
                ' is turned off only after the save.
                RefreshTimer.Enabled = False
                IsRunning = False
                SaveResults()
                IsRecording = False
            End If
            ' The layout is saved on every confirmed close, whatever the comm state.
            SaveLayout()
            Try
                If AxMSComm1.PortOpen Then
                    AxMSComm1.PortOpen = False
                End If
                If AxMSComm2.PortOpen Then
                    ' Port 2 is sent one character, whose code comes from the lookup, before it is
                    ' closed.
                    AxMSComm2.Output = RTrim(Chr(CInt(NameLookup.Lookup(-1736389163))))
                    AxMSComm2.PortOpen = False
                End If
            Catch ex As Exception
                If AxMSComm2.PortOpen Then
                    AxMSComm2.PortOpen = False
                End If
                If AxMSComm1.PortOpen Then
                    AxMSComm1.PortOpen = False
                End If
                _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            End Try
            ' Runs only when no earlier step threw; otherwise the outer handler logs the error and
            ' this is skipped.
            AppCleanup.Release()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    Public Function getMacAddress() As Object
        ' Returns the hardware address of the first interface the system lists, as PhysicalAddress
        ' text, whichever adapter that happens to be.
        Dim allNetworkInterfaces As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Return allNetworkInterfaces(0).GetPhysicalAddress.ToString()
    End Function

End Class
