Imports System.Windows.Forms
Imports Curve
Imports Infragistics.Win.UltraWinTree
Imports Xunit

''' <summary>
''' The user jobs (log in by key fob, log out, add, edit, delete, change password, browse the trees)
''' as a user does them, through the program's own handlers over a new database.
''' </summary>
Public Class UserJobsTests

    ' The keys of the items of the users pane (exbarUsersPane), as HandleTreeItemClick compares them.
    Private Const NewUserItem As Integer = -1736382511
    Private Const LogOutItem As Integer = -1736378499
    Private Const EditUserItem As Integer = -1736384451
    Private Const DeleteUserItem As Integer = -1736384273
    Private Const CollapseItem As Integer = -1736382590

    ''' <summary>
    ''' Each call writes through its own new dataset, so every user is saved on its own. The
    ''' returned row carries the UsersID the tests use afterwards.
    ''' </summary>
    Friend Shared Function AddUser(program As RunningProgram, firstName As String, lastName As String) As CurveDBDataSet.UsersRow
        Return program.AddUser(New CurveDBDataSet(), firstName, lastName)
    End Function

    ''' <summary>
    ''' ProgramType is set to an empty string rather than left null. The workout is saved at once,
    ''' and its WorkoutsID is available for links.
    ''' </summary>
    Private Shared Function AddWorkout(program As RunningProgram, name As String) As CurveDBDataSet.WorkoutsRow
        Dim workouts As New CurveDBDataSet.WorkoutsDataTable()
        Dim workout = workouts.NewWorkoutsRow()
        workout.WorkoutName = name
        workout.ProgramType = String.Empty
        workouts.AddWorkoutsRow(workout)
        program.Adapter(Of WorkoutsTableAdapter)().Update(workouts)
        Return workout
    End Function

    ''' <summary>
    ''' Users are read from the file through a new adapter, so the checks see what the program
    ''' stored, not its in-memory rows.
    ''' </summary>
    Private Shared Function StoredUsers(program As RunningProgram) As List(Of CurveDBDataSet.UsersRow)
        Dim users As New CurveDBDataSet.UsersDataTable()
        program.Adapter(Of UsersTableAdapter)().Fill(users)
        Return users.Cast(Of CurveDBDataSet.UsersRow).ToList()
    End Function

    Private Shared Sub ClickUsersItem(curve As frmCurve, id As Integer)
        Dim pane = curve.exbarUsersPane
        ' Unlike the results pane's helper, the group is also found by its looked-up text rather
        ' than taken as the first one.
        pane.OnItemClick(pane.Groups(StringTable.Lookup(-1736384016)).Items(StringTable.Lookup(id)))
    End Sub

    ''' <summary>The text of a user node: last name, the node separator, first name.</summary>
    Private Shared Function NodeText(lastName As String, firstName As String) As String
        ' The separator comes from the same StringTable lookup, so the expected texts follow the
        ' table rather than a fixed string.
        Return lastName & StringTable.Lookup(-1736389832) & firstName
    End Function

    Private Shared Function NodeTexts(nodes As TreeNodesCollection) As String()
        ' Hidden nodes are left out, as UserNode does, and the texts keep the tree's order, so the
        ' comparisons check both content and order.
        Return nodes.Cast(Of UltraTreeNode).Where(Function(n) n.Visible).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>The key-fob reader types ";", the id, Shift and "?" into whatever window is active, once for each fob swiped.</summary>
    Private Shared Sub SwipeFob(curve As frmCurve, ParamArray ids As Integer())
        ' For id 42 the list is OemSemicolon, D4, D2, ShiftKey, OemQuestion. Two ids give two such
        ' runs back to back.
        Dim keys As New List(Of Keys)
        For Each id In ids
            keys.Add(Windows.Forms.Keys.OemSemicolon)
            ' Each digit character maps to Keys.D0 plus its distance from "0", so "0" to "9" give
            ' D0 to D9.
            keys.AddRange(id.ToString().Select(Function(digit) CType(Windows.Forms.Keys.D0 + AscW(digit) - AscW("0"c), Keys)))
            keys.AddRange({Windows.Forms.Keys.ShiftKey, Windows.Forms.Keys.OemQuestion})
        Next
        For Each key In keys
            ' Each key goes to kbHook.PreFilterMessage as a WM_KEYDOWN (&H100) message with the
            ' key code in wParam. Only key-downs are sent, and none passes through the message
            ' queue.
            Dim keyDown = Message.Create(curve.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)
            curve.kbHook.PreFilterMessage(keyDown)
        Next
        ' The fob's worker hands the id back on the UI thread.
        Dim limit = DateTime.Now.AddSeconds(20)
        ' The loop pumps at least once before testing IsBusy and gives up after 20 seconds. The
        ' final DoEvents runs anything posted as the worker finished.
        Do
            Application.DoEvents()
        Loop While curve.BackgroundWorkerKeyFob.IsBusy AndAlso DateTime.Now < limit
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a control's own input event, as the user's key or click does.</summary>
    Private Shared Sub Raise(control As Control, onEvent As String, args As EventArgs)
        ' The method is looked up on Control as a non-public instance method. Invoking it on a
        ' derived control calls that control's own override.
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {args})
    End Sub

    <Fact>
    Public Sub KeyFobLogsInItsUserAndLogOutClearsTheSession()
        Using program As New RunningProgram()
            Dim bob = AddUser(program, "Bob", "Brown")
            Dim user = AddUser(program, "Ann", "Lee")
            Dim loggedIn As String = Nothing
            program.Run(
                Sub(curve)
                    ' One swipe must set LoggedInUser, put "last first" in the status panel and
                    ' show the weight of 60 that AddUser stored.
                    SwipeFob(curve, user.UsersID)
                    Assert.Equal(user.UsersID, curve.LoggedInUser)
                    Assert.Equal(c.UserStatusPrefix & "Lee Ann", curve.StatusBar.Panels(0).Text)
                    Assert.Equal(60, curve.GetWeightEditor().Value)
                    ' The log-in text is kept so that, after the run, it can be compared with the
                    ' LastLoggedIn stored for the user.
                    loggedIn = curve.lblUserLastLogIn.Text
                    Assert.NotEqual(String.Empty, loggedIn)

                    ClickUsersItem(curve, LogOutItem)
                    Assert.Equal(0, curve.LoggedInUser)
                    Assert.Equal(c.UserStatusPrefix, curve.StatusBar.Panels(0).Text)

                    ' A second swipe while the first is still being handled is dropped.
                    SwipeFob(curve, bob.UsersID, user.UsersID)
                    Assert.Equal(bob.UsersID, curve.LoggedInUser)
                End Sub)
            ' The log-in time is stored with the user, for the next start.
            Assert.Equal(loggedIn, StoredUsers(program).Single(Function(u) u.UsersID = user.UsersID).LastLoggedIn)
        End Using
    End Sub

    <Fact>
    Public Sub NewUserIsSavedAndGetsItsNodeAndDetails()
        Using program As New RunningProgram()
            AddUser(program, "Ann", "Lee")
            ' The dialog's OK does nothing while the names are empty; they are typed, then OK.
            Dim typeNames As EventHandler =
                Sub(sender, e)
                    ' Run's idle handler is added earlier, so it runs first and presses OK on the
                    ' still-empty dialog. This handler then fills the names and weight and presses
                    ' OK again.
                    For Each dialog In Application.OpenForms.OfType(Of frmNewUser).ToList()
                        dialog.FirstNameTextBox.Text = "Bob"
                        dialog.LastNameTextBox.Text = "Brown"
                        dialog.WeightNumericUpDown.Value = 80
                        dialog.OK_Button.PerformClick()
                    Next
                End Sub
            program.Run(
                Sub(curve)
                    AddHandler Application.Idle, typeNames
                    ClickUsersItem(curve, NewUserItem)
                    ' Once removed, any later dialog is answered only by Run's own handler.
                    RemoveHandler Application.Idle, typeNames
                    Dim tree = curve.GetUsersTree()
                    ' The new user's node follows the existing one, in the order added rather than
                    ' sorted by name.
                    Assert.Equal({NodeText("Lee", "Ann"), NodeText("Brown", "Bob")}, NodeTexts(tree.Nodes))
                    Assert.Same(RunningProgram.UserNode(curve, 1), tree.ActiveNode)
                    Assert.Equal(2, tree.ActiveNode.Nodes.Count)
                    Assert.Equal(tree.ActiveNode.Text, curve.txtATName.Text)
                End Sub)
            Dim added = StoredUsers(program).Single(Function(u) u.FirstName = "Bob")
            Assert.Equal("Brown", added.LastName)
            Assert.Equal(80, added.Weight)
        End Using
    End Sub

    <Fact>
    Public Sub EditedUserIsSavedAndItsNodeRenamed()
        Using program As New RunningProgram()
            Dim user = AddUser(program, "Ann", "Lee")
            program.Run(
                Sub(curve)
                    ' The dialog loads the user's names; the first name is typed over before OK.
                    Dim editor = Global.Curve.My.MyProject.Forms.frmNodeEdit
                    AddHandler editor.Load, Sub() editor.FirstNameTextBox.Text = "Anna"
                    Dim tree = curve.GetUsersTree()
                    ' The user's node is made active before the Edit item, which acts on the
                    ' selected user.
                    tree.ActiveNode = RunningProgram.UserNode(curve, 0)
                    ClickUsersItem(curve, EditUserItem)
                    Assert.Equal({NodeText("Lee", "Anna")}, NodeTexts(tree.Nodes))
                End Sub)
            ' A single stored user now named "Anna" shows that the edit updated the existing row
            ' instead of adding a new one.
            Assert.Equal({"Anna"}, StoredUsers(program).Select(Function(u) u.FirstName))
        End Using
    End Sub

    <Fact>
    Public Sub DeletedUserLeavesTheDatabaseAndTheTree()
        Using program As New RunningProgram()
            AddUser(program, "Ann", "Lee")
            Dim bob = AddUser(program, "Bob", "Brown")
            program.Run(
                Sub(curve)
                    Dim tree = curve.GetUsersTree()
                    ' The node is found by DataKey, which must hold the UsersID as an Integer.
                    tree.ActiveNode = tree.Nodes.Cast(Of UltraTreeNode).Single(Function(n) CInt(n.DataKey) = bob.UsersID)
                    ClickUsersItem(curve, DeleteUserItem)
                    Assert.Equal({NodeText("Lee", "Ann")}, NodeTexts(tree.Nodes))
                    ' After the delete, the remaining user's node becomes the active node.
                    Assert.Same(RunningProgram.UserNode(curve, 0), tree.ActiveNode)
                End Sub)
            Assert.Equal({"Ann"}, StoredUsers(program).Select(Function(u) u.FirstName))
        End Using
    End Sub

    <Fact>
    Public Sub DeletedUserTakesItsLinksResultsAndSamplesFromTheDatabase()
        Using program As New RunningProgram()
            ' SeedResult adds the only user, so Single() below finds the user the link is made
            ' for.
            Dim resultId = ResultJobsTests.SeedResult(program)
            Dim links As New CurveDBDataSet.RefUsersProgramsDataTable()
            Dim link = links.NewRefUsersProgramsRow()
            link.UsersID = StoredUsers(program).Single().UsersID
            link.WorkoutsID = AddWorkout(program, "Hills").WorkoutsID
            links.Rows.Add(link)
            program.Adapter(Of RefUsersProgramsTableAdapter)().Update(links)
            program.Run(
                Sub(curve)
                    curve.GetUsersTree().ActiveNode = RunningProgram.UserNode(curve, 0)
                    ClickUsersItem(curve, DeleteUserItem)
                End Sub)
            Dim results As New CurveDBDataSet.ResultsDataTable(), samples As New CurveDBDataSet.DataResultsDataTable()
            program.Adapter(Of RefUsersProgramsTableAdapter)().Fill(links)
            program.Adapter(Of ResultsTableAdapter)().Fill(results)
            program.Adapter(Of DataResultsTableAdapter)().Fill(samples)
            ' All four counts must be zero: the user, its link to the workout, its result and the
            ' result's samples are gone. The workout itself is not checked.
            Assert.Equal({0, 0, 0, 0}, {StoredUsers(program).Count, links.Rows.Count, results.Rows.Count, samples.Rows.Count})
        End Using
    End Sub

    <Fact>
    Public Sub ChangedPasswordIsSavedForTheLoggedInUser()
        Using program As New RunningProgram()
            Dim user = AddUser(program, "Ann", "Lee")
            AddUser(program, "Bob", "Brown")
            program.Run(
                Sub(curve)
                    Dim dialog = Global.Curve.My.MyProject.Forms.frmChangePassword
                    ' Both boxes get the same text before the dialog shows, and Run's idle handler
                    ' then presses its accept or first button.
                    AddHandler dialog.Load,
                        Sub()
                            dialog.PasswordTextBox.Text = "secret"
                            dialog.ConfirmTextBox.Text = "secret"
                        End Sub
                    ' The password goes to the logged-in user, so the first user logs in by fob.
                    ' The other user's password must stay null.
                    SwipeFob(curve, user.UsersID)
                    ' The change-password item is found by its key, inside a group found by its
                    ' looked-up text.
                    curve.exbarProgramsPane.OnItemClick(curve.exbarProgramsPane.Groups(StringTable.Lookup(-1736383657)).Items("itemChangePassword"))
                End Sub)
            Dim stored = StoredUsers(program)
            Assert.Equal("secret", stored.Single(Function(u) u.UsersID = user.UsersID).Password)
            Assert.True(stored.Single(Function(u) u.UsersID <> user.UsersID).IsPasswordNull)
        End Using
    End Sub

    <Fact>
    Public Sub TreesShowDetailsExpandCollapseAndReloadWithF5()
        Using program As New RunningProgram()
            Dim user = AddUser(program, "Ann", "Lee")
            AddWorkout(program, "Hills")
            program.Run(
                Sub(curve)
                    Dim tree = curve.GetUsersTree()
                    ' Selecting a user shows its details; a click opens its branch.
                    tree.ActiveNode = RunningProgram.UserNode(curve, 0)
                    Assert.Equal(NodeText("Lee", "Ann"), curve.txtATName.Text)
                    Assert.Equal("Ann notes", curve.txtNotes.Text)
                    Assert.Equal(String.Empty, curve.txtATID.Text)
                    ' A left click at (5, 5) is expected to land on the top node and open its
                    ' branch.
                    Raise(tree, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                    Assert.True(RunningProgram.UserNode(curve, 0).Expanded)
                    ClickUsersItem(curve, CollapseItem)
                    Assert.False(RunningProgram.UserNode(curve, 0).Expanded)

                    ' F5 reads the tables again: rows saved meanwhile appear in both trees.
                    AddUser(program, "Bob", "Brown")
                    AddWorkout(program, "Flat")
                    Raise(tree, "OnKeyDown", New KeyEventArgs(Keys.F5))
                    Assert.Equal({NodeText("Lee", "Ann"), NodeText("Brown", "Bob")}, NodeTexts(tree.Nodes))
                    Dim programs = curve.GetNavigationTree()
                    ' F5 is raised on each tree separately, because each tree reloads its own
                    ' listing.
                    Raise(programs, "OnKeyDown", New KeyEventArgs(Keys.F5))
                    ' The workouts are listed under the navigation tree's first node, in the order
                    ' they were added.
                    Assert.Equal({"Hills", "Flat"}, NodeTexts(programs.Nodes(0).Nodes))
                End Sub)
        End Using
    End Sub

End Class
