Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinTree
Imports DragNDrop

Partial Public Class frmCurve
   Inherits System.Windows.Forms.Form
#Region " Class - Module & Procedure Level Variable Declarations "

#End Region

#Region " Control Events - frmCurve "
   Friend Sub SaveWorkout(ByVal workoutName As String, ByVal fobKey As String, ByVal description As String)
      ' variable declarations
      Dim nameView, keyView As DataView
      Dim nameRows() As DataRowView
      Dim keyRows() As DataRowView
      Dim answer As Integer
      Dim stageRow As CurveDBDataSet.StagesRow

      ' clears down any blank rows
      ClearAndBindTables()

      ' sets the views
      nameView = New DataView(Curvedataset().GetProgramsTable(), String.Empty, Curvedataset().GetProgramsTable().GetTextColumnOne().ColumnName, DataViewRowState.CurrentRows)
      keyView = New DataView(Curvedataset().GetProgramsTable(), String.Empty, Curvedataset().GetProgramsTable().GetTextColumnTwelve().ColumnName, DataViewRowState.CurrentRows)
      nameRows = nameView.FindRows(New Object() {workoutName})
      keyRows = Nothing
      keyRows = keyView.FindRows(New Object() {fobKey})

      ' initializers
      Curvedataset().GetStagesTable().AcceptChanges()
      ' The starting 0 matches neither Yes nor No, so the update and exit branches run only after
      ' the prompt.
      answer = 0

      ' loop through all listview rows and populate the stages below
      Dim listItem As ListViewItem
      Dim itemIndex As Integer = 0

      Dim itemCount As Integer = listProgEditor.Items.Count

      ' the workout row being saved
      Dim workoutRow As CurveDBDataSet.WorkoutsRow

      Try
         ' validates the program has a name
         If workoutName = String.Empty Then
            ' An empty name exits before any write, but ClearAndBindTables and the stage
            ' AcceptChanges have already run.
            MsgBox("Name must be entered for a program")
            Exit Sub
         End If

         ' sets both read and write permissions to true
         Curvedataset().GetProgramsTable().DefaultView.AllowEdit = True
         Curvedataset().GetStagesTable().DefaultView.AllowEdit = True

         ' checks to see if the workout name already exists
         If nameRows.Length <> 0 Or keyRows.Length <> 0 And fobKey <> String.Empty Then

            ' remembers which row the data relates to
            If nameRows.Length <> 0 Then
               ' A name match takes priority over a key match. Because And binds tighter than Or,
               ' a matching key only counts as an existing program when fobKey is not empty, while
               ' a matching name always does.
               workoutRow = CType(nameRows(0).Row, CurveDBDataSet.WorkoutsRow)
            Else
               workoutRow = CType(keyRows(0).Row, CurveDBDataSet.WorkoutsRow)
            End If

            ' presents the error message box
            If nameRows.Length <> 0 Then
               answer = MsgBox("Workout name " & workoutRow.WorkoutName & " exists already - OK to overwrite program?", MsgBoxStyle.YesNo)
            Else
               answer = MsgBox("Bluetooth key " & workoutRow.FobKey & " exists already - OK to overwrite program?", MsgBoxStyle.YesNo)
            End If

            ' sets focus back on the program name text box
            AppHost.Forms.frmSaveAs.WorkoutNameTextBox.Focus()

            ' overwrite existing program
            If answer = MsgBoxResult.Yes Then

               ' updates the values in workout row
               workoutRow.Description = description
               workoutRow.ModifyDate = Format(Now, c.DateTimeFormat)
               workoutRow.WorkoutName = workoutName
               workoutRow.FobKey = fobKey
               ' EndEdit pushes pending bound edits into the row before it is written.
               WorkoutBindingSource().EndEdit()

               ' The workout row is written and accepted before its old stages are deleted. A
               ' later failure therefore leaves the new name, key and description stored.
               WorkoutsTableAdapter().Update(Curvedataset().GetProgramsTable())
               ' accepts the changes
               Curvedataset().GetProgramsTable().AcceptChanges()

               ' clears the stages table
               Curvedataset().GetStagesTable().Clear()

               ' populates the stages table
               StagesTableAdapter().Fill(Curvedataset().GetStagesTable(), workoutRow.WorkoutsID)

               ' deletes all records in stage after finding right program
               Dim childRows() As DataRow
               ' Only stages loaded by the Fill just above are returned, so the Clear and Fill
               ' must come first or another program's rows could be deleted.
               childRows = workoutRow.GetStagesRows()
               ' itemIndex is reused as a counter here. It is set back to 0 before the stage loop,
               ' which depends on it starting at zero.
               For itemIndex = 0 To childRows.Length - 1
                  stageRow = CType(childRows(itemIndex), CurveDBDataSet.StagesRow)
                  stageRow.Delete()
               Next

               ' commits changes
               StageBindingSource().EndEdit()
               StagesTableAdapter().Update(Curvedataset().GetStagesTable())

               ' accepts the changes
               Curvedataset().GetStagesTable().AcceptChanges()
            End If
            ' leaves if overwrite selected as no (i.e doesn't want to overwrite)
            If answer = MsgBoxResult.No Then Exit Sub
         Else

            ' new program
            workoutRow = Curvedataset().GetProgramsTable().NewWorkoutsRow
            workoutRow.WorkoutName = workoutName
            workoutRow.ProgramType = CStr(GetTimeDistCheckBox().Checked)
            workoutRow.Description = description
            workoutRow.CreationDate = Format(Now, c.DateTimeFormat)
            workoutRow.ModifyDate = Format(Now, c.DateTimeFormat)
            workoutRow.DistanceUnits = Units.DistanceUnits
            workoutRow.PaceUnits = Units.PaceUnits
            workoutRow.SpeedUnits = Units.SpeedUnits
            workoutRow.WorkUnits = Units.WorkUnits
            workoutRow.FobKey = fobKey
            workoutRow.WeightUnits = Units.WeightUnits

            ' adds the row to the workout table
            Curvedataset().GetProgramsTable().Rows.Add(workoutRow)

            ' commits changes
            WorkoutsTableAdapter().Update(Curvedataset().GetProgramsTable())


            ' gets the updated value for the workouts from the DB
            workoutRow.WorkoutsID = CInt(WorkoutsTableAdapter().GetWorkoutIdByName(workoutName))

            ' accepts the changes
            Curvedataset().GetProgramsTable().AcceptChanges()
         End If

         ' loops through all listview rows
         itemIndex = 0

         ' populates stage row from the listview items
         For Each listItem In listProgEditor.Items

            ' gets a new stages row
            stageRow = Curvedataset().GetStagesTable().NewStagesRow
            ' The stage rows need the database id, which is read back by name after the insert.
            ' That lookup assumes the name is unique, and the check above enforces this among
            ' loaded rows.
            stageRow.StagesTag = workoutRow.WorkoutsID
            ' Stage numbers are 1-based in list order. For example, the third list item becomes
            ' stage 3.
            stageRow.StageNumber = itemIndex + 1
            ' Columns are read by position: 1 time, 2 speed, 3 distance, 4 instruction. Text that
            ' CSng cannot convert throws and sends the whole save to the Catch.
            stageRow.lngTime = CInt(ParseDuration2(listProgEditor.Items.Item(itemIndex).SubItems(1).Text))
            stageRow.sngSpeed = CSng(listProgEditor.Items.Item(itemIndex).SubItems(2).Text)
            stageRow.sngDistance = CSng(listProgEditor.Items.Item(itemIndex).SubItems(3).Text)
            stageRow.Instruction = listProgEditor.Items.Item(itemIndex).SubItems(4).Text
            Curvedataset().GetStagesTable().AddStagesRow(stageRow)

            ' releases the row
            stageRow = Nothing
            itemIndex = itemIndex + 1
         Next

         'commits changes
         StageBindingSource().EndEdit()
         ' Constraints are off only while the stages are written and accepted. If Update throws,
         ' the Catch sets the flag back.
         Curvedataset().EnforceConstraints = False
         StagesTableAdapter().Update(Curvedataset().GetStagesTable())

         'accepts the changes following commit of changes
         Curvedataset().GetStagesTable().AcceptChanges()
         Curvedataset().EnforceConstraints = True

         ' initialises the workoutsid to selected program
         SelectedWorkoutId = workoutRow.WorkoutsID

         ' adds the workout to the current user
         AddUserWorkout(workoutRow.WorkoutsID)

         ' adds the workout to the programs tree
         AddWorkoutTreeNode(workoutRow)

         ' updates the keypad text boxes
         WorkoutNameTextBox().Text = workoutName
         DescriptionTextBox().Text = description

         'key pad is closed if opened when overwrite, if not open return just passes through
         AppHost.Forms.frmSaveAs.Close()


      Catch ex As Exception
         ' RejectChanges only undoes edits that have not been accepted yet. Workout or stage rows
         ' already sent by an adapter Update and accepted stay in the database.
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
         Curvedataset().RejectChanges()
         Curvedataset().EnforceConstraints = True
         MsgBox("SaveProgram " & ex.TargetSite.ToString)
      End Try
   End Sub
   ''' <summary>
   ''' The outer Catch is empty, so failures outside the inner Try, such as in ClearAndBindTables or
   ''' the keypad dialog, are dropped without a log entry.
   ''' </summary>
   Private Sub UpdateWorkoutStages(ByVal sender As Object, ByVal e As EventArgs)
      ' clears down any blank rows
      Try
         ClearAndBindTables()

         ' declarations
         Dim stageRow As CurveDBDataSet.StagesRow
         Dim itemIndex As Integer = 0, listItem As ListViewItem
         Dim answer As Integer = 0
         Dim itemCount As Integer = listProgEditor.Items.Count

         ' checks if we have a name for the program

         If WorkoutNameTextBox().Text = String.Empty Then
            ' ShowDialog throws on a form that is already visible, so the keypad is hidden first.
            AppHost.Forms.frmSaveAs.Visible = False
            AppHost.Forms.frmSaveAs.ShowDialog()
         Else
            ' get a data row object
            Dim workoutRow As CurveDBDataSet.WorkoutsRow

            Try
               Dim openedIndex As Integer = StatusBar.Panels(3).Text.IndexOf("opened")
               ' Nothing means no stored program has this name, so the keypad is shown to get one
               ' instead of updating.
               Dim workoutsTag As Integer? = WorkoutsTableAdapter().GetWorkoutIdByName(WorkoutNameTextBox().Text)
               If Not workoutsTag.HasValue Then
                  AppHost.Forms.frmSaveAs.Visible = False
                  AppHost.Forms.frmSaveAs.ShowDialog()
                  Exit Sub
               End If
               ' gets the current selected workout
               workoutRow = Curvedataset().GetProgramsTable().FindByWorkoutsID(CInt(WorkoutsTableAdapter().GetWorkoutIdByName(WorkoutNameTextBox().Text)))

               ' updates the modify date and program type
               workoutRow.ModifyDate = Format(Now, c.DateTimeFormat)
               workoutRow.ProgramType = CStr(GetTimeDistCheckBox().Checked)
               StageBindingSource().EndEdit()

               WorkoutBindingSource().EndEdit()
               WorkoutsTableAdapter().Update(Curvedataset().GetProgramsTable())
               Curvedataset().GetProgramsTable().AcceptChanges()
               ' Old stages are cleared, refilled for this program and marked deleted. One Update
               ' at the end then sends the deletes and the new inserts together.
               Curvedataset().GetStagesTable().Clear()

               ' deletes all child stage rows of the program
               StagesTableAdapter().Fill(Curvedataset().GetStagesTable(), workoutRow.WorkoutsID)
               Dim oldStageRow As CurveDBDataSet.StagesRow
               Dim childRows() As DataRow
               Dim childIndex As Integer
               childRows = workoutRow.GetStagesRows()
               For childIndex = 0 To childRows.Length - 1
                  oldStageRow = CType(childRows(childIndex), CurveDBDataSet.StagesRow)
                  oldStageRow.Delete()
               Next

               ' loops through all listview rows and populates the stages
               For Each listItem In listProgEditor.Items

                  ' resets the current stages to selected program
                  stageRow = Curvedataset().GetStagesTable().NewStagesRow
                  stageRow.StagesTag = workoutRow.WorkoutsID
                  stageRow.StageNumber = itemIndex + 1
                  stageRow.lngTime = CInt(ParseDuration2(listProgEditor.Items.Item(itemIndex).SubItems(1).Text))
                  stageRow.sngSpeed = CSng(listProgEditor.Items.Item(itemIndex).SubItems(2).Text)
                  stageRow.sngDistance = CSng(listProgEditor.Items.Item(itemIndex).SubItems(3).Text)
                  stageRow.Instruction = listProgEditor.Items.Item(itemIndex).SubItems(4).Text
                  Curvedataset().GetStagesTable().AddStagesRow(stageRow)

                  ' releases the row
                  stageRow = Nothing
                  itemIndex = itemIndex + 1
               Next

               ' commits changes
               StageBindingSource().EndEdit()
               Curvedataset().EnforceConstraints = False
               StagesTableAdapter().Update(Curvedataset().GetStagesTable())

               ' accepts the changes following commit of changes
               Curvedataset().GetStagesTable().AcceptChanges()
               Curvedataset().EnforceConstraints = True

               'collapses and expands the programs node


               GetNavigationTree().CollapseAll()
               GetNavigationTree().ExpandAll()


               ' initialises the workoutsid to selected program
               SelectedWorkoutId = workoutRow.WorkoutsID


               ' adds the workout to the current user
               AddUserWorkout(workoutRow.WorkoutsID)

               ' Controls are disabled only after the whole update succeeds.
               DisableControls2()
            Catch ex As Exception
               _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
               MsgBox("SaveProgram " & ex.TargetSite.ToString)
               Curvedataset().RejectChanges()
               Curvedataset().EnforceConstraints = True
            End Try
         End If
      Catch

      End Try
   End Sub

   Friend Sub AssignProgramToUser(ByVal userId As Integer, ByVal workoutId As Integer)
      ' looks for an existing row in the Ref table
      ' adds the program to the user if it is not there, else just ignores it

      Try
         ' A user id of 0 means no user, and nothing is linked.
         If userId = 0 Then Exit Sub
         Dim refRow As CurveDBDataSet.RefUsersProgramsRow
         Dim workoutRow As CurveDBDataSet.WorkoutsRow
         workoutRow = Curvedataset().GetProgramsTable().FindByWorkoutsID(workoutId)
         ' The program must already be loaded in the local table.
         If workoutRow Is Nothing Then Exit Sub

         ' leaves if the user already has the program
         For Each refRow In Curvedataset().GetRefUsersProgramsTable().Rows
            If refRow.WorkoutsID = workoutRow.WorkoutsID AndAlso userId = refRow.UsersID Then
               Exit Sub
            End If
         Next
         AddUserToWorkout(userId, workoutId)
      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
         ' Every failure shows this same message, whatever the cause.
         MsgBox("Programs are identical and already transferred")
      End Try
   End Sub

   Friend Sub AddUserWorkout(ByVal workoutId As Integer)
      ' shares the workout with the current user and adds it to the user's tree
      ' variable declarations

      Dim workoutNode As UltraTreeNode
      Dim refView As New DataView(Curvedataset().GetRefUsersProgramsTable(), String.Empty, "UsersID,WorkoutsID", DataViewRowState.CurrentRows)
      Dim refRow As CurveDBDataSet.RefUsersProgramsRow
      Dim nodeDataKey As Integer
      Dim nodeKey, nodeText As String
      Dim workoutRow As CurveDBDataSet.WorkoutsRow
      Dim userId As Integer
      Dim foundRows As DataRowView()

      Try
         ' get currently selected user
         userId = GetCurrentUserId()

         ' validates issues which may happen on initialisation
         If StatusBar.Panels(0).Text = "No User" Or userId = 0 Then Exit Sub

         ' adds a user program relationship if none exists yet

         Try
            ' do a lookup for an existing shared record
            foundRows = refView.FindRows(New Object() {userId, workoutId})
            ' A duplicate link leaves without changing the table or the tree.
            If foundRows.Length <> 0 Then Exit Sub

            ' add a new user program relationship
            refRow = Curvedataset().GetRefUsersProgramsTable().NewRefUsersProgramsRow
            refRow.UsersID = userId
            refRow.WorkoutsID = workoutId
            Curvedataset().GetRefUsersProgramsTable().Rows.Add(refRow)

            ' update the refuserprograms table
            RefUsersProgramsBindingSource().EndEdit()
            ' The link is saved before the tree is touched. If the user's node is missing, the row
            ' stays stored but no node is added.
            RefUsersProgramsTableAdapter().Update(Curvedataset().GetRefUsersProgramsTable())
            Curvedataset().GetRefUsersProgramsTable().AcceptChanges()

            workoutRow = Curvedataset().GetProgramsTable().FindByWorkoutsID(workoutId)
            If workoutRow Is Nothing Then Exit Sub

            ' adds the workout under the user's programs node
            workoutNode = GetUserTree().GetNodeByKey(NameLookup.Lookup(-1736390033) & CStr(userId))
            ' The parent is the user's programs node, keyed as PopulateNodes keys it: its prefix
            ' plus the user id.
            nodeText = workoutRow.WorkoutName
            ' The key joins the name and the user id. For example, "Hill5" for user 12 gives
            ' "Hill512"; Add throws if that key already exists under the node.
            nodeKey = workoutRow.WorkoutName.ToString & userId.ToString
            nodeDataKey = workoutRow.WorkoutsID
            workoutNode = workoutNode.Nodes.Add(nodeKey, nodeText)
            workoutNode.DataKey = nodeDataKey
            If workoutRow.ProgramType = "Treadmill" Then
               workoutNode.Override.NodeAppearance.Image = AudioResources.TreadmillIcon()
            Else
               workoutNode.Override.NodeAppearance.Image = ImageListUserCollection.Images(4)
            End If

         Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
            MsgBox("SaveProgram " & ex.TargetSite.ToString)
         End Try

      Catch ex As Exception
         ' This outer handler only logs; it shows no message.
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
      End Try
   End Sub

   Friend Sub AddWorkoutTreeNode(ByVal workoutRow As CurveDBDataSet.WorkoutsRow)
      ' adds the workout to the programs tree
      ' variable declarations
      Dim nodeText As String, nodeKey As String
      Dim nodeDataKey As Integer

      Try
         ' Nodes are keyed by WorkoutsID as text. An overwritten program keeps its existing node,
         ' and that node's text is not updated.
         Dim programNode As UltraTreeNode = GetNavigationTree().Nodes(0)
         nodeText = workoutRow.WorkoutName
         nodeKey = CStr(workoutRow.WorkoutsID)
         nodeDataKey = workoutRow.WorkoutsID

         ' leaves if the workout is already in the tree
         If programNode.Nodes.Exists(nodeKey) Then Exit Sub

         programNode = programNode.Nodes.Add(nodeKey, nodeText)
         programNode.DataKey = nodeDataKey

         ' sets the treadmill image
         If workoutRow.ProgramType = "Treadmill" Then
            programNode.Override.NodeAppearance.Image = AudioResources.TreadmillIcon()
            ' Only treadmill programs get an image and a re-sort here.
            GetNavigationTree().RefreshSort()
         End If
      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
      End Try
   End Sub

   Friend Sub AddResultNodes()
      ' adds the current result nodes to the results tree
      Dim resultNode As UltraTreeNode
      Dim nodeDataKey As Integer
      Dim nodeKey, nodeText As String
      Try
         If GetGroupModeCheckBox().Checked Then
            ' In group mode the first node goes under "TR1". Each row in _resultRows then goes
            ' under the node keyed "TR" plus its own ResultsID.
            resultNode = GetUserTree().GetNodeByKey("TR" & CStr(1))

            ' creates the treenode item reflecting the row differentiates from the grid item by text
            nodeText = _currentResult.CustomName
            ' Nodes are keyed by completion time. Two results with the same time under one parent
            ' make Add throw, and the remaining rows are skipped.
            nodeKey = _currentResult.DateTimeCompleted
            nodeDataKey = CInt(_currentResult.ResultTables)
            resultNode = resultNode.Nodes.Add(nodeKey, nodeText)
            resultNode.DataKey = nodeDataKey

            Dim rowIndex As Integer
            For rowIndex = 0 To _resultRows.Length - 1
               Dim resultRow As CurveDBDataSet.ResultsRow = _resultRows(rowIndex)
               resultNode = GetUserTree().GetNodeByKey("TR" & CStr(resultRow.ResultsID))

               ' creates the treenode item reflecting the row differentiates from the grid item by text
               nodeText = resultRow.CustomName
               nodeKey = resultRow.DateTimeCompleted
               nodeDataKey = CInt(resultRow.ResultTables)
               resultNode = resultNode.Nodes.Add(nodeKey, nodeText)
               resultNode.DataKey = nodeDataKey
            Next
            ' Leaving here stops the result from also being added under the current user.
            Exit Sub
         End If

         ' adds the result under the current user
         resultNode = GetUserTree().GetNodeByKey("TR" & CStr(GetCurrentUserId()))

         ' creates the treenode item reflecting the row differentiates from the grid item by text
         nodeText = _currentResult.CustomName
         nodeKey = _currentResult.DateTimeCompleted
         nodeDataKey = CInt(_currentResult.ResultTables)
         resultNode = resultNode.Nodes.Add(nodeKey, nodeText)
         resultNode.DataKey = nodeDataKey
      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
      End Try
   End Sub

   Friend Sub RemoveUserProgram()

      Try
         Dim selectedNode As UltraTreeNode
         ' No active node throws here and goes to the Catch before any prompt.
         Dim prompt As String = "Remove this program from " & _
       GetUserTree().ActiveNode.Text & "?"

         Dim answer As MsgBoxResult = MsgBox(prompt, MsgBoxStyle.YesNo)
         If answer = MsgBoxResult.No Then Exit Sub

         ' sets up the view
         Dim refView As New DataView(Curvedataset().GetRefUsersProgramsTable(), String.Empty, "UsersID,WorkoutsID", DataViewRowState.CurrentRows)
         Dim foundRows As DataRowView()

         ' sets up the parameters
         selectedNode = GetUserTree().ActiveNode
         ' The parent node's DataKey is used as the user id and the selected node's DataKey as the
         ' workout id.
         foundRows = refView.FindRows(New Object() {selectedNode.Parent.DataKey, GetUserTree().ActiveNode.DataKey})

         ' no records in view
         If foundRows.Length = 0 Then Exit Sub

         ' Only the first matching link is deleted.
         foundRows(0).Delete()

         ' updates all changes to dataset
         RefUsersProgramsTableAdapter().Update(Curvedataset().GetRefUsersProgramsTable())
         Curvedataset().GetRefUsersProgramsTable().AcceptChanges()

         ' The neighbour is found before removal, because the active node is gone afterwards.
         selectedNode = GetUserTree().ActiveNode.PrevVisibleNode

         ' falls back to the next node if there is no previous one
         If selectedNode Is Nothing Then selectedNode = GetUserTree().ActiveNode.NextVisibleNode

         GetUserTree().ActiveNode.Remove()
         If Not selectedNode Is Nothing Then
            GetUserTree().ActiveNode = selectedNode
            selectedNode.Selected = True
         End If
      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
         MsgBox("SaveProgram " & ex.TargetSite.ToString)
      End Try
   End Sub
   Private Sub ShowSelectedWorkout(ByVal tree As UltraTree)
      ' shows the workout selected in the tree
      Try
         Dim workoutRow As CurveDBDataSet.WorkoutsRow = _
         Curvedataset().GetProgramsTable().FindByWorkoutsID(CInt(tree.ActiveNode.DataKey))
         If workoutRow Is Nothing Then Exit Sub

         ' Any other ProgramType leaves the checkbox as it was.
         If workoutRow.ProgramType = "Treadmill" Then
            GetTimeDistCheckBox().Checked = True
         ElseIf workoutRow.ProgramType = "Gym" Then
            GetTimeDistCheckBox().Checked = False
         End If

         ' refreshes the program list for the workout
         RefreshProgramList(workoutRow.WorkoutsID)
         SelectedWorkoutId = workoutRow.WorkoutsID

         ' takes the name and description from the tree that was used
         If tree Is GetNavigationTree() Then
            WorkoutNameTextBox().Text = lblProgSelectedName.Text
            DescriptionTextBox().Text = lblProgDesc.Text

         Else
            WorkoutNameTextBox().Text = lblDetailsName.Text
            DescriptionTextBox().Text = lblNotes.Text
         End If

      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
      End Try
   End Sub
   ''' <summary>
   ''' One Try covers every step, so the first failure skips the resets after it.
   ''' </summary>
   Private Sub ResetDisplay()
      Try
         '  clears various objects
         GetTimePicker().Text = FormatDuration(0)
         txtPESpeed.Value = 0
         txtPEDistance.Value = 0
         cboPEInstruction.Text = "Disconnected"
         ' Only the first chart series is cleared.
         GetPeChart().Series(0).Clear()
      Catch ex As Exception
         _errorLogger.LogError(ex.Message, ex.StackTrace, "SaveProgram")
      End Try
   End Sub
#End Region


End Class
