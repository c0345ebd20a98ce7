Imports System.Windows.Forms
Imports Curve
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Xunit

''' <summary>The workout-program jobs as a user does them, over a database that holds one user and two programs.</summary>
Public Class ProgramJobsTests

    ''' <summary>Seeds user Ann, program Hills (two stages, linked to Ann) and program Flat (no link).</summary>
    Private Shared Sub Seed(program As RunningProgram)
        ' All seeding goes through one data set so each row written keeps the ID that later rows
        ' refer to.
        Dim data As New CurveDBDataSet()
        Dim user = program.AddUser(data)
        For Each name In {"Hills", "Flat"}
            Dim workout = data.GetProgramsTable().NewWorkoutsRow()
            workout.WorkoutName = name
            workout.ProgramType = "True"
            data.GetProgramsTable().AddWorkoutsRow(workout)
        Next
        ' Both workouts are written in one Update. Hills was added first.
        program.Adapter(Of WorkoutsTableAdapter)().Update(data.GetProgramsTable())
        ' First relies on table order to pick Hills, the first row added.
        Dim hills = data.GetProgramsTable().Cast(Of CurveDBDataSet.WorkoutsRow).First()
        For i = 1 To 2
            Dim stage = data.GetStagesTable().NewStagesRow()
            stage.StagesTag = hills.WorkoutsID
            stage.StageNumber = i
            ' Stage i gets 60·i seconds and 100·i distance, so Hills has 60/100 and 120/200.
            stage.lngTime = 60 * i
            stage.sngSpeed = 2.5F
            stage.sngDistance = 100 * i
            stage.Instruction = "go"
            data.GetStagesTable().AddStagesRow(stage)
        Next
        program.Adapter(Of StagesTableAdapter)().Update(data.GetStagesTable())
        ' Only Hills is linked to Ann; Flat is left without a link for the linking tests.
        Dim link = data.GetRefUsersProgramsTable().NewRefUsersProgramsRow()
        link.UsersID = user.UsersID
        link.WorkoutsID = hills.WorkoutsID
        data.GetRefUsersProgramsTable().Rows.Add(link)
        program.Adapter(Of RefUsersProgramsTableAdapter)().Update(data.GetRefUsersProgramsTable())
    End Sub

    Private Shared Sub ClickTool(curve As frmCurve, key As String)
        curve.GetToolbarsManager().OnToolClick(New ToolClickEventArgs(curve.GetToolbarsManager().Tools(key)))
    End Sub

    ''' <summary>Back to the users group: the programs tree's root is expanded and filled.</summary>
    Private Shared Function ShowProgramsTree(curve As frmCurve) As Infragistics.Win.UltraWinTree.UltraTree
        ' Choosing group 1 and then group 0 switches away and back, which the summary says expands
        ' and fills the programs tree's root.
        curve.exbarNavigationBar.OnGroupClick(curve.exbarNavigationBar.Groups(1))
        curve.exbarNavigationBar.OnGroupClick(curve.exbarNavigationBar.Groups(0))
        Return curve.GetNavigationTree()
    End Function

    Private Shared Function WorkoutNames(program As RunningProgram) As String()
        Dim table As New CurveDBDataSet.WorkoutsDataTable()
        program.Adapter(Of WorkoutsTableAdapter)().Fill(table)
        ' The names are sorted so the comparisons do not depend on storage order.
        Return table.Cast(Of CurveDBDataSet.WorkoutsRow).Select(Function(w) w.WorkoutName).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub TheProgramsTreeListsTheStoredProgramsWhenTheWindowOpens()
        Using program As New RunningProgram()
            Seed(program)
            Dim listed As String() = Nothing
            ' The names are listed in tree order without sorting, so Hills must come before Flat.
            program.Run(Sub(curve) listed = curve.GetNavigationTree().TopNode.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Select(Function(n) n.Text).ToArray())
            Assert.Equal({"Hills", "Flat"}, listed)
        End Using
    End Sub

    <Fact>
    Public Sub NewProgramOpensAnEmptyEditorWhoseStagesAreAddedEditedCopiedAndRemoved()
        Using program As New RunningProgram()
            Seed(program)
            program.Run(
                Sub(curve)
                    Dim stages = curve.listProgEditor.Items
                    ' The editor items are looked up by name within the editor pane's first group.
                    Dim editorItem = Function(id As Integer) curve.exbarEditorPane.Groups(0).Items(StringTable.Lookup(id))
                    ClickTool(curve, "PTA")
                    Assert.Same(curve.tabProgEditorPage, curve.GetMainTab().SelectedTab.TabPage)
                    ' A new program is expected to open the editor tab with one stage row and an
                    ' empty program name.
                    Assert.Equal(1, stages.Count)
                    Assert.Equal("", curve.lblEditProgramName.Text)

                    curve.exbarEditorPane.OnItemClick(editorItem(-1736381100))
                    Assert.Equal(2, stages.Count)
                    ' Adding a stage is expected to leave the new, second row selected.
                    Assert.True(stages(1).Selected)
                    ' The time is set to midnight of the picker's date plus 10 minutes, which the
                    ' second column shows as "00:10:00".
                    curve.txtPETimePik.Value = curve.txtPETimePik.Value.Date.AddMinutes(10)
                    Assert.Equal("00:10:00", stages(1).SubItems(1).Text)

                    ' One editor item is used with stage 2 selected and another with stage 1
                    ' selected. Afterwards stage 1 must show stage 2's time.
                    curve.exbarEditorPane.OnItemClick(editorItem(-1736379938))
                    stages(1).Selected = False
                    stages(0).Selected = True
                    curve.exbarEditorPane.OnItemClick(editorItem(-1736379987))
                    Assert.Equal("00:10:00", stages(0).SubItems(1).Text)

                    curve.exbarEditorPane.OnItemClick(editorItem(-1736380021))
                    ' Removing a stage brings the editor back to one row.
                    Assert.Equal(1, stages.Count)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RenamingAProgramNodeRenamesTheStoredProgram()
        Using program As New RunningProgram()
            Seed(program)
            program.Run(
                Sub(curve)
                    Dim tree = ShowProgramsTree(curve)
                    tree.ActiveNode = tree.TopNode.Nodes(0)
                    ' Label editing is enabled on level 1, the program nodes, so the rename tool
                    ' can open the in-place editor.
                    tree.NodeLevelOverrides(1).LabelEdit = Infragistics.Win.DefaultableBoolean.True
                    ClickTool(curve, "Rename RA Node")
                    ' The in-place editor is the tree's only TextBox child.
                    tree.Controls.OfType(Of TextBox)().Single().Text = "Mountains"
                    ' EndEdit(False) commits the edit instead of cancelling it, and that commit is
                    ' what is expected to reach the database.
                    tree.ActiveNode.EndEdit(False)
                    Assert.Equal("Mountains", tree.TopNode.Nodes(0).Text)
                End Sub)
            ' Sorted, the stored names must be Flat and the renamed Mountains.
            Assert.Equal({"Flat", "Mountains"}, WorkoutNames(program))
        End Using
    End Sub

    Private Shared Function StoredLinks(program As RunningProgram) As String()
        Dim links As New CurveDBDataSet.RefUsersProgramsDataTable()
        program.Adapter(Of RefUsersProgramsTableAdapter)().Fill(links)
        ' Each link becomes a "UsersID-WorkoutsID" string, and the strings are sorted so
        ' comparisons ignore row order.
        Return links.Cast(Of CurveDBDataSet.RefUsersProgramsRow).Select(Function(l) l.UsersID & "-" & l.WorkoutsID).OrderBy(Function(l) l).ToArray()
    End Function

    ''' <summary>The programs node under a user's node, as PopulateNodes keys it.</summary>
    Private Shared Function UserProgramsNode(curve As frmCurve, usersId As Integer) As Infragistics.Win.UltraWinTree.UltraTreeNode
        ' The node key is a fixed prefix followed by the user's ID.
        Return curve.GetUsersTree().GetNodeByKey(StringTable.Lookup(-1736390033) & usersId)
    End Function

    ' A deleted program takes its stages and its links to users from the database.
    <Fact>
    Public Sub DeletingAProgramNodeDeletesTheStoredProgramItsStagesAndLinks()
        Using program As New RunningProgram()
            Seed(program)
            Dim left As String() = Nothing
            program.Run(
                Sub(curve)
                    Dim tree = ShowProgramsTree(curve)
                    Assert.Equal({"Hills", "Flat"}, tree.TopNode.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Select(Function(n) n.Text))
                    tree.ActiveNode = tree.TopNode.Nodes(0)
                    ClickTool(curve, "Delete workout")
                    left = tree.TopNode.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Select(Function(n) n.Text).ToArray()
                End Sub)
            Assert.Equal({"Flat"}, left)
            Assert.Equal({"Flat"}, WorkoutNames(program))
            Dim stages As New CurveDBDataSet.StagesDataTable()
            program.Adapter(Of StagesTableAdapter)().Fill(stages)
            ' Every seeded stage belonged to Hills, so none may remain.
            Assert.Equal(0, stages.Rows.Count)
            Assert.Empty(StoredLinks(program))
        End Using
    End Sub

    ' The programs pane's link item opens frmLinkProgram; its OK links the program to each ticked
    ' user and shows it under each user's programs node, with no error box.
    <Fact>
    Public Sub LinkingAProgramToTwoUsersStoresBothLinksAndShowsItUnderBoth()
        Using program As New RunningProgram()
            Seed(program)
            ' Bob is added before the window opens, so the link dialog lists both users.
            Dim bob = UserJobsTests.AddUser(program, "Bob", "Brown")
            ' The seeded Ann–Hills link is kept so it can be expected alongside the new ones.
            Dim before = StoredLinks(program)
            Dim ann As Integer, flat As Integer, listedUnder As New List(Of String), boxes As New List(Of String)
            program.Run(
                Sub(curve)
                    ann = curve.GetDataSet().GetUsersTable().Cast(Of CurveDBDataSet.UsersRow).Single(Function(u) u.FirstName = "Ann").UsersID
                    Dim tree = curve.GetNavigationTree()
                    ' The second program node is Flat, in the tree order checked by the first
                    ' test.
                    tree.ActiveNode = tree.TopNode.Nodes(1)
                    ' DataKey carries the workout's ID.
                    flat = CInt(tree.ActiveNode.DataKey)
                    Dim dialog = Global.Curve.My.MyProject.Forms.frmLinkProgram
                    ' Once the modal dialog is shown, this handler ticks every user's Include cell
                    ' with "1" and presses OK, so the dialog closes itself.
                    AddHandler dialog.Shown,
                        Sub()
                            For Each row As DataGridViewRow In dialog.UsersDataGridView.Rows
                                row.Cells("Include").Value = "1"
                            Next
                            dialog.OKButton.PerformClick()
                        End Sub
                    ' Only the names recorded after the click are looked at, and none of them may
                    ' be MessageBoxForm.
                    Dim answeredBefore = program.Answered.Count
                    curve.exbarProgramsPane.OnItemClick(curve.exbarProgramsPane.Groups(StringTable.Lookup(-1736383657)).Items(StringTable.Lookup(-1736383803)))
                    boxes.AddRange(program.Answered.Skip(answeredBefore).Where(Function(name) name = "MessageBoxForm"))
                    For Each usersId In {ann, bob.UsersID}
                        listedUnder.AddRange(UserProgramsNode(curve, usersId).Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Select(Function(n) usersId & ":" & n.Text))
                    Next
                End Sub)
            ' The expected links are the earlier ones plus Ann–Flat and Bob–Flat, sorted like
            ' StoredLinks.
            Assert.Equal(before.Concat({ann & "-" & flat, bob.UsersID & "-" & flat}).OrderBy(Function(l) l), StoredLinks(program))
            Assert.Equal({ann & ":Flat", bob.UsersID & ":Flat"}, listedUnder)
            Assert.Empty(boxes)
        End Using
    End Sub

    ' Remove program, on a program under a user's programs node, removes that user's link only.
    <Fact>
    Public Sub RemovingAProgramFromAUserRemovesThatLinkOnly()
        Using program As New RunningProgram()
            Seed(program)
            Dim left As String() = Nothing
            program.Run(
                Sub(curve)
                    Dim hills = curve.GetDataSet().GetProgramsTable().Cast(Of CurveDBDataSet.WorkoutsRow).Single(Function(w) w.WorkoutName = "Hills")
                    Dim flat = curve.GetDataSet().GetProgramsTable().Cast(Of CurveDBDataSet.WorkoutsRow).Single(Function(w) w.WorkoutName = "Flat")
                    Dim ann = curve.GetDataSet().GetUsersTable().Cast(Of CurveDBDataSet.UsersRow).Single().UsersID
                    ' Ann now has two links, Hills and Flat, so removing one can be told apart
                    ' from removing all of them.
                    curve.AssignProgramToUser(ann, flat.WorkoutsID)
                    ' Hills under Ann's programs node, as the tree lists a linked program.
                    Dim node = UserProgramsNode(curve, ann).Nodes.Add("Hills" & ann, "Hills")
                    ' DataKey is given Hills' ID because the node is made by hand.
                    node.DataKey = hills.WorkoutsID
                    curve.GetUsersTree().ActiveNode = node
                    ClickTool(curve, "Remove program")
                    ' Only Ann–Flat is expected to remain after Hills is removed from Ann.
                    left = {ann & "-" & flat.WorkoutsID}
                End Sub)
            Assert.Equal(left, StoredLinks(program))
        End Using
    End Sub

End Class
