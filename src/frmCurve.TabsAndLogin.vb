' Handles the form's tab, explorer-bar, check-box and user-login events, and moves the serial link
' between two port controls as the config tab is entered or left. OnSelectedTabChanged remembers
' the last tab key in _previousTabKey, so the next change can tell that it is leaving the config
' tab; on leaving, it hands the port back to GetCommConnect and saves settings. The check handlers
' all call UpdatePanelVisibility, which chooses between two status-bar panels. LoginUser and
' LoadUserData find a user row, stamp the login time and write the users table back through its
' table adapter. When no user row is kept, LoadUserData treats the id as a workout and can stop
' and start tests, while ResetSessionState and GetUserName write and read the name held in status
' panel 0.
Imports System.Runtime.InteropServices

Partial Public Class frmCurve

	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When False, LoadUserData keeps a found user row and may show the not-found dialog. When
    ''' True, it discards user rows unless group mode is checked and IsRecording is set, and it ends
    ''' a running test before loading a workout.
    ''' </summary>
    Private captureFormValues As Boolean
    ''' <summary>
    ''' Program list shown on the analysis tab; OnSelectedTabChanged adds an empty row to it
    ''' whenever that tab is selected while the list holds no items.
    ''' </summary>
    Public WithEvents listProgEditor As DragNDrop.DragAndDropListView

    ''' <summary>
    ''' Selects the c.utilTab tab on GetTabControl, not on GetMainTab; any failure, such as an
    ''' absent key, is only logged.
    ''' </summary>
    Private Sub SelectFirstTab2(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            GetTabControl().Tabs.Item(c.utilTab).Selected = True

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches an explorer-bar item click on the item's Key; keys that match no case are
    ''' ignored.
    ''' </summary>
    Private Sub OnExplorerItemClicked(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs)

        Try
            Dim clickedGrp As String
            clickedGrp = e.Item.Key
            Select Case clickedGrp
                Case "Clear"
                    ResetSessionState()
                ' The RP tab is selected before GetButton2 is clicked, so the button's handler
                ' runs with that tab already active.
                Case c.grpTabConfigGroup1
                    GetMainTab().Tabs.Item(c.RPTab).Selected = True
                    GetButton2().PerformClick()
                Case c.grpTabConfigGroup2
                    GetButton1().PerformClick()
                Case c.grpTabDataGroup1
                    GetExplorerBar().Groups(c.grpDataGroupKey).EnsureGroupInView()
                Case c.grpTabProgramsGroup1
                    GetExplorerBar().Groups(c.grpProgramsGroupKey).EnsureGroupInView()
                Case "More"
                    ResetGauges()
            End Select
        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the explorer group whose key equals the active tab key, using the overflow button's
    ''' group when that element exists and the group's own UI element otherwise; the config tab
    ''' skips this step.
    ''' </summary>
    Private Sub OnTabHidden(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If GetMainTab().Tabs.TabControl.ActiveTab.Key <> c.cfTab1 Then
                If GetExplorerBar().Groups(GetMainTab().Tabs.TabControl.ActiveTab.Key).NavigationOverflowButtonUIElement IsNot Nothing Then
                    GetExplorerBar().Groups(GetMainTab().Tabs.TabControl.ActiveTab.Key).NavigationOverflowButtonUIElement.Group.Visible = False
                Else
                    GetExplorerBar().Groups(GetMainTab().Tabs.TabControl.ActiveTab.Key).UIElement.Group.Visible = False
                End If
            End If
            ' The RP and config tabs are never hidden here; for them the tab control is sent
            ' action 14 instead, while any other active tab is made invisible.
            If Not GetMainTab().ActiveTab.Key = c.RPTab And Not GetMainTab().ActiveTab.Key = c.cfTab1 Then
                GetMainTab().ActiveTab.Visible = False
            Else
                GetMainTab().PerformAction(CType(14, Infragistics.Win.UltraWinTabControl.UltraTabControlAction))
            End If

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every main-tab change in two phases: teardown for the tab being left, which only the
    ''' config tab needs, then setup for the tab chosen by e.Tab.Key, and finally it records the new
    ''' key for the next call.
    ''' </summary>
    Private Sub OnSelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs)
        Try
            ' _previousTabKey still holds the key of the tab being left, because it is only
            ' updated at the end of this handler. This block therefore runs when the user leaves
            ' the config tab.
            If _previousTabKey = c.cfTab1 Then
                ' Clears both pending byte buffers before the port changes hands.
                _pendingBytes = Nothing
                mybyte = Nothing

                'scan for hardware connections
                If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 1) Then
                    ' The port switch is attempted only when IsCommReady is set and the
                    ' device-list call returns 0 or 1.
                    Try
                        ' Sends COMMAND_CT on the RP port and closes it before GetCommConnect
                        ' opens, so that only one of the two controls holds the port at a time.
                        GetRpCommPort().Output = RTrim(Chr(COMMAND_CT))
                        GetRpCommPort().PortOpen = False
                        GetCommConnect().PortOpen = True
                        GetCommConnect().Output = RTrim(Chr(COMMAND_BL))
                        ' Pauses briefly after COMMAND_BL before SetSamplesPerSec runs.
                        Sleep(50)
                        SetSamplesPerSec()

                    Catch ex As Exception

                        ' On any port error both controls are closed so neither keeps the port
                        ' open, then the user is told and the error is logged; the settings save
                        ' below still runs.
                        If GetRpCommPort().PortOpen = True Then
                            GetRpCommPort().PortOpen = False
                        End If

                        If GetCommConnect().PortOpen = True Then
                            GetCommConnect().PortOpen = False
                        End If

                        MsgBox("Error accessing com port.  Try reloading the program and make sure that the correct com port is selected." & Environment.NewLine & Environment.NewLine & ex.TargetSite.ToString & vbCrLf & ex.Source.ToString)
                        _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
                    End Try
                End If

                ' GetButton2 is disabled while the config tab is shown and enabled again on
                ' leaving it.
                GetButton2().Enabled = True

                SaveSettings()

            End If

            ' Setup for the tab being entered; the explorer group brought into view is picked by
            ' index for the RP and analysis tabs and by key for the history and report tabs.
            Dim key As String = e.Tab.Key
            Select Case key
                Case c.RPTab
                    GetChartManager().Visible = False

                    UpdateLabels()

                    GetExplorerBar().Groups(2).EnsureGroupInView()
                Case c.DataTabDataAnalysis
                    GetExplorerBar().Groups(3).EnsureGroupInView()
                    GetChartManager().Visible = True
                    UpdateChartAxis()
                    ' Makes sure the program editor has at least one row to edit; a list that
                    ' already has items is left as it is.
                    If listProgEditor.Items.Count = 0 Then
                        AddEmptyProgramRow()
                    End If
                Case c.DataTabDataHistory
                    GetChartManager().Visible = True
                    GetTGraph1().Panel.Gradient.UseMiddle = False
                    GetTGraph2().Panel.Gradient.UseMiddle = False
                    GetMainTab().Tabs.Item(c.DataTabDataHistory).Selected = True
                    GetExplorerBar().Groups(c.DataTabDataHistory).EnsureGroupInView()
                Case c.DataTabDataReport
                    GetChartManager().Visible = True
                    GetExplorerBar().Groups.Item(c.DataTabDataReport).EnsureGroupInView()
                Case c.cfTab1
                    GetChartManager().Visible = True
                    ' Settings are loaded on entering the config tab and saved on leaving it, in
                    ' the teardown block above.
                    LoadSettings()
                    _pendingBytes = Nothing
                    mybyte = Nothing

                    'scan for hardware connections
                    If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, &H40000001) = 1) Then
                        Try
                            'setup and open the rp comm port
                            GetRpCommPort().CommPort = GetCommConnect()._CommPort

                            ' The RP port takes GetCommConnect's port number, so GetCommConnect is
                            ' closed first to release that port before the RP control opens it.
                            If GetCommConnect().PortOpen = True Then
                                GetCommConnect().PortOpen = False
                            End If

                            GetRpCommPort().PortOpen = True

                            'send the control string to the rp to begin sending out encoder readings
                            GetRpCommPort().Output = RTrim(Chr(COMMAND_BL))

                            ' COMMAND_MV, COMMAND_LM and COMMAND_RM follow COMMAND_BL in this
                            ' order, with short pauses between the last three.
                            GetRpCommPort().Output = RTrim(Chr(COMMAND_MV))
                            Sleep(30)
                            GetRpCommPort().Output = RTrim(Chr(COMMAND_LM))
                            Sleep(30)
                            GetRpCommPort().Output = RTrim(Chr(COMMAND_RM))

                        Catch ex As Exception

                            ' Same recovery as in the teardown block: close whichever ports are
                            ' open, tell the user and log the error.
                            If GetRpCommPort().PortOpen = True Then
                                GetRpCommPort().PortOpen = False
                            End If

                            If GetCommConnect().PortOpen = True Then
                                GetCommConnect().PortOpen = False
                            End If

                            MsgBox("Error accessing com port.  Try reloading the program and make sure that the correct com port is selected." & Environment.NewLine & Environment.NewLine & ex.TargetSite.ToString & vbCrLf & ex.Source.ToString)
                            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
                        End Try
                    End If

                    GetButton2().Enabled = False


            End Select

            'hide the config tab when another tab is selected
            If e.Tab.Key <> c.cfTab1 Then
                GetMainTab().Tabs.Item(c.cfTab1).Visible = False
            End If

            ' Must stay the last step: the next call compares against this value to detect leaving
            ' the config tab, and an exception earlier in the handler leaves the old key in place.
            _previousTabKey = e.Tab.Key

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try

    End Sub

    ''' <summary>
    ''' Brings into view the explorer group for the active tab by fixed index 2 to 5; the config tab
    ''' and any other key do nothing.
    ''' </summary>
    Private Sub OnTabGroupNavigate(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Select Case GetMainTab().ActiveTab.Key
                Case c.RPTab

                    GetExplorerBar().Groups(2).EnsureGroupInView()
                Case c.DataTabDataAnalysis

                    GetExplorerBar().Groups(3).EnsureGroupInView()
                Case c.DataTabDataHistory

                    GetExplorerBar().Groups(4).EnsureGroupInView()
                Case c.DataTabDataReport

                    GetExplorerBar().Groups(5).EnsureGroupInView()
                Case c.cfTab1

            End Select
        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the checked metric boxes and shows exactly one of the two progress panels; the first
    ''' panel's progress value is reset to 0 on every call.
    ''' </summary>
    Private Sub UpdatePanelVisibility()


        Try

            ' With chkboxTime and chkboxDist both checked the count is 2, so the second panel is
            ' shown even though each box alone would select the first.
            Dim ProgressViewCount As Integer = 0
            GetStatusBar().Panels(c.PbHisStatusBarCheckEditor1).ProgressBarInfo.Value = 0


            'Progress Bar control

            If chkboxTime.CheckState = CheckState.Checked Then

                ProgressViewCount = ProgressViewCount + 1

            End If

            If chkboxDist.CheckState = CheckState.Checked Then

                ProgressViewCount = ProgressViewCount + 1

            End If

            If chkboxWork.CheckState = CheckState.Checked Then

                ProgressViewCount = ProgressViewCount + 1

            End If

            If chkboxHR.CheckState = CheckState.Checked Then

                ProgressViewCount = ProgressViewCount + 1

            End If

            If chkboxSpeed.CheckState = CheckState.Checked Then

                ProgressViewCount = ProgressViewCount + 1

            End If

            ' The progress panel is shown only when exactly one box is checked and it is
            ' chkboxTime, chkboxDist or chkboxWork. For example, only chkboxHR checked gives a
            ' count of 1 but still shows the second panel, as do zero checks.
            If ProgressViewCount = 1 And (chkboxTime.CheckState = CheckState.Checked Or chkboxDist.CheckState = CheckState.Checked Or chkboxWork.CheckState = CheckState.Checked) Then

                GetStatusBar().Panels(c.PbHisStatusBarCheckEditor1).Visible = True

                GetStatusBar().Panels(c.PbHisStatusBarCheckEditor2).Visible = False

            Else

                GetStatusBar().Panels.Item(c.PbHisStatusBarCheckEditor1).Visible = False

                GetStatusBar().Panels.Item(c.PbHisStatusBarCheckEditor2).Visible = True

            End If

        Catch ex As Exception

            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)

        End Try

    End Sub
    ''' <summary>
    ''' Enables txtboxTime only while chkboxTime is checked, then refreshes the progress panels.
    ''' </summary>
    Private Sub OnFirstCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            ' This handler reads chkboxTime. Each check handler enables one editor and then
            ' recomputes panel visibility whichever way the box was changed.
            If chkboxTime.CheckState = CheckState.Checked Then
                txtboxTime.Enabled = True
                UpdatePanelVisibility()
            Else
                txtboxTime.Enabled = False
                UpdatePanelVisibility()
            End If

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try


    End Sub

    ''' <summary>
    ''' Pairs chkboxDist with GetNumericEditor1.
    ''' </summary>
    Private Sub OnSecondCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If chkboxDist.CheckState = CheckState.Checked Then
                GetNumericEditor1().Enabled = True
                UpdatePanelVisibility()
            Else
                GetNumericEditor1().Enabled = False
                UpdatePanelVisibility()
            End If


        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs chkboxSpeed with GetNumericEditor2; the handler names do not follow the editor
    ''' numbers.
    ''' </summary>
    Private Sub OnThirdCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        Try


            If chkboxSpeed.CheckState = CheckState.Checked Then
                GetNumericEditor2().Enabled = True
                UpdatePanelVisibility()
            Else
                GetNumericEditor2().Enabled = False
                UpdatePanelVisibility()
            End If


        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs chkboxWork with GetNumericEditor4.
    ''' </summary>
    Private Sub OnFourthCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If chkboxWork.CheckState = CheckState.Checked Then
                GetNumericEditor4().Enabled = True
                UpdatePanelVisibility()
            Else
                GetNumericEditor4().Enabled = False
                UpdatePanelVisibility()
            End If


        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub
    ''' <summary>
    ''' Pairs chkboxHR with GetNumericEditor3.
    ''' </summary>
    Private Sub OnFifthCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        Try
            If chkboxHR.CheckState = CheckState.Checked Then
                GetNumericEditor3().Enabled = True
                UpdatePanelVisibility()
            Else
                GetNumericEditor3().Enabled = False
                UpdatePanelVisibility()
            End If


        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub

    ''' <summary>
    ''' Colours lblStageCommand from its own text each time that text changes; text that matches
    ''' none of the cases leaves the previous colour in place.
    ''' </summary>
    Private Sub OnColorTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Select Case lblStageCommand.Text
                Case c.cmbBackgroAqua
                    lblStageCommand.BackColor = Color.Aqua
                Case c.cmbBackgroGreen
                    lblStageCommand.BackColor = Color.Green
                Case c.cmbBackgroYellow
                    lblStageCommand.BackColor = Color.Yellow
                Case c.cmbBackgroDarkOrange
                    lblStageCommand.BackColor = Color.DarkSalmon
                Case c.cmbBackgroRed
                    lblStageCommand.BackColor = Color.Red
                Case c.cmbBackgroGray
                    lblStageCommand.BackColor = Color.SlateGray
                Case c.cmbBackgroTransp
                    lblStageCommand.BackColor = Color.Transparent

            End Select

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try

    End Sub

    ''' <summary>
    ''' Logs the user out: status panel 0 keeps only the prefix, LoggedInUserId returns to 0 and the
    ''' user tree is collapsed; GetUserName reads that same panel afterwards.
    ''' </summary>
    Friend Sub ResetSessionState()
        Try
            GetStatusBar().Panels(0).Text = c.UserStatusPrefix

            LoggedInUserId = 0

            treeUserTree.CollapseAll()
        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try
    End Sub
    ''' <summary>
    ''' Logs in a user chosen by display name in the form last then first: the text before the first
    ''' space is the last name and the rest is the first name, so "Ab Cd Ef" gives last "Ab" and
    ''' first "Cd Ef".
    ''' </summary>
    Private Sub LoginUser(ByVal name As String)
        Dim dvCurve As DataView = New DataView(GetDataSet().GetUsersTable(), String.Empty, c.UsersNameSort, DataViewRowState.CurrentRows)

        Try

            ' The status text is set before the name is parsed, so it stays changed even when
            ' parsing or the lookup fails.
            GetStatusBar().Panels(0).Text = c.UserStatusPrefix & name

            Dim FirstName As String = name.Substring(name.IndexOf(" ") + 1).Trim
            ' A name with no space makes IndexOf return -1; Remove(-1) then throws, and the error
            ' is only logged.
            Dim LastName As String = name.Remove(name.IndexOf(" ")).Trim

            ' FindRows matches the key values against the view's sort columns in order. The sort
            ' given by c.UsersNameSort must therefore list the last-name column before the first-name
            ' column. Only the first match is used.
            Dim foundRows() As DataRowView = dvCurve.FindRows(New Object() {LastName, FirstName})

            ' An unmatched name returns early, leaving LoggedInUserId unchanged.
            If foundRows.Length = 0 Then
                Exit Sub
            End If

            Dim curveRow As CurveDBDataSet.UsersRow = CType(foundRows(0).Row, CurveDBDataSet.UsersRow)

            LoggedInUserId = curveRow.UsersID

            ' Stamps the login time as text in c.DateTimeFormat, and the label then shows the
            ' stored value.
            curveRow.LastLoggedIn = Format(Now(), c.DateTimeFormat)

            lblUserLastLogIn.Text = curveRow.LastLoggedIn

            GetWeightEditor().Value = curveRow.Weight


            ' EndEdit commits pending binding-source edits before Update writes the changed users
            ' table to the database; AcceptChanges then marks the rows unchanged so the same edits
            ' are not written again.
            GetUsersBindingSource().EndEdit()


            GetUsersTableAdapter().Update(GetDataSet().GetUsersTable())
            GetDataSet().GetUsersTable().AcceptChanges()

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try

    End Sub
    ''' <summary>
    ''' Treats id first as a user id and, when no user row is kept, as a workout id;
    ''' captureFormValues changes how each branch behaves.
    ''' </summary>
    Private Sub LoadUserData(ByVal id As String)

        Try
            Dim userRow As CurveDBDataSet.UsersRow
            Dim userTable As CurveDBDataSet.UsersDataTable = GetUsersTableAdapter().GetDataByUsersID(id)
            ' Clears the fetched user rows unless captureFormValues is False, or group mode,
            ' IsRecording and captureFormValues are all True. For example, with capture on and
            ' group mode off, the rows are dropped and the id is tried as a workout.
            If Not ((GetGroupModeCheckBox().Checked And IsRecording = True And captureFormValues = True) = True Or captureFormValues = False) Then
                userTable.Clear()
            End If

            If userTable.Rows.Count = 0 Then

                Dim workoutTable As CurveDBDataSet.WorkoutsDataTable = _
                WorkoutsTableAdapter.GetDataByWorkoutsID(id)
                If workoutTable.Rows.Count = 0 Then
                    ' Shows the not-found dialog only outside capture mode and only when it is not
                    ' already open, then returns focus to the selected tab's control.
                    If captureFormValues = False And My.Forms.frmSelectedUser.Visible = False Then
                        My.Forms.frmSelectedUser.GetMessageLabel().Text = c.NotFoundPrefix & id
                        My.Forms.frmSelectedUser.ShowDialog()
                        CType(GetMainTab().Tabs(GetMainTab().SelectedTab.Key).TabControl, Control).Select()
                    End If
                Else
                    ' During capture a running test is ended first: through StopTest when
                    ' IsCommReady is set, otherwise by stopping the refresh timer, clearing
                    ' IsRunning, saving results and then clearing IsRecording, in that order.
                    If captureFormValues = True Then
                        If IsCommReady = True Then
                            StopTest()
                            My.Application.DoEvents()
                        Else
                            RefreshTimer().Enabled = False

                            IsRunning = False
                            SaveResults()

                            IsRecording = False
                        End If
                    End If
                    ' Loads the first matching workout; DoEvents lets the UI process pending
                    ' messages before the optional auto-start.
                    LoadWorkout(CType(workoutTable.Rows(0), CurveDBDataSet.WorkoutsRow))
                    My.Application.DoEvents()
                    If GetAutoStartCheckBox().Checked = True Then
                        StartTest()
                        My.Application.DoEvents()
                    End If
                End If

            Else
                ' Only the first user row is used; the status text becomes prefix, last name,
                ' separator, first name, which is the text GetUserName later parses.
                userRow = CType(userTable.Rows(0), CurveDBDataSet.UsersRow)
                GetStatusBar().Panels(0).Text = c.UserStatusPrefix & userRow.LastName & c.UserNameSeparator & userRow.FirstName
                userRow.LastLoggedIn = Format(Now(), c.DateTimeFormat)
                LoggedInUserId = userRow.UsersID
                lblUserLastLogIn.Text = userRow.LastLoggedIn
                GetWeightEditor().Value = userRow.Weight

                GetUsersBindingSource().EndEdit()
                GetUsersTableAdapter().Update(userTable)
                GetDataSet().GetUsersTable().AcceptChanges()

                ' In group mode with capture on, a found user also triggers cloneRcSetting after
                ' the save.
                If GetGroupModeCheckBox().Checked = True And captureFormValues = True Then
                    cloneRcSetting()
                End If


            End If
        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the status-panel text after the first c.userNameCommaName, trimmed. If that
    ''' separator is absent, IndexOf gives -1 and the start becomes 0, so the whole panel text,
    ''' prefix included, is returned; on error c.defaultValueNothing is returned after logging.
    ''' </summary>
    Friend Function GetUserName() As String
        Try

            ' returns the full name for a user from the status bar
            Return GetStatusBar().Panels(0).Text.Substring(GetStatusBar().Panels(0).Text.IndexOf(c.userNameCommaName) + 1).Trim

        Catch ex As Exception
            _errorLogger.SaveErrors(ex.Message, ex.StackTrace, c.errorMessageField1)
            Return c.defaultValueNothing
        End Try
    End Function

End Class
