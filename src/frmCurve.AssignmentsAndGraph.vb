' Handles assignment of workouts to users and the graph controls of the curve form. Deleting and
' adding assignments keeps three things in step: the dataset's RefUsersPrograms and Programs
' tables, the database (through the programs adapter's Update), and two trees. In the navigation
' tree, workout nodes are keyed by their id as a string. In the user tree, each user's workout
' nodes are keyed by workout name plus UsersID, so node text must stay equal to WorkoutName. The
' checkbox handlers switch graph panels and series on and off. The interpolation functions let
' DrawCursorMarkers place a dot on each visible series at the cursor's X value.
Imports DragNDrop.Structure
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports DragNDrop
Imports Steema.TeeChart.Tools
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart
Imports Steema.TeeChart.Functions
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.IO


Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    'USE THIS TO STORE MOUSE POSITION X FOR POINTING FINGERS

    Private Sub DeleteNode(ByVal ariaType As Infragistics.Win.UltraWinTree.UltraTree)
        ' Deletes the active node of the tree passed in. The navigation tree removes a whole
        ' workout and its copy under every user. Any other tree is treated as the user tree, where
        ' one assignment or an unassigned workout is removed.
        Dim deleteTrack As UltraTreeNode
        Dim dvprogrm As DataView

        ' The view is sorted by UsersID then WorkoutsID, so FindRows below must get its two key
        ' values in that same order. It is built before any delete, so it holds only current rows.
        dvprogrm = New DataView(GetDataSet().GetRefUsersProgramsTable(), "", "UsersID,WorkoutsID", DataViewRowState.CurrentRows)
        Dim getPastTense As String
        Dim myName As Integer
        Dim response As MsgBoxResult
        Dim getRows As CurveDBDataSet.RefUsersProgramsDataTable
        Dim drv() As DataRowView
        Dim theUsersRows As CurveDBDataSet.UsersRow

        Try
            ' The node text is kept because user-tree child keys are built as text plus UsersID.
            getPastTense = ariaType.ActiveNode.Text
            ' On both trees a workout node's DataKey is its WorkoutsID; AddUserToWorkout sets it
            ' that way for user-tree children.
            myName = CType(ariaType.ActiveNode.DataKey, Integer)

            ' The tree is chosen by reference identity, not by type, since both trees are
            ' UltraTrees.
            If ariaType Is GetNavigationTree() Then

                'HERE WE TAKE A LOOK TO SEE HOW MANY NODES WE HAVE IN THE TREE
                'THEN TAKE A LOOK HOW MANY RefUSERSPROGRAM ROWS WE HAVE FOR THAT NODE

                getRows = GetProgramsAdapter().GetRowsByWorkoutsID(New Integer?(myName)) 'Added cast because it was confusing overloaded call

                ' The count is the number of assignment rows for this workout across all users;
                ' for a workout given to 3 users the prompt says "with 3 assignment(s)".
                response = MsgBox("Are you sure you want to delete " & _
ariaType.ActiveNode.Text & " with " & getRows.Rows.Count.ToString & _
 " assignment(s)?" _
                , MsgBoxStyle.YesNo)

                If response = MsgBoxResult.No Then
                    Exit Sub
                End If

                'Loop for deleting it's subnodes
                For Each theUsersRows In GetDataSet().GetUsersTable().Rows

                    ' The key matches the one AddUserToWorkout gives, e.g. text "Intervals" and
                    ' user 12 give "Intervals12". A user without that workout returns Nothing and
                    ' is skipped.
                    deleteTrack = GetUserTree().GetNodeByKey(getPastTense & theUsersRows.UsersID.ToString)
                    If Not deleteTrack Is Nothing Then
                        deleteTrack.Remove()
                    End If
                Next


                ' The neighbour is taken before Remove, because a removed node has no visible
                ' neighbours. The previous node is preferred; the next one is used when the
                ' deleted node was first.
                deleteTrack = ariaType.ActiveNode.PrevVisibleNode
                If deleteTrack Is Nothing Then
                    deleteTrack = ariaType.ActiveNode.NextVisibleNode
                End If

                'Delete Node from TreeView
                ariaType.ActiveNode.Remove()
                If Not deleteTrack Is Nothing Then
                    ariaType.ActiveNode = deleteTrack
                    deleteTrack.Selected = True
                End If

                'in the datarow in the dataset
                GetDataSet().GetProgramsTable().GetWorkoutsRowByWorkoutsID(myName).Delete()

            Else

                'in this loop we have to check the rows in refuserprograms to see if we are deleting
                'a workout whether subbed(deleting) or not subbed(deleting mother and child nodes)
                'added cast because it was confusing overloaded call
                getRows = GetProgramsAdapter().GetRowsByUsersID_WorkoutsID(GetUserTree().ActiveNode.Parent.DataKey, New Integer?(myName))

                ' The parent node's DataKey is used as UsersID, so this branch expects the active
                ' node to sit directly under a user's programs node.
                If getRows.Rows.Count <> 0 Then

                    response = MsgBox("Are you sure you want to delete " & _
                                ariaType.ActiveNode.Text & " with " & getRows.Rows.Count.ToString & " assignment(s)?" _
                                , MsgBoxStyle.YesNo)

                    If response = MsgBoxResult.No Then
                        Exit Sub
                    End If

                Else
                    'its a regular no assignment present situation


                    response = MsgBox("Are you sure you want to delete " & ariaType.ActiveNode.Text & _
                    " ?", MsgBoxStyle.YesNo)

                    If response = MsgBoxResult.No Then
                        Exit Sub
                    End If


                End If

                ' With no assignment row, the workout itself goes. It is found in the navigation
                ' tree by CStr of its id, and the Programs row is deleted only when that node
                ' exists.
                If getRows.Rows.Count = 0 Then
                    deleteTrack = GetNavigationTree().GetNodeByKey(CStr(myName))
                    If Not deleteTrack Is Nothing Then
                        deleteTrack.Remove()
                        deleteTrack = Nothing

                        GetDataSet().GetProgramsTable().GetWorkoutsRowByWorkoutsID(myName).Delete()

                    End If
                Else
                    ' Otherwise only the link row is removed, found by the parent's DataKey as
                    ' UsersID and the node's DataKey as WorkoutsID.
                    deleteTrack = GetUserTree().ActiveNode

                    drv = dvprogrm.FindRows(New Object() _
                        {deleteTrack.Parent.DataKey, GetUserTree().ActiveNode.DataKey})

                    ' With no matching row, the method returns before touching the user tree, so
                    ' the node stays visible.
                    If drv.Length = 0 Then
                        Exit Sub
                    End If

                    drv(0).Delete()

                    ' Update must run before AcceptChanges: AcceptChanges drops the deleted row
                    ' from the table's change list, and the adapter would then never send the
                    ' delete.
                    GetProgramsAdapter().Update(GetDataSet().GetRefUsersProgramsTable())
                    GetDataSet().GetRefUsersProgramsTable().AcceptChanges()
                End If


                ' Same neighbour choice as for the navigation tree. The active user-tree node is
                ' removed in both the assigned and unassigned cases.
                deleteTrack = GetUserTree().ActiveNode.PrevVisibleNode
                If deleteTrack Is Nothing Then
                    deleteTrack = GetUserTree().ActiveNode.NextVisibleNode
                End If

                'Delete Node from TreeView
                GetUserTree().ActiveNode.Remove()
                If Not deleteTrack Is Nothing Then
                    GetUserTree().ActiveNode = deleteTrack
                    deleteTrack.Selected = True
                    deleteTrack = Nothing
                End If
            End If

            ' Pending edits in the users binding source are committed before the program control
            ' is rebuilt.
            GetUsersBindingSource().EndEdit()

            ' The program control is rebuilt from the Programs table, so a deleted workout no
            ' longer appears there.
            Me.GetProgramControl().RefreshTree(GetDataSet().GetProgramsTable())


            ' AcceptChanges on the whole dataset makes local deletions final, including the
            ' Programs row deleted above, so that row no longer counts as a pending change.
            Me.GetDataSet().AcceptChanges()

        Catch ex As Exception
            ' Errors are only logged. Tree changes made before the failure stay in place, and the
            ' user gets no message.
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Enables the save button; DisableControls2 is its counterpart.
    ''' </summary>
    Private Sub EnableControls2()
        Try
            Me.btnSave.Enabled = True

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Friend, so other classes in the assembly can turn saving off.
    ''' </summary>
    Friend Sub DisableControls2()
        Try
            Me.btnSave.Enabled = False

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the navigation tree's active workout to the current user, unless the pair already
    ''' exists.
    ''' </summary>
    Private Sub ToggleWorkoutMembership()
        Try
            Dim selectedUsersProgramsRow As CurveDBDataSet.RefUsersProgramsRow


            ' A user id of 0 counts as no user selected. The hint appears 18 pixels above the
            ' cursor for 5000 ms.
            If GetCurrentUserId() = 0 Then

                ToolTipHints().Show("Please select a user.", Me, Cursor.Position.X, Cursor.Position.Y - 18, 5000)
            Else
                Dim getcount As CurveDBDataSet.WorkoutsRow

                ' The navigation node's DataKey is taken as the WorkoutsID. If no Programs row
                ' exists, the method leaves without any hint.
                getcount = GetDataSet().GetProgramsTable().GetWorkoutsRowByWorkoutsID(CType(GetNavigationTree().ActiveNode.DataKey, Integer))
                If getcount Is Nothing Then
                    Exit Sub
                End If

                ' This is a linear scan of every assignment row; a match on both WorkoutsID and
                ' UsersID stops before anything is added.
                For Each selectedUsersProgramsRow In GetDataSet().GetRefUsersProgramsTable().Rows

                    If selectedUsersProgramsRow.WorkoutsID = getcount.WorkoutsID AndAlso GetCurrentUserId() = selectedUsersProgramsRow.UsersID Then

                        ToolTipHints().Show("Workout  is already assigned to ", Me, Cursor.Position.X, Cursor.Position.Y - 18, 2000)
                        Exit Sub 'For
                    End If
                Next
                ' The hint is shown before the call, so it appears even if the add then fails.
                ToolTipHints().Show("Workout assigned to ", Me, Cursor.Position.X, Cursor.Position.Y - 18, 2000)
                AddUserWorkout(getcount.WorkoutsID)
            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
            ' Unlike the other handlers here, this one also shows the full exception text to the
            ' user.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a RefUsersPrograms row for the pair, saves it, and hangs a child node for the workout
    ''' under that user's programs node.
    ''' </summary>
    Friend Sub AddUserToWorkout(ByVal sourceUsersID As Integer, ByVal sourceWorkoutsID As Integer)

        Dim dvprogrm As New DataView(GetDataSet().GetRefUsersProgramsTable(), "", "UsersID,WorkoutsID", DataViewRowState.CurrentRows)
        Dim newrow As CurveDBDataSet.RefUsersProgramsRow
        Dim myName As String
        Dim getPastTense As String
        Dim getRows As CurveDBDataSet.WorkoutsRow
        Dim drv() As DataRowView
        Dim theCurveNode As UltraTreeNode


        Try
            Try

                ' The key values go in view sort order (UsersID, WorkoutsID). An existing pair
                ' returns at once, so duplicates add neither a row nor a node.
                drv = dvprogrm.FindRows(New Object() _
               {sourceUsersID, sourceWorkoutsID})

                If drv.Length <> 0 Then
                    Exit Sub
                End If

                newrow = GetDataSet().GetRefUsersProgramsTable().NewRefUsersProgramsRow
                newrow.UsersID = sourceUsersID
                newrow.WorkoutsID = sourceWorkoutsID

                ' The row is added, the binding source edit ends, the adapter inserts the row into
                ' the database, and only then is it accepted locally, as in DeleteNode.
                GetDataSet().GetRefUsersProgramsTable().Rows.Add(newrow)

                Me.RefUsersProgramsBindingSource.EndEdit()

                'update the refandusers
                GetProgramsAdapter().Update(GetDataSet().GetRefUsersProgramsTable())

                GetDataSet().GetRefUsersProgramsTable().AcceptChanges()


                'Then get the node name to create a child node
                getRows = GetDataSet().GetProgramsTable().GetWorkoutsRowByWorkoutsID(sourceWorkoutsID)

                ' The assignment is already saved at this point; an unknown workout only means no
                ' tree node is made.
                If getRows Is Nothing Then
                    Exit Sub
                End If

                ' The user's programs node, keyed as PopulateNodes keys it (its prefix & UsersID);
                ' OnTreeNodeClick relies on the same key to recognise the parent.
                theCurveNode = GetUserTree().GetNodeByKey(NameLookup.Lookup(-1736390033) & sourceUsersID)

                ' Text is WorkoutName and key is WorkoutName & UsersID, e.g. "Intervals" for user
                ' 12 gives "Intervals12". DeleteNode rebuilds this same key to find the node.
                myName = getRows.WorkoutName
                getPastTense = getRows.WorkoutName.ToString & sourceUsersID.ToString

                Dim getMainNodeKey As Integer = getRows.WorkoutsID

                ' If the user's programs node was not found, theCurveNode is Nothing, and this
                ' call throws into the inner handler below.
                theCurveNode = theCurveNode.Nodes.Add(getPastTense, myName)

                ' The WorkoutsID goes into the DataKey so that OpenWorkoutNode and DeleteNode can
                ' read the id without looking up the name.
                theCurveNode.DataKey = getMainNodeKey

                ' ProgramType "General" gets the program icon; any other value gets image index 4
                ' of the user image list.
                If getRows.ProgramType = "General" Then

                    theCurveNode.Override.NodeAppearance.Image = AudioResources.ProgramIcon
                Else
                    theCurveNode.Override.NodeAppearance.Image = Me.ImageListUserCollection.Images(4)
                End If
            Catch ex As Exception
                _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
                ' The inner handler logs the error and shows the failing method. The outer handler
                ' only catches errors thrown by this handler itself.
                MsgBox("There has been a posible error =>" & ex.TargetSite.ToString)
            End Try
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the unit labels from the current _unitSettings. Each label joins a fixed prefix,
    ''' one unit string and a fixed suffix, so this needs calling again after the unit settings
    ''' change.
    ''' </summary>
    Friend Sub UpdateLabels()

        Try
            Me.lblUnitSpeed.Text = "Peak Power: " & Me._unitSettings.SpeedUnits & " w"
            Me.lblUnitSpeed2.Text = "Peak Power: " & Me._unitSettings.SpeedUnits & " w"
            Me.lblUnitWeight.Text = "Peak Power: " & Me._unitSettings.WeightUnits & " w"
            Me.lblUnitSpeed1.Text = "Peak Power: " & Me._unitSettings.SpeedUnits & " w"
            Me.lblUnitWork.Text = "Peak Power: " & Me._unitSettings.WorkUnits & " w"
            Me.lblUnitWork1.Text = "Peak Power: " & Me._unitSettings.WorkUnits & " w"
            Me.lblUnitDistance.Text = "Peak Power: " & Me._unitSettings.DistanceUnits & " w"
            Me.lblUnitDistance1.Text = "Peak Power: " & Me._unitSettings.DistanceUnits & " w"
            Me.lblUnitPace.Text = "Peak Power: " & Me._unitSettings.PaceUnits & " w"


        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try


    End Sub

    Private Sub OnTabChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangingEventArgs)
        Try
            ' Matching is on the exact tab text, padding spaces included. A renamed tab falls to
            ' Case Else and shows the FirstTab panel.
            Select Case e.Tab.Text

                ' The Program and Editor tabs show the UpperGraph panel; every other tab shows
                ' FirstTab instead. Exactly one of the two is visible.
                Case "  Program  ", "  Editor  "

                    'Editor
                    Me.GetStatusBar().Panels("UpperGraph").Visible = True
                    Me.GetStatusBar().Panels("FirstTab").Visible = False

                Case Else
                    Me.GetStatusBar().Panels("UpperGraph").Visible = False
                    Me.GetStatusBar().Panels("FirstTab").Visible = True

            End Select
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' In the navigation tree only level-1 nodes, the children of a root, open a workout; clicks on
    ''' roots or deeper nodes do nothing.
    ''' </summary>
    Private Sub OnTreeClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            Dim activeNode As Infragistics.Win.UltraWinTree.UltraTreeNode

            activeNode = Me.GetNavigationTree().ActiveNode
            If activeNode Is Nothing Then
                Exit Sub
            End If
            Dim intCaseSelect As Integer

            ' The node's level drives the action, not the clicked position; the handler acts on
            ' whichever node is active.
            intCaseSelect = activeNode.Level

            Select Case intCaseSelect
                Case 1
                    OpenWorkoutNode(Me.GetNavigationTree())
            End Select
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub


    Private Sub OnTreeNodeClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim activeNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim masterKey As String

        Dim newNodeParent As String
        Try

            activeNode = GetUserTree().ActiveNode

            If activeNode Is Nothing Then
                Exit Sub
            End If


            Select Case activeNode.Level
                Case 0
                    ' A root node named "Archive" is left as it is; every other root is expanded.
                    If (GetUserTree().ActiveNode.Text = "Archive") Then
                        Return

                    Else
                        ExpandActiveNode()
                    End If

                ' The parent of a level-2 node decides the action: a "todeleteNode" & id parent
                ' starts a run, and a programs-node parent opens the workout. Any other parent, and
                ' level 1, do nothing.
                Case 2
                    ' Both candidate keys come from the parent's DataKey, e.g. DataKey 5 gives
                    ' "todeleteNode5". A parent without a DataKey makes ToString throw, and the
                    ' error is logged below.
                    masterKey = "todeleteNode" & activeNode.Parent.DataKey.ToString
                    newNodeParent = NameLookup.Lookup(-1736390033) & activeNode.Parent.DataKey.ToString

                    Select Case activeNode.Parent.Key
                        Case masterKey
                            StartRun()

                        Case newNodeParent
                            OpenWorkoutNode(GetUserTree())

                    End Select

            End Select

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    Private Sub OnPanelsToggled(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Graph 1 is shown or hidden together with its server info label and GroupBox3. It is
            ' refreshed only when shown, so it redraws with current data.
            If Me.chkGraph1.Checked = True Then

                'Enable Limits on graph.
                Me.GetTGraph1().Visible = True
                Me.GetServerInfoLabelOne().Visible = True
                Me.GroupBox3.Visible = True
                Me.GetTGraph1().Refresh()

            Else
                'Disable Limits on graph
                Me.GetTGraph1().Visible = False
                Me.GetServerInfoLabelOne().Visible = False
                Me.GroupBox3.Visible = False
            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    Private Sub OnSecondaryPanelToggled(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The same switch for graph 2, with its program name label and GroupBox5, but without
            ' a refresh.
            If Me.chkGraph2.Checked = True Then
                Me.GetTGraph2().Visible = True
                Me.lblProgramNameG2.Visible = True
                Me.GroupBox5.Visible = True

            Else
                Me.GetTGraph2().Visible = False
                Me.lblProgramNameG2.Visible = False
                Me.GroupBox5.Visible = False

            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Series indexes 0 to 3 must be in the same order in both graphs. Each checkbox also sets one
    ''' Options flag: distance sets ShowDistance, speed ShowSpeed, heart rate ShowHeartRate and
    ''' target speed ShowTargetSpeed.
    ''' </summary>
    Private Sub OnSeriesOneToggled(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Series 0 changes in both graphs together, so the two graphs show the same series
            ' set.
            If Me.chkDistance.Checked = True Then
                Me.GetTGraph1().Series(0).Visible = True
                Me.GetTGraph2().Series(0).Visible = True

                Me.Options.ShowDistance = True

            Else

                Me.GetTGraph1().Series(0).Visible = False
                Me.GetTGraph2().Series(0).Visible = False

                Me.Options.ShowDistance = False
            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    Private Sub OnSeriesTwoToggled(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Before the graph handle exists, this returns early. The speed series and
            ' ShowSpeed then keep their previous state until the box changes again.
            If Me.GetTGraph1().IsHandleCreated = False Then

                Exit Sub
            End If
            If Me.chkSpeed.Checked = True Then

                ' Series index 1 is assumed to be speed in both graphs.
                Me.GetTGraph1().Series(1).Visible = True
                Me.GetTGraph2().Series(1).Visible = True
                Me.Options.ShowSpeed = True

            Else
                Me.GetTGraph1().Series(1).Visible = False
                Me.GetTGraph2().Series(1).Visible = False
                Me.Options.ShowSpeed = False

            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
    End Sub

    Private Sub OnSeriesThreeToggled(ByVal sender As Object, ByVal e As System.EventArgs)


        Try
            ' Series index 2 is assumed to be heart rate in both graphs.
            If Me.chkHeartRate.Checked = True Then
                Me.GetTGraph1().Series(2).Visible = True
                Me.GetTGraph2().Series(2).Visible = True
                Me.Options.ShowHeartRate = True

            Else
                Me.GetTGraph1().Series(2).Visible = False
                Me.GetTGraph2().Series(2).Visible = False
                Me.Options.ShowHeartRate = False

            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    Private Sub OnSeriesFourToggled(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Series index 3 is assumed to be target speed in both graphs.
            If Me.chkTargetSpeed.Checked = True Then
                Me.GetTGraph1().Series(3).Visible = True
                Me.GetTGraph2().Series(3).Visible = True
                Me.Options.ShowTargetSpeed = True

            Else
                Me.GetTGraph1().Series(3).Visible = False
                Me.GetTGraph2().Series(3).Visible = False
                Me.Options.ShowTargetSpeed = False

            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Linear interpolation of Y at xValue. It finds the first point whose X exceeds xValue and
    ''' draws a straight line between that point and the one before it.
    ''' </summary>
    Private Function InterpolateY(ByVal srs As Steema.TeeChart.Styles.Custom, ByVal firstIndex As Integer, ByVal lastIndex As Integer, ByVal xValue As Double) As Double
        Try

            Dim xDiff As Double
            Dim yDiff As Double
            Dim index As Integer = 0

            ' An empty series skips the block, and the function ends without Return, so it yields
            ' 0.
            If ((srs.XValues.Count) > 0) Then
                ' The search starts at index 0 and stops at the first X above xValue, or at
                ' lastIndex + 1 when none is larger. X values must be ascending for this to find
                ' the right segment.
                While (index <= lastIndex)

                    If srs.XValues.Value(index) > xValue Then
                        Exit While
                    End If
                    index = index + 1
                End While

                ' Clamping to 1..Count-1 makes values before the first point use the first segment
                ' and values past the last point use the last segment, so both extrapolate.
                If index < 1 Then
                    index = 1
                ElseIf index >= srs.Count Then
                    index = srs.Count - 1

                End If

                '// y1 = y0 + (y2-y0)*[(x1-x0)/(x2-x0)]

                xDiff = srs.XValues.Value(index) - srs.XValues.Value(index - 1)
                yDiff = srs.YValues.Value(index) - srs.YValues.Value(index - 1)
                ' Two points with the same X give a zero-width segment; 0 is returned instead of
                ' dividing.
                If xDiff = 0.0 Then
                    Return (0)
                End If
                ' Example: X 0,10,20 and Y 0,50,80 with xValue 15. The search stops at index 2,
                ' xDiff is 10 and yDiff is 30, so the result is 50 + 30 × 0.5 = 65.
                Return ((yDiff * ((xValue - srs.XValues.Value(index - 1)) / xDiff)) + srs.YValues.Value(index - 1))
            End If

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Function

    Private Function InterpolateYRange(ByVal srs As Steema.TeeChart.Styles.Custom, ByVal firstIndex As Integer, ByVal lastIndex As Integer, ByVal xValue As Double) As Double
        ' Works step for step like InterpolateY: the same search, the same clamping to 1..Count-1,
        ' the same zero-width guard and the same straight-line formula.
        Try

            Dim xDiff As Double
            Dim yDiff As Double
            Dim index As Integer = 0

            If ((srs.XValues.Count) > 0) Then
                While (index <= lastIndex)

                    If srs.XValues.Value(index) > xValue Then
                        Exit While
                    End If
                    index = index + 1
                End While

                If index < 1 Then
                    index = 1
                ElseIf index >= srs.Count Then
                    index = srs.Count - 1

                End If

                '// y1 = y0 + (y2-y0)*[(x1-x0)/(x2-x0)]

                xDiff = srs.XValues.Value(index) - srs.XValues.Value(index - 1)
                yDiff = srs.YValues.Value(index) - srs.YValues.Value(index - 1)
                If xDiff = 0.0 Then
                    Return (0)
                End If
                Return ((yDiff * ((xValue - srs.XValues.Value(index - 1)) / xDiff)) + srs.YValues.Value(index - 1))
            End If

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Function


    Private Function InterpolateYVisible(ByVal srs As Steema.TeeChart.Styles.Custom, ByVal xValue As Double) As Double
        Dim result As Double
        Try

            ' Passing Count-1 as the last index lets the search cover the whole series. On an
            ' exception, result keeps its default of 0.
            result = InterpolateY(srs, srs.FirstVisibleIndex, srs.Count - 1, xValue)

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
        Return result
    End Function

    Private Function InterpolateYRangeVisible(ByVal srs As Steema.TeeChart.Styles.Custom, ByVal xValue As Double) As Double
        Dim result As Double
        Try

            ' Same as InterpolateYVisible, but goes through InterpolateYRange.
            result = InterpolateYRange(srs, srs.FirstVisibleIndex, srs.Count - 1, xValue)

        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Paint handler that marks the cursor's X position on graph 1 with a filled circle on every
    ''' visible Custom series.
    ''' </summary>
    Private Sub DrawCursorMarkers(ByVal sender As Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D)
        Dim headVert As Integer
        ' CursorX is in axis units; the bottom axis turns it into a pixel column shared by all the
        ' markers.
        Dim HeadHorz As Integer = Me.GetTGraph1().Axes.Bottom.CalcXPosValue(CursorX)
        Dim i As Integer

        g.Brush.Visible = True
        g.Brush.Solid = True

        'draw an ellipse for each series.

        i = 0
        Dim index As Integer
        Try
            ' The loop runs only when series 0 is Custom. A graph with no series throws here, and
            ' the error is logged without drawing anything.
            If (TypeOf Me.GetTGraph1().Series(i) Is Steema.TeeChart.Styles.Custom) Then
                While i < Me.GetTGraph1().Series.Count
                    index = Me.GetTGraph1().Series(i).LastVisibleIndex
                    If (TypeOf Me.GetTGraph1().Series(i) Is Steema.TeeChart.Styles.Custom And Me.GetTGraph1().Series(i).Visible) Then
                        ' The Y pixel comes from the series' own vertical axis, so series on
                        ' different axes each get a dot at the right height.
                        headVert = Me.GetTGraph1().Series(i).GetVertAxis.CalcYPosValue(InterpolateYVisible(CType(Me.GetTGraph1().Series(i), Steema.TeeChart.Styles.Custom), CursorX))
                        g.Brush.Color = Me.GetTGraph1().Series(i).Color
                        ' The 8-pixel box is offset by 4 so the circle is centred on the point,
                        ' e.g. cursor pixel 200 gives a box from 196 to 204.
                        g.Ellipse(New Rectangle((HeadHorz - 4), headVert - 4, 8, 8))
                    End If

                    i = i + 1
                End While
            End If
        Catch ex As Exception
            _errorLogger.LogException(ex.Message, ex.StackTrace, ex.ToString)
        End Try

    End Sub
End Class
