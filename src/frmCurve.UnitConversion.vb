Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region "Private Methods"
    ''' <summary>
    ''' Detect Workout rename on the navigation tree.
    ''' </summary>
    Private Sub CommitWorkoutRename(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs)
        Try
            ' _nodeTextBeforeEdit holds the text that CaptureWorkoutNodeText took when the edit
            ' began, so an unchanged name does nothing.
            If _nodeTextBeforeEdit <> Me.GetNavigationTree.ActiveNode.Text Then
                If Me.GetNavigationTree.ActiveNode.Text = String.Empty Then 'do not allow empty
                    Me.GetNavigationTree.ActiveNode.Text = _nodeTextBeforeEdit
                    MsgBox(StringTable.Lookup(-1736393815))
                Else
                    'make sure not a duplicate
                    Dim wNameText As String = Me.GetNavigationTree.ActiveNode.Text
                    ' FindRows searches only the view's sort column, so the sort key from the
                    ' lookup must be the name column for this duplicate check to work. Matching
                    ' follows the table's CaseSensitive setting.
                    Dim the_DataView As DataView = New DataView(CType(g_CurveDB.GetProgramsTable, DataTable), String.Empty, StringTable.Lookup(-1736418113), DataViewRowState.CurrentRows)
                    Dim the_DataRowView() As DataRowView = the_DataView.FindRows(New Object() {wNameText})

                    If the_DataRowView.Length = 0 Then
                        Dim wUnassigned As CurveDBDataSet.UsersRow
                        For Each wUnassigned In g_CurveDB.GetUsersTable.Rows
                            ' Node keys here are the workout name followed by the user ID, one
                            ' node per user. A rename has to find each node under the old name and
                            ' rewrite its key as well as its text, or later lookups by the new
                            ' name miss.
                            Dim nodeGroupAllWorkout As UltraTreeNode = ultraTreeWorkoutManagement.GetNodeByKey(_nodeTextBeforeEdit + wUnassigned.UsersID.ToString())
                            If Not (nodeGroupAllWorkout Is Nothing) Then
                                nodeGroupAllWorkout.Text = wNameText
                                nodeGroupAllWorkout.Key = wNameText + wUnassigned.UsersID.ToString()
                            End If
                        Next

                        lblProgSelectedName.Text = wNameText

                        'rename workout in workout table
                        Dim wWorkoutsRow As CurveDBDataSet.WorkoutsRow = g_CurveDB.GetProgramsTable.FindByWorkoutID(CType(Me.GetNavigationTree.ActiveNode.DataKey, Integer))
                        wWorkoutsRow.WorkoutName = wNameText
                        Me.ResultsBindingSource.EndEdit()
                        Me.WorkoutsTableAdapter.Update(g_CurveDB.GetProgramsTable)
                        ' AcceptChanges commits pending changes in every table of the data set,
                        ' not only the workouts table just saved.
                        g_CurveDB.AcceptChanges()
                    Else
                        'if not succesful be sure to change name back to what it was
                        Me.GetNavigationTree.ActiveNode.Text = _nodeTextBeforeEdit
                        MsgBox(StringTable.Lookup(-1736399764))
                    End If
                End If
            End If

        Catch exp As Exception
            ' Every failure in this handler, including a failed database update, is only logged
            ' and no message is shown.
            _errorLogger.writeEntry(exp.Message, exp.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Remember the workout name before it is edited on the navigation tree.
    ''' </summary>
    Private Sub CaptureWorkoutNodeText(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs)
        Try
            ' This runs before editing starts. The commit handler compares against this value, so
            ' it has to be captured on every edit.
            _nodeTextBeforeEdit = Me.GetNavigationTree.ActiveNode.Text
        Catch exp As Exception
            _errorLogger.writeEntry(exp.Message, exp.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub


    ''' <summary>
    ''' Detect Workout rename on Workout Management pane.
    ''' </summary>
    Private Sub CommitNodeRename(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs)
        Try
            If _nodeTextBeforeEdit <> Me.ultraTreeWorkoutManagement.ActiveNode.Text Then
                If Me.ultraTreeWorkoutManagement.ActiveNode.Text = String.Empty Then 'do not allow empty
                    Me.ultraTreeWorkoutManagement.ActiveNode.Text = _nodeTextBeforeEdit
                    MsgBox(StringTable.Lookup(-1736393815))
                Else
                    Dim wNameText As String = Me.ultraTreeWorkoutManagement.ActiveNode.Text
                    Dim wParentNode As UltraTreeNode = Me.ultraTreeWorkoutManagement.ActiveNode.Parent
                    ' A root node has no parent and is never renamed here.
                    If wParentNode Is Nothing Then
                        Return
                    End If

                    ' The parent's key, a lookup prefix plus the parent's DataKey, tells which
                    ' branch the edited node is in: the first key marks a result, the second a
                    ' workout. A parent matching neither key leaves the new text on the node
                    ' without saving it.
                    Dim wWorkoutKey As String = StringTable.Lookup(-1736390242) + wParentNode.DataKey.ToString
                    Dim wWorkoutsKey As String = StringTable.Lookup(-1736390033) + wParentNode.DataKey.ToString
                    Select Case (wParentNode.Key)
                        Case wWorkoutKey
                            Dim wResultsRow As CurveDBDataSet.ResultsRow
                            ' Result IDs are converted to Int64 and workout IDs to Integer, so
                            ' DataKey is converted differently in the two branches.
                            wResultsRow = g_CurveDB.GetResultsTable.FindByResultID(CType(Me.ultraTreeWorkoutManagement.ActiveNode.DataKey, Int64))
                            ' Result names get no duplicate check, unlike workout names.
                            wResultsRow.CustomName = wNameText
                            Me.ResultsBindingSource.EndEdit()
                            Me.ResultsTableAdapter.Update(g_CurveDB.GetResultsTable)
                            g_CurveDB.AcceptChanges()
                        Case wWorkoutsKey
                            ' make sure name is unique
                            Dim the_DataView As DataView = New DataView(CType(g_CurveDB.GetProgramsTable, DataTable), String.Empty, StringTable.Lookup(-1736418113), DataViewRowState.CurrentRows)
                            Dim the_DataRowView() As DataRowView = the_DataView.FindRows(New Object() {wNameText})

                            If the_DataRowView.Length = 0 Then
                                Dim wAllWorkoutsRow As CurveDBDataSet.WorkoutsRow
                                For Each wAllWorkoutsRow In g_CurveDB.GetProgramsTable.Rows
                                    Dim nodeGroupAllWorkout As UltraTreeNode = GetNavigationTree.GetNodeByKey(CType(Me.ultraTreeWorkoutManagement.ActiveNode.DataKey, String))
                                    If Not (nodeGroupAllWorkout Is Nothing) Then
                                        nodeGroupAllWorkout.Text = wNameText
                                    End If
                                Next

                                Dim wUnassigned As CurveDBDataSet.UsersRow
                                For Each wUnassigned In g_CurveDB.GetUsersTable.Rows
                                    ' The keys use the same name-plus-user-ID form as in
                                    ' CommitWorkoutRename. _nodeTextBeforeEdit is still the name
                                    ' from before the edit.
                                    Dim nodeGroupAllWorkout As UltraTreeNode = ultraTreeWorkoutManagement.GetNodeByKey(_nodeTextBeforeEdit + wUnassigned.UsersID.ToString())
                                    If Not (nodeGroupAllWorkout Is Nothing) Then
                                        nodeGroupAllWorkout.Text = wNameText
                                        nodeGroupAllWorkout.Key = wNameText + wUnassigned.UsersID.ToString()
                                    End If
                                Next

                                lblEditProgramName.Text = wNameText

                                'rename workout in workout table
                                Dim wWorkoutsRow As CurveDBDataSet.WorkoutsRow = g_CurveDB.GetProgramsTable.FindByWorkoutID(CType(Me.ultraTreeWorkoutManagement.ActiveNode.DataKey, Integer))
                                wWorkoutsRow.WorkoutName = wNameText
                                Me.ResultsBindingSource.EndEdit()
                                Me.WorkoutsTableAdapter.Update(g_CurveDB.GetProgramsTable)
                                g_CurveDB.AcceptChanges()
                            Else
                                'if not succesful be sure to change name back to what it was
                                Me.ultraTreeWorkoutManagement.ActiveNode.Text = _nodeTextBeforeEdit
                                MsgBox(StringTable.Lookup(-1736399764))
                            End If
                    End Select
                End If
            End If

        Catch exp As Exception
            _errorLogger.writeEntry(exp.Message, exp.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Remember the node name before it is edited on the Workout Management pane.
    ''' </summary>
    Private Sub CaptureResultNodeText(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs)
        Try
            _nodeTextBeforeEdit = Me.ultraTreeWorkoutManagement.ActiveNode.Text
        Catch exp As Exception
            _errorLogger.writeEntry(exp.Message, exp.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub


    ''' <summary>
    ''' Converts a long seconds value to a string in format of HH:MM:SS
    ''' </summary>
    ''' <param name="seconds">seconds as a long</param>
    ''' <returns>string value of format HH:MM:SS</returns>
    Private Function FormatDuration(ByVal seconds As Long) As String

        Dim returnString As String

        Try
            Dim hours As String = StringTable.Lookup(-1736377807)
            Dim min As String = StringTable.Lookup(-1736377807)
            Dim sec As String = StringTable.Lookup(-1736377807)
            Dim hourValue As Long = 0
            Dim minValue As Long = 0
            Dim secValue As Long = 0

            ' Integer division splits the total: 3725 seconds gives 1 hour, 2 minutes and 5
            ' seconds.
            hourValue = seconds \ 3600
            minValue = (seconds - hourValue * 3600) \ 60
            secValue = (seconds - hourValue * 3600 - minValue * 60)

            hours = hourValue.ToString
            min = minValue.ToString
            sec = secValue.ToString

            ' Each part under 10 gets the lookup prefix so it stays two characters. Hours of 100
            ' or more print in full, so the result can be longer than eight characters.
            If hourValue < 10 Then
                hours = StringTable.Lookup(-1736377807) & hourValue.ToString
            End If

            If minValue < 10 Then
                min = StringTable.Lookup(-1736377807) & minValue.ToString
            End If

            If secValue < 10 Then
                sec = StringTable.Lookup(-1736377807) & secValue.ToString
            End If

            returnString = hours & StringTable.Lookup(-1736389873) & min & StringTable.Lookup(-1736389873) & sec

        Catch ex As Exception
            _errorLogger.writeEntry(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            ' On an exception the caller gets the lookup value rather than a formatted time.
            returnString = StringTable.Lookup(-1736377807)
        End Try

        Return returnString


    End Function

    ''' <summary>
    ''' Converts a string containing a value in the format of HH:MM:SS to 
    ''' a long value containing seconds
    ''' </summary>
    ''' <param name="time">string value in the format of HH:MM:SS</param>
    ''' 
    ''' <returns>long value of seconds</returns>
    Private Function ParseDuration2(ByVal time As String) As Long


        Dim returnValue As Long

        Try

            Dim secHours As Long = 0
            Dim secMinutes As Long = 0
            Dim sec As Long = 0

            ' Fields are read at fixed offsets 0, 3 and 6, so each must be exactly two digits with
            ' one separator between them: "01:02:05" gives 3600 + 120 + 5 = 3725. An empty string
            ' returns 0. A shorter string, a non-numeric field or Nothing throws, and the Catch
            ' also returns 0.
            If time.Length <> 0 Then

                secHours = CLng(CDbl(time.Substring(0, 2)) * 3600) ' Hours
                secMinutes = CLng(CDbl(time.Substring(3, 2)) * 60)  'minutes
                sec = CLng(time.Substring(6, 2))


            End If

            returnValue = secHours + secMinutes + sec

        Catch ex As Exception
            _errorLogger.writeEntry(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            returnValue = 0
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Browse filesystem for folder.
    ''' </summary>
    Private Sub BrowseFolder(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        ' A cancelled dialog leaves the editor as it was.
        If Me.FolderDialog.ShowDialog() = DialogResult.OK Then
            CType(txtExportCsv, TextEditorControlBase).Text = FolderDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Set up the chart's bottom axis for the selected view.
    ''' </summary>
    Private Sub UpdateChartAxis()
        ' When unchecked, the axis uses whole-number steps. When checked, the step and label
        ' format follow the distance unit.
        If (GetTimeDistCheckBox.Checked = False) Then 'default view

            GetTimePicker.Enabled = True
            CType(txtPEDistance, Control).Enabled = False
            GetPeChart.Chart.Axes.Bottom.Title.Text = StringTable.Lookup(-1736383405)
            GetPeChart.Chart.Axes.Bottom.Increment = 1
            GetPeChart.Chart.Axes.Bottom.Labels.ValueFormat = StringTable.Lookup(-1736377440)
        Else

            GetTimePicker.Enabled = False
            CType(txtPEDistance, Control).Enabled = True

            GetPeChart.Chart.Axes.Bottom.Title.Text = StringTable.Lookup(-1736411705)

            ' Two of the units get a 0.001 step with a decimal format and two get a step of 1. Any
            ' other unit keeps the step and format left by the previous call.
            Select Case UnitSettings.Units_Distance
                Case StringTable.Lookup(-1736386350)
                    GetPeChart.Chart.Axes.Bottom.Increment = 0.001
                    GetPeChart.Chart.Axes.Bottom.Labels.ValueFormat = StringTable.Lookup(-1736389706)
                Case StringTable.Lookup(-1736386394)
                    GetPeChart.Chart.Axes.Bottom.Increment = 1
                    GetPeChart.Chart.Axes.Bottom.Labels.ValueFormat = StringTable.Lookup(-1736377440)
                Case StringTable.Lookup(-1736386391)
                    GetPeChart.Chart.Axes.Bottom.Increment = 0.001
                    GetPeChart.Chart.Axes.Bottom.Labels.ValueFormat = StringTable.Lookup(-1736389706)
                Case StringTable.Lookup(-1736386419)
                    GetPeChart.Chart.Axes.Bottom.Increment = 1
                    GetPeChart.Chart.Axes.Bottom.Labels.ValueFormat = StringTable.Lookup(-1736377440)
            End Select
        End If
    End Sub

    Private Sub RefreshChartSettings(ByVal sender As Object, ByVal e As EventArgs)
        UpdateChartAxis()
        UpdateChart()
    End Sub


    ''' <summary>
    ''' Configures Units Distance as can be selected in Config Options
    ''' </summary>
    ''' 
    ''' <returns>valued converted in return to Units of Distance selected by the user</returns>
    ''' 
    Public Function ConfigureUnitsDistance(ByVal value As Single) As Single

        ' Single defaults to 0, so a distance unit that matches no branch returns 0. By branch:
        ' 1760 × 0.000568182 ≈ 1.0, 100 × 0.9144 = 91.44, 1000 × 0.0009144 = 0.9144, and 10 × 3 =
        ' 30.
        Dim returnValue As Single

        If (UnitSettings.Units_Distance = StringTable.Lookup(-1736386350)) Then
            returnValue = CSng(value * 0.000568182)

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386394)) Then
            returnValue = CSng(value * 0.9144)

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386391)) Then
            returnValue = CSng(value * 0.0009144)

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386419)) Then
            returnValue = value
        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386376)) Then
            returnValue = value * 3

        End If


        Return returnValue
    End Function

    ''' <summary>
    ''' Configures Units Power which can be selected for Config Options
    ''' </summary>
    ''' 
    ''' <returns>valued converted in return to Units of Power selected by the user</returns>
    ''' 
    Public Function ConfigureUnitsPower(ByVal value As Single) As Single

        Dim returnValue As Single

        ' Every power unit except the one tested returns the value unchanged. For the tested unit,
        ' 746 × 0.001341 ≈ 1.0.
        If (Units.PowerUnits = StringTable.Lookup(-1736399836)) Then
            returnValue = CSng(value * 0.001341)
        Else
            returnValue = value
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures Units Work which can be selected from the Config Options
    ''' </summary>
    ''' 
    ''' <returns>value converted in return to Units of Work selected by the user</returns>
    ''' 
    Public Function ConfigureUnitsWork(ByVal value As Single) As Single


        ' A work unit that matches no branch returns 0. Examples: 4184 × 0.239005736 ≈ 1000 and
        ' 3600 × 0.277777778 ≈ 1000.
        Dim returnValue As Single

        If (UnitSettings.Units_Work = StringTable.Lookup(-1736384612)) Then
            returnValue = CSng(value * 0.239005736)
        ElseIf ((UnitSettings.Units_Work = StringTable.Lookup(-1736384631))) Then
            returnValue = value
        ElseIf ((UnitSettings.Units_Work = StringTable.Lookup(-1736386451))) Then
            returnValue = CSng(value * 0.277777778)
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures Units Speed which can be selected from Config Options
    ''' </summary>
    ''' <returns>value converted in return to Units of Speed as selected by the user</returns>
    ''' 
    Public Function ConfigureUnitsSpeed(ByVal value As Single) As Single

        ' A speed unit that matches no branch returns 0. An input of 10 gives 20.45, 9.14, 32.91,
        ' 10 or 30, depending on the branch.
        Dim returnValue As Single

        If (UnitSettings.Units_Speed = StringTable.Lookup(-1736386465)) Then
            returnValue = CSng(value * 2.045)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736386514)) Then
            returnValue = CSng(value * 0.914)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736386502)) Then
            returnValue = CSng(value * 3.291)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736386334)) Then
            returnValue = value


        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736386540)) Then
            returnValue = value * 3
        End If

        Return returnValue

    End Function


    ''' <summary>
    ''' Configures Units of Workout Pace as can be selected by the user in Config Options
    ''' </summary>
    ''' <returns>value converted in return to selected Workout Pace</returns>
    ''' 
    ''' <remarks>
    ''' The graphing input function for pace, is in minutes per mile
    ''' </remarks>
    ''' 
    Public Function ConfigureUnitsPaceFromMinsPerMileTo(ByVal value As Single) As Single

        ' This pairs with ConfigureUnitsPaceToMinsPerMileFrom: 10 × 0.621 = 6.21, and 6.21 × 1.609
        ' ≈ 9.99. Because the factors are rounded, a round trip drifts slightly. An unmatched unit
        ' returns 0.
        Dim returnValue As Single

        'present function accepts mins/mile as an input and outputs the properly converted values
        If (UnitSettings.Units_Pace = StringTable.Lookup(-1736384559)) Then
            returnValue = value
        ElseIf (UnitSettings.Units_Pace = StringTable.Lookup(-1736384606)) Then
            returnValue = CSng(value * 0.621)
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures Units of Workout Pace when converting from user-selected units to minutes/mile
    ''' units. Called when data is being input for processing.
    ''' </summary>
    ''' <returns>value converted in return to selected Workout Pace</returns>
    ''' 
    ''' <remarks>The graphing input function for pace, is in minutes per mile</remarks>
    ''' 
    Public Function ConfigureUnitsPaceToMinsPerMileFrom(ByVal value As Single) As Single

        ' These factors are the inverses of ConfigureUnitsPaceFromMinsPerMileTo and must change
        ' together with them. An unmatched unit returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Pace = StringTable.Lookup(-1736384559)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Pace = StringTable.Lookup(-1736384606)) Then

            returnValue = CSng(value * 1.609)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Converts the Workout Speed from miles per hour, as the device reports it,
    ''' to the units selected in Config Options
    ''' </summary>
    ''' <returns>value converted in return to selected Workout Speed</returns>
    ''' 
    ''' <remarks>The input to the function is in miles per hour</remarks>
    ''' 
    Public Function ConfigureUnitsSpeedFromMilesPerHrTo(ByVal value As Single) As Single

        ' This pairs with ConfigureUnitsSpeedToMilesPerHrFrom: 10 × 0.447 = 4.47, and 4.47 × 2.237
        ' ≈ 9.999. Some of the unit lookups tested here differ from those in ConfigureUnitsSpeed.
        ' An unmatched unit returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Speed = StringTable.Lookup(-1736386465)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399822)) Then

            returnValue = CSng(value * 0.447)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399871)) Then

            returnValue = CSng(value * 1.609)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Reconfigures the Workout Speed from user-selected units to the original units reported by
    ''' the device (Miles per Hour)
    ''' </summary>
    ''' <returns>value converted in return to Miles per Hour</returns>
    ''' 
    ''' <remarks>The input is user-selected and the return value (final) is in miles per hour</remarks>
    ''' 
    Public Function ConfigureUnitsSpeedToMilesPerHrFrom(ByVal value As Single) As Single

        Dim returnValue As Single

        If (UnitSettings.Units_Speed = StringTable.Lookup(-1736386465)) Then
            returnValue = value

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399822)) Then

            returnValue = CSng(value * 2.237)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399871)) Then

            returnValue = CSng(value * 0.621)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Convert Speed from Kilometers/hour to the user-selected (in Config Options) units that the user 
    ''' has selected inorder to present the correct output
    ''' </summary>
    ''' <returns>value Kilometers/hour as converted to selected units</returns>
    ''' 
    ''' <remarks>
    ''' The input to the function is in Kilometers/hour, the output is in user-selected units
    ''' </remarks>
    ''' 
    Public Function ConfigureUnitsSpeedFromKilometersPerHrTo(ByVal value As Single) As Single

        ' With ConfigureUnitsSpeedToKilometersPerHrFrom, 36 × 0.278 = 10.008 and 10.008 × 3.6 ≈
        ' 36.03, so round trips are inexact. An unmatched unit returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Speed = StringTable.Lookup(-1736386465)) Then

            returnValue = CSng(value * 0.621)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399822)) Then

            returnValue = CSng(value * 0.278)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399871)) Then

            returnValue = value

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Converts the user-selected units of speed (in Config Options) into Kilometers/hour
    ''' </summary>
    ''' <returns>value converted to Kilometers/hour</returns>
    ''' 
    ''' <remarks>The input is in the user-selected units and the return is in 
    ''' kilometers/hour</remarks>
    ''' 
    Public Function ConfigureUnitsSpeedToKilometersPerHrFrom(ByVal value As Single) As Single

        Dim returnValue As Single

        If (UnitSettings.Units_Speed = StringTable.Lookup(-1736386465)) Then

            returnValue = CSng(value * 1.609)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399822)) Then

            returnValue = CSng(value * 3.6)

        ElseIf (UnitSettings.Units_Speed = StringTable.Lookup(-1736399871)) Then
            returnValue = value


        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Converts the workout Distance from the Miles reported by the device to the
    ''' user-selected Units (in Config Options)
    ''' </summary>
    ''' <returns>value converted in return to Units of Distance as selected by the user</returns>
    ''' 
    Public Function ConfigureUnitsDistanceFromMilesTo(ByVal value As Single) As Single

        ' One mile gives 1.609, 1609.344, 1760 or 5280, depending on the branch.
        ' ConfigureUnitsDistanceToMilesFrom holds the inverse factors, and the two must change
        ' together. An unmatched unit returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Distance = StringTable.Lookup(-1736386350)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386391)) Then

            returnValue = CSng(value * 1.609)

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386394)) Then

            returnValue = CSng(value * 1609.344)
        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386419)) Then
            returnValue = value * 1760
        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386376)) Then
            returnValue = value * 5280

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Converts the user-selected Distance (in Config Options) back to Miles
    ''' </summary>
    ''' <returns>value converted to Miles</returns>
    ''' 
    ''' <remarks>
    ''' The input value is in user-selected units and the final output is in Miles
    ''' </remarks>
    ''' 
    Public Function ConfigureUnitsDistanceToMilesFrom(ByVal value As Single) As Single

        Dim returnValue As Single

        If (UnitSettings.Units_Distance = StringTable.Lookup(-1736386350)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386391)) Then

            returnValue = CSng(value * 0.621)

        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386394)) Then

            ' 1609.344 × 0.000621371192 ≈ 1.0, so this pair round-trips closely, unlike the 1.609
            ' and 0.621 pair.
            returnValue = CSng(value * 0.000621371192)


        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386419)) Then
            returnValue = CSng(value * 0.000568181818)
        ElseIf (UnitSettings.Units_Distance = StringTable.Lookup(-1736386376)) Then
            returnValue = CSng(value * 0.000189393939)
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures the workout Force as selected by the User in Config Options
    ''' from the original value in pounds
    ''' </summary>
    ''' <returns>value converted in return to selected units of Force</returns>
    ''' 
    Public Function ConfigureUnitsForce(ByVal value As Single) As Single

        Dim returnValue As Single

        ' Every unit except the one tested is multiplied by 4.448, so 10 gives 44.48.
        If (UnitSettings.Units_Weight = StringTable.Lookup(-1736384759)) Then
            returnValue = value
        Else
            returnValue = CSng(value * 4.448)
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures the Units of Work from the original value in Calories to 
    ''' the user-selected value from Config Options
    ''' </summary>
    ''' <returns>value converted in return to selected Units of Work from Calories</returns>
    ''' 
    Public Function ConfigureUnitsWorkFromCaloriesTo(ByVal value As Single) As Single

        ' An input of 100 gives 100, 418.4 or 116.2, depending on the branch. An unmatched unit
        ' returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Work = StringTable.Lookup(-1736384612)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Work = StringTable.Lookup(-1736384631)) Then

            returnValue = CSng(value * 4.184)

        ElseIf (UnitSettings.Units_Work = StringTable.Lookup(-1736386451)) Then

            returnValue = CSng(value * 1.162)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Configures the weight value, which is in pounds, to display Workout Weight
    ''' in the unit selected by the user (in Config Options)
    ''' </summary>
    ''' <returns>value configured in return to selected Unit of Weight</returns>
    ''' 
    Public Function ConfigureUnitsWeightFromPoundsTo(ByVal value As Single) As Single

        ' An input of 100 gives 45.4, and ConfigureUnitsWeightToPoundsFrom turns 45.4 back into
        ' about 100.1. An unmatched unit returns 0.
        Dim returnValue As Single

        If (UnitSettings.Units_Weight = StringTable.Lookup(-1736384759)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Weight = StringTable.Lookup(-1736384740)) Then

            returnValue = CSng(value * 0.454)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' When User has selected one of the weight units in Config Options the value needs to be converted to
    ''' pounds.
    ''' </summary>
    ''' <returns>value converted to pounds</returns>
    ''' 
    Public Function ConfigureUnitsWeightToPoundsFrom(ByVal value As Single) As Single

        Dim returnValue As Single

        If (UnitSettings.Units_Weight = StringTable.Lookup(-1736384759)) Then

            returnValue = value

        ElseIf (UnitSettings.Units_Weight = StringTable.Lookup(-1736384740)) Then

            returnValue = CSng(value * 2.205)

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Update the check box text to match its check state.
    ''' </summary>
    Private Sub UpdateCheckBoxText(ByVal sender As Object, ByVal e As EventArgs)
        ' Each of the three check states gets its own text.
        If (GetAutoSaveCheckBox.CheckState = CheckState.Unchecked) Then
            GetAutoSaveCheckBox.Text = StringTable.Lookup(-1736376837)

        ElseIf (GetAutoSaveCheckBox.CheckState = CheckState.Indeterminate) Then
            GetAutoSaveCheckBox.Text = StringTable.Lookup(-1736399853)
        Else

            GetAutoSaveCheckBox.Text = StringTable.Lookup(-1736399640)

        End If

    End Sub

    ''' <summary>
    ''' Show or hide the group node and the group mode option.
    ''' </summary>
    Private Sub ToggleNodeVisibility(ByVal sender As Object, ByVal e As EventArgs)
        If Me.GetEnableGroupModeCheckBox.Checked Then
            Me.ultraTreeWorkoutManagement.Nodes(StringTable.Lookup(-1736390409)).Visible = True
            Me.GetGroupModeCheckBox.Visible = True
        Else
            Me.ultraTreeWorkoutManagement.Nodes(StringTable.Lookup(-1736390409)).Visible = False
            ' Group mode is unchecked before it is hidden, so it cannot stay on while its option
            ' is out of sight.
            Me.GetGroupModeCheckBox.Checked = False
            Me.GetGroupModeCheckBox.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Stop the timer and clear the capture flag.
    ''' </summary>
    Private Sub OnThrottleTimerElapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Disabling the timer makes it fire once per start, and _isCapturingInput stays True until
        ' this runs.
        tmrKeyFobDetect.Enabled = False
        _isCapturingInput = False
    End Sub

    ''' <summary>
    ''' Passes the argument through as the worker's result.
    ''' </summary>
    Private Sub ProcessWorkerTask(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' DoWork runs on a worker thread. The argument is handed unchanged to OnWorkerCompleted
        ' through e.Result.
        e.Result = e.Argument

    End Sub

    ''' <summary>
    ''' Loads the data named by the worker's result.
    ''' </summary>
    Private Sub OnWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' The result is the argument given when the worker was started, and it must be a String.
        LoadUserData(CType(e.Result, String))

    End Sub

    ''' <summary>
    ''' Play the sound selected in the options.
    ''' </summary>
    Private Sub PlaySelectedSound()
        Try
            ' The player form is shown for every selection except the first case, which also
            ' returns before anything plays.
            If lblStageCommand.Text <> StringTable.Lookup(-1736386676) Then
                My.Forms.frmSoundPlayer.Show(Me)
            End If
            ' Stopping first ends any sound that is still playing, even when the selection plays
            ' nothing.
            My.Computer.Audio.Stop()
            Dim soundName As String = lblStageCommand.Text
            Select Case soundName
                Case StringTable.Lookup(-1736386676)
                    Return
                Case StringTable.Lookup(-1736388500)
                    ' The default sound comes from the embedded audio resources, not from a file.
                    My.Computer.Audio.Play(AudioResources.DefaultSound, AudioPlayMode.Background)
                Case StringTable.Lookup(-1736388532)
                    ' Sound files are resolved against the application folder. A missing file
                    ' throws, and the Catch only logs it.
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & StringTable.Lookup(-1736399680), AudioPlayMode.Background)
                Case StringTable.Lookup(-1736382862)
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & StringTable.Lookup(-1736399709), AudioPlayMode.Background)
                Case StringTable.Lookup(-1736388603)
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & StringTable.Lookup(-1736399687), AudioPlayMode.Background)
                Case StringTable.Lookup(-1736388378)
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & StringTable.Lookup(-1736399713), AudioPlayMode.Background)
                Case StringTable.Lookup(-1736388410)
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & StringTable.Lookup(-1736399500), AudioPlayMode.Background)
            End Select
        Catch ex As Exception
            _errorLogger.writeEntry(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Enable the server settings only when the server database is selected.
    ''' </summary>
    Private Sub ToggleEditorControls(ByVal sender As Object, ByVal e As EventArgs)
        If GetServerDbRadioButton.Checked Then
            gbxServerInf.Enabled = True
            ' The server name editor is enabled and disabled together with the group box.
            CType(GetServerNameEditor, Control).Enabled = True
        Else
            gbxServerInf.Enabled = False
            CType(GetServerNameEditor, Control).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Try to open a connection to the database server with the entered settings.
    ''' </summary>
    Private Sub TestConnection(ByVal sender As Object, ByVal e As EventArgs)
        Dim connection As Mono.Data.Sqlite.SqliteConnection
        Dim connectionString As String
        Try
            ' The connection string is built from the entered server name, user name and password,
            ' placed between fixed lookup parts.
            connectionString = StringTable.Lookup(-1736396226) & CType(GetServerNameEditor, TextEditorControlBase).Text & StringTable.Lookup(-1736396277) & GetDbUserNameTextBox.Text & StringTable.Lookup(-1736396040) & GetDbPasswordTextBox.Text & StringTable.Lookup(-1736396073)
            connection = New Mono.Data.Sqlite.SqliteConnection()
            Me.Cursor = Cursors.WaitCursor
            connection.ConnectionString = connectionString
            connection.Open()
            ' The success message appears only after Open returns without an exception.
            MsgBox(StringTable.Lookup(-1736399543))
            connection.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset on both the success path and the failure path.
            Me.Cursor = Cursors.Default
            ' Any failure, including a malformed connection string, is shown to the user as the
            ' exception's own message.
            MsgBox(ex.Message.ToString())
        End Try
    End Sub

#End Region

End Class
