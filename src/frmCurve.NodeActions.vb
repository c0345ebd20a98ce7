' Handles actions on the curve tree: deleting a curve from the Users table and the tree, expanding
' or logging in on a node, checking saved unit settings before a run, starting a run, and loading
' a workout's stages into label arrays, stage labels and a step chart. Every method works from
' UltraTree1.ActiveNode, using its DataKey to find the matching data row and its Text or Key for
' display and matching. StartRun opens a run only after ConfirmWorkoutEdit returns True.
' OpenWorkoutNode refills the form-level value arrays and the _totalTime and _totalSamples totals
' that other form code reads. Each method catches its own exceptions and logs them through
' _errorLogger instead of passing them on.
Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sum of the per-stage Samples values from the last OpenWorkoutNode call, rounded to a whole
    ''' number at each step of the sum.
    ''' </summary>
    Private _totalSamples As Double

#Region "Form Child Procedures"

    ''' <summary>
    ''' Deletes the active node's Users row after a Yes/No prompt and saves it to the database, then
    ''' removes the node and moves selection to the nearest top-level node; if none is left, it
    ''' disables the toolbar items.
    ''' </summary>
    Private Sub DeleteSelectedUser()
        Dim ThisUser As CurveDBDataSet.UsersRow
        Dim Answer As Microsoft.VisualBasic.MsgBoxResult
        Dim CloseNode As Infragistics.Win.UltraWinTree.UltraTreeNode = Nothing

        Try

            Answer = MsgBox("Do you really want to delete Curve named  " & UltraTree1.ActiveNode.Key & " ?", MsgBoxStyle.YesNo)
            If Answer = MsgBoxResult.No Then Exit Sub

            ' The node's DataKey is used as the primary key; Find returns Nothing when no row
            ' matches, and the method then exits with nothing deleted.
            ThisUser = CurveDBDataSet1.GetUsersTable().Rows.Find(UltraTree1.ActiveNode.DataKey)

            If ThisUser Is Nothing Then
                Exit Sub
            End If

            'mark user for delete
            ThisUser.Delete()

            'save user change
            UsersBindingSource.EndEdit()
            ' Update must run before AcceptChanges, because AcceptChanges removes rows marked
            ' Deleted, and the adapter would then have no DELETE to send.
            Me.UsersTableAdapter.Update(CurveDBDataSet1.GetUsersTable())
            CurveDBDataSet1.AcceptChanges()

            ' If the logged in user is the one being deleted, then
            'reset the logged in user to 0
            If GetUserName() = UltraTree1.ActiveNode.Text Then
                ' The match is on the node's display text against GetUserName(), so only a curve
                ' whose text equals the logged-in name clears the status and LoggedInUserId.
                StatusBar.Panels(0).Text = "No Active Curve"
                LoggedInUserId = 0

            End If


            'Setting next node active before current node is deleted
            If Not UltraTree1.ActiveNode.PrevVisibleNode Is Nothing Then
                ' Walks backward to the nearest level-0 node, skipping child nodes, so selection
                ' lands on a curve and not on one of its children; if the walk runs past the first
                ' node, CloseNode ends as Nothing.
                CloseNode = UltraTree1.ActiveNode.PrevVisibleNode
                Do While ( _
                    CloseNode IsNot Nothing _
                )
                    If CloseNode.Level = 0 Then Exit Do
                    CloseNode = CloseNode.PrevVisibleNode
                Loop

            ElseIf Not UltraTree1.ActiveNode.NextVisibleNode Is Nothing Then
                ' Tried only when there is no previous visible node, for example when the first
                ' curve is deleted, and walks forward to the next level-0 node.
                CloseNode = UltraTree1.ActiveNode.NextVisibleNode
                Do While ( _
                    CloseNode IsNot Nothing _
                )
                    If CloseNode.Level = 0 Then Exit Do
                    CloseNode = CloseNode.NextVisibleNode
                Loop
            End If

            ' The target is picked before removal because PrevVisibleNode and NextVisibleNode can
            ' only be read while the node is still in the tree.
            UltraTree1.ActiveNode.Remove()


            ' CloseNode is Nothing when no other top-level node was found, which is treated as an
            ' empty tree.
            If Not CloseNode Is Nothing Then
                UltraTree1.ActiveNode = CloseNode
                CloseNode.Selected = True
            Else

                'Set menu items enable false. There is no node left in tree
                fileToolbarsManager.SetContextMenuUltra(UltraTree1, "Curves")
                ' Items are looked up by key in the "ToolBar" group; nothing in this method
                ' enables them again.
                Me.UltraExplorerBar2.Groups("ToolBar").Items("New").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Simulate").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item3").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item4").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item5").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item6").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item7").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item8").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item9").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("New").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Simulate").Settings.Enabled = DefaultableBoolean.False
                Me.UltraExplorerBar2.Groups("ToolBar").Items("Item3").Settings.Enabled = DefaultableBoolean.False

            End If
        Catch ex As Exception
            ' The same context text is passed to the logger by every method here.
            _errorLogger.WriteError(ex.Message, ex.StackTrace, "On Month tree")
        End Try
    End Sub

    ''' <summary>
    ''' Expands the active node: the "Curves" root only expands, image-1 nodes expand alone, and any
    ''' other node logs that curve in and opens its first two child groups.
    ''' </summary>
    Private Sub ExpandActiveNode()
        Try
            'If curve name is expanded for curves node
            If UltraTree1.ActiveNode.Text = "Curves" Then
                UltraTree1.ActiveNode.Expanded = True
                Exit Sub
            End If

            ' Collapsing comes after the "Curves" check, so expanding the root leaves the rest of
            ' the tree as it was.
            UltraTree1.CollapseAll()

            'if selected one is workout or study
            If UltraTree1.ActiveNode.Override.NodeAppearance.Image = 1 Then
                ' Per the existing comment, image index 1 marks a workout or study node; these
                ' expand without a login.
                UltraTree1.ActiveNode.Expanded = True
                Exit Sub

            End If

            ' Any other node is treated as a curve; its text is the name passed to LoginUser.
            LoginUser(UltraTree1.ActiveNode.Text)

            UltraTree1.ActiveNode.Expanded = True
            ' Needs at least two child nodes; with fewer, Nodes(1) throws and the exception is
            ' only logged.
            UltraTree1.ActiveNode.Nodes(0).Expanded = True
            UltraTree1.ActiveNode.Nodes(1).Expanded = True
        Catch ex As Exception
            _errorLogger.WriteError(ex.Message, ex.StackTrace, "On Month tree")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the saved result's sample rate and four unit texts match the current
    ''' controls, or when the user accepts taking the saved ones; returns False when no result row
    ''' exists or the user cancels.
    ''' </summary>
    Private Function ConfirmWorkoutEdit() As Boolean
        Try

            Dim ThisResult As CurveDBDataSet.ResultsRow
            Dim unitAnswer As System.Windows.Forms.DialogResult
            ' DataKey is converted to Long for the ResultsID lookup; a key that does not convert
            ' throws and lands in the Catch.
            ThisResult = CurveDBDataSet1.GetResultsTable().FindByResultsID(CLng(UltraTree1.ActiveNode.DataKey))

            'If result record is null then return false
            If ThisResult Is Nothing Then
                Return False
            End If

            'Checks current unit settings are consistent with saved curve unit
            If ThisResult.SampPerSecUnit <> _
                nudSampPerSec.Value Or _
                ThisResult.DistanceUnits <> cbDistance.Text Or _
                ThisResult.SpeedUnits <> cbSpeed.Text Or _
                ThisResult.WorkUnits <> cbWork.Text Or _
                ThisResult.WeightUnits <> cboWeight.Text Then

                'If unit is different then giving warning by a form.
                'The form will force cancel curve open OR
                'change current unit to match with saved curve unit.

                frmPaceUnitCompare.txtCurSR.Text = nudSampPerSec.Value
                ' The dialog opens when the saved sample rate or any unit text differs from the
                ' current one.
                frmPaceUnitCompare.txtCurD.Text = cbDistance.Text
                frmPaceUnitCompare.txtCurS.Text = cbSpeed.Text
                frmPaceUnitCompare.txtCurW.Text = cbWork.Text
                frmPaceUnitCompare.txtCurWe.Text = cboWeight.Text

                frmPaceUnitCompare.txtSavedSR.Text = ThisResult.SampPerSecUnit
                frmPaceUnitCompare.txtSavedD.Text = ThisResult.DistanceUnits
                frmPaceUnitCompare.txtSavedS.Text = ThisResult.SpeedUnits
                frmPaceUnitCompare.txtSavedW.Text = ThisResult.WorkUnits
                frmPaceUnitCompare.txtSavedwe.Text = ThisResult.WeightUnits
                ' Hiding the form first matters because ShowDialog throws when it is called on a
                ' form that is already visible.
                frmPaceUnitCompare.Visible = False

                unitAnswer = frmPaceUnitCompare.ShowDialog()
                ' On OK, the controls take the saved values, and SaveSettings and UpdateLabels
                ' then store and show them; a saved rate outside nudSampPerSec's Minimum..Maximum
                ' makes the assignment throw, and the function then returns False.
                If unitAnswer = Windows.Forms.DialogResult.OK Then

                    'Match current curve 
                    nudSampPerSec.Value = ThisResult.SampPerSecUnit
                    cbDistance.Text = ThisResult.DistanceUnits
                    cbSpeed.Text = ThisResult.SpeedUnits
                    cbWork.Text = ThisResult.WorkUnits
                    cboWeight.Text = ThisResult.WeightUnits

                    SaveSettings()
                    UpdateLabels()
                    'returning true after set up current curve setup to saved curve 
                    Return True
                Else
                    Return False
                End If

            Else
                Return True
            End If

        Catch ex As Exception
            ' After a logged exception the Function ends with no Return, so it gives the Boolean
            ' default False and StartRun does not open the run.
            _errorLogger.WriteError(ex.Message, ex.StackTrace, "On Month tree")
        End Try
    End Function


    ''' <summary>
    ''' Starts opening the active curve: checks units, resets gauges, shows the Tab9 page, starts
    ''' the background worker and blocks on the modal progress form.
    ''' </summary>
    Private Sub StartRun()

        Try

            ' Stops the run when no result row exists, when the user cancels the unit dialog, or
            ' when the unit check fails with an error.
            If ConfirmWorkoutEdit() = False Then
                Exit Sub
            End If


            ResetGauges()

            ' The bottom group is brought into view only when Tab9 is not already the active tab.
            If GetTabControl.ActiveTab.Key <> "Tab9" Then
                UltraExplorerBar1.Groups("GroupBottom").EnsureGroupInView()
            End If
            tabMainCtl.Tabs("GroupBottom").Selected = True
            GetTabControl.Tabs("Tab9").Selected = True
            StatusBar.Panels(3).Text = "Opening Curve :    " & UltraTree1.ActiveNode.Text
            ' The worker must start before ShowDialog because ShowDialog blocks this method until
            ' the progress form closes; if the worker is already busy, RunWorkerAsync throws and
            ' the error is logged.
            BackgroundWorkerOpenPaceWorkout.RunWorkerAsync()

            FormProgressbar.Label1.Text = "Unloading Curve"
            FormProgressbar.ShowDialog()

            IsCommReady = False

            'new file opened, change this variable
            IsCommReady = True


        Catch ex As Exception
            _errorLogger.WriteError(ex.Message, ex.StackTrace, "On Month tree")
        End Try

    End Sub


    'User select any curve from Treeview then
    Private Sub OpenWorkoutNode(ByVal e As Infragistics.Win.UltraWinTree.UltraTree)

        ' Loads the workout for the tree's active node: fills PrimaryValues, LabelValues, Labels
        ' and RawValues per stage, shows the first stage in the labels, sums the totals and draws
        ' a step chart of stage speed over time or distance.
        Dim XSY(), XmMeter() As Double
        Dim StageNumbers() As Integer
        Dim XSX() As Double
        Dim DTInterval() As Integer
        Dim NumStages As Integer
        Dim XmDataView As DataView
        Dim XmDataRow As DataRow
        Dim SER As DataRowView
        Dim Count1 As Integer
        Dim View As CurveDBDataSet.WorkoutsRow
        Dim SecondsDT As CurveDBDataSet.StagesRow
        Dim j As Integer

        Try

            ResetGauges()

            If GetTabControl.ActiveTab.Key <> "Tab10" Then
                UltraExplorerBar1.Groups("GroupBottom").EnsureGroupInView()
            End If

            'Select first tab of Bottom tab control
            tabMainCtl.Tabs("GroupBottom").Selected = True
            'Select workout tab
            GetTabControl.Tabs("Tab10").Selected = True

            'Change and display current curve name in the statusbar
            StatusBar.Panels(3).Text = "Current Curve :    " & e.ActiveNode.Text

            Count1 = 0
            j = 0
            'Get the workout of the selected node
            View = CurveDBDataSet1.GetProgramsTable().WorkoutsByGroupID(CInt(e.ActiveNode.DataKey))


            ' A missing workout exits with nothing changed; a ProgramType of "Standard Workout" is
            ' distance-based, and any other value is time-based.
            If View Is Nothing Then
                Exit Sub      'no result
            ElseIf View.ProgramType = "Standard Workout" Then

                _isTimeBased = False
            Else
                _isTimeBased = True
            End If

            'Search all stages based on workoutID
            XmDataView = LoadProgramView(View.WorkoutsID)
            If XmDataView Is Nothing Then
                Exit Sub
            End If
            _workoutDescription = View.Description


            ' The arrays are cleared and then sized to one slot per stage row; an empty view gives
            ' empty arrays, and the XmDataView(0) read below then throws and is logged.
            Erase PrimaryValues
            Erase LabelValues
            Erase Labels
            Erase RawValues

            ReDim DTInterval(XmDataView.Count - 1)
            ReDim PrimaryValues(XmDataView.Count - 1)
            ReDim LabelValues(XmDataView.Count - 1)
            ReDim Labels((XmDataView.Count) - 1)

            ReDim RawValues((XmDataView.Count) - 1)
            For Count1 = 0 To XmDataView.Count - 1
                XmDataRow = XmDataView(Count1).Row
                ' Meter is kept to three decimals, speed to two, and Samples is rounded to a whole
                ' number; Labels gets the raw lngSample value.
                PrimaryValues(Count1) = Format(XmDataRow("Meter"), "0.000")
                LabelValues(Count1) = Format(CType(XmDataRow, CurveDBDataSet.StagesRow).sngSpeed, "0.00")
                RawValues(Count1) = Format(CSng(XmDataRow("Samples")), "0")

                Labels(Count1) = XmDataRow("lngSample")
                DTInterval(Count1) = Count1 + 1

            Next

            ' Only the first stage fills the labels and TargetSpeed.
            SecondsDT = XmDataView(0).Row
            'Setting ByTime units based on user settings
            If _isTimeBased = True Then
                ' Only the first stage row fills these labels, shown as a formatted duration or as
                ' a distance depending on the mode.
                lblStageTimeDist.Text = FormatDuration(SecondsDT.lngTime)
                lblNextStageTimeDist.Text = lblStageTimeDist.Text
                lblTextStageTimeDist.Text = "seconds"
            Else

                lblStageTimeDist.Text = SecondsDT.sngDistance
                lblNextStageTimeDist.Text = lblStageTimeDist.Text
                lblTextStageTimeDist.Text = "meters"
            End If

            lblStageSpeed.Text = SecondsDT.sngSpeed

            Data.TargetSpeed = SecondsDT.sngSpeed

            lblStageCommand.Text = SecondsDT.Instruction

            ' Sums PrimaryValues, which hold the formatted Meter values; Option Strict Off allows
            ' the implicit numeric conversion.
            _totalTime = 0
            For Count1 = 0 To UBound(PrimaryValues, 1) Step 1
                _totalTime = _totalTime + PrimaryValues(Count1)
            Next

            _totalSamples = 0
            For Count1 = 0 To UBound(RawValues, 1) Step 1
                ' Rounding happens after each addition, so 2 + 3 gives "5" and then 5.
                _totalSamples = Format(_totalSamples + RawValues(Count1), "0")
            Next


            'All samples collecting based on time or distance for series in Graph

            ReDim StageNumbers((XmDataView.Count - 1) * 2 + 1)
            ' Each stage takes two points, so the upper bound (n-1)*2+1 gives 2n slots; 3 stages
            ' give indexes 0 to 5.
            ReDim XSX((XmDataView.Count - 1) * 2 + 1)
            ReDim XmMeter((XmDataView.Count - 1) * 2 + 1)
            ReDim XSY((XmDataView.Count - 1) * 2 + 1)
            NumStages = 0

            If _isTimeBased = True Then
                ChartTwo.Chart.Axes.Bottom.Title.Text = "Time (minutes)"
                ChartTwo.Chart.Axes.Bottom.Increment = 0.25
                ChartTwo.Chart.Axes.Bottom.Labels.ValueFormat = "0.00"
                XSX(NumStages) = 0
            Else
                ChartTwo.Chart.Axes.Bottom.Title.Text = "Distance "
                ' A DistanceUnits value other than these four leaves the axis increment and format
                ' as they were.
                If _unitSettings.DistanceUnits = "1/4" Then
                    ChartTwo.Chart.Axes.Bottom.Increment = 0.001
                    ChartTwo.Chart.Axes.Bottom.Labels.ValueFormat = "0.000"
                ElseIf _unitSettings.DistanceUnits = "0.005" Then
                    ChartTwo.Chart.Axes.Bottom.Increment = 1
                    ChartTwo.Chart.Axes.Bottom.Labels.ValueFormat = "0.00"
                ElseIf _unitSettings.DistanceUnits = "1/5" Then
                    ChartTwo.Chart.Axes.Bottom.Increment = 0.001
                    ChartTwo.Chart.Axes.Bottom.Labels.ValueFormat = "0.000"
                ElseIf _unitSettings.DistanceUnits = "1/6" Then
                    ChartTwo.Chart.Axes.Bottom.Increment = 1
                    ChartTwo.Chart.Axes.Bottom.Labels.ValueFormat = "0.00"
                End If
                XSY(NumStages) = 0
            End If
            ' Point 0 starts at x = 0 with the first stage's speed; StageNumbers(0) stays 0.
            XmDataRow = XmDataView(NumStages).Row
            XmMeter(NumStages) = Format(CType(XmDataRow, CurveDBDataSet.StagesRow).sngSpeed, "0.00")

            ' At the top of each pass NumStages is 2k for stage k, so stage k fills indexes 2k and
            ' 2k+1; the first pass only fills index 1. If CumulativeTime(1) gave 2 and
            ' CumulativeTime(2) gave 5, with speeds 10 and 12, the points would be (0,10), (2,10),
            ' (2,12), (5,12), a step line.
            For Each SER In XmDataView
                If NumStages > 1 Then

                    If Not Math.Abs(NumStages) Mod 2 Then
                        If _isTimeBased = True Then

                            ' Repeats the previous stage's end x, so the speed change shows as a
                            ' vertical step.
                            XSX(NumStages) = XSX(NumStages - 1)
                        Else
                            XSY(NumStages) = XSY(NumStages - 1)
                        End If

                        XmMeter(NumStages) = Format(CType(SER.Row, CurveDBDataSet.StagesRow).sngSpeed, "0.00")
                        StageNumbers(NumStages) = j + 1

                    Else

                        If _isTimeBased = True Then
                            XSX(NumStages) = CumulativeTime(j + 1)
                        Else
                            XSY(NumStages) = CumulativeDistance(j + 1)
                        End If
                        XmMeter(NumStages) = Format(CType(SER.Row, CurveDBDataSet.StagesRow).sngSpeed, "0.00")
                        StageNumbers(NumStages) = j + 1
                    End If

                End If

                NumStages = NumStages + 1

                If _isTimeBased = True Then
                    ' Sets the stage's end x from the cumulative value through stage j+1; only XSX
                    ' or XSY is filled, depending on the mode.
                    XSX(NumStages) = CumulativeTime(j + 1)
                Else
                    XSY(NumStages) = CumulativeDistance(j + 1)
                End If
                XmMeter(NumStages) = Format(CType(SER.Row, CurveDBDataSet.StagesRow).sngSpeed, "0.00")

                StageNumbers(NumStages) = j + 1
                NumStages = NumStages + 1

                j = j + 1

            Next

            If ChartTwo Is Nothing Then Exit Sub

            ' Both series are cleared when series 0 holds points, so a reload does not add to the
            ' old curve.
            If ChartTwo.Series(0).Count <> 0 Then

                ChartTwo.Series(0).Clear()
                ChartTwo.Series(1).Clear()


            End If


            If _isTimeBased = True Then
                ' The series gets the array filled for the current mode, with XmMeter as the speed
                ' values.
                ChartTwo.Series(0).Add(XSX, XmMeter)
            Else
                ChartTwo.Series(0).Add(XSY, XmMeter)
            End If

            ' The left axis starts at -10 only when some plotted speed is negative.
            If ChartTwo.Series(0).MinYValue < 0 Then
                ChartTwo.Chart.Axes.Left.Minimum = -10
            Else
                ChartTwo.Chart.Axes.Left.Minimum = 0
            End If
            ResultChart.Refresh()

        Catch ex As Exception
            _errorLogger.WriteError(ex.Message, ex.StackTrace, "On Month tree")
        End Try


    End Sub
#End Region


End Class
