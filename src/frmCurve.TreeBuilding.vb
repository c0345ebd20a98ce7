' Fills two Infragistics trees on the form from the typed dataset, and sets gauge scales and
' decimal places from the form's unit settings. In the users tree, PopulateNodes(Nothing) builds
' one root per user, each with keyed child nodes. Calling PopulateNodes again with one of those
' children fills it on demand, either with result rows or with linked workouts. ReloadTree,
' AddUserNode and UpdateUserNode keep that tree current, and each then moves the node held in
' _allUsersNode back to the top. The navigation tree lists workouts, and CleanUnlinkedPrograms
' deletes workouts that have no linked rows. The lookup helpers log any exception and return a
' fallback string or Nothing instead of throwing.
Imports Infragistics.Win.UltraWinTree
Imports System.Runtime.InteropServices
Imports Infragistics.Win

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Windows API "

    ''' <summary>
    ''' Every gauge method reads the speed and distance units through this accessor, which returns
    ''' the form's Units object.
    ''' </summary>
    Friend Function _unitSettings() As frmCurve.UnitSettings
        Return Units
    End Function

#End Region

#Region " Menu Code"

    ''' <summary>
    ''' Compares SpeedUnits with five looked-up unit strings and sets the maximum of the first scale
    ''' of one circular gauge to the value for the match. Two branches both give 12. If no string
    ''' matches, the current maximum is kept, and any exception is logged and swallowed.
    ''' </summary>
    Private Sub ApplyCircularGaugeMaximum()

        Try
            If (Me._unitSettings.SpeedUnits = NameLookup.Lookup(-1736386465)) Then
                GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 25.0
            ElseIf (Me._unitSettings.SpeedUnits = NameLookup.Lookup(-1736386514)) Then
                GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 12.0
            ElseIf (Me._unitSettings.SpeedUnits = NameLookup.Lookup(-1736386502)) Then
                GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 40.0
            ElseIf (Me._unitSettings.SpeedUnits = NameLookup.Lookup(-1736386334)) Then
                GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 12.0
            ElseIf (Me._unitSettings.SpeedUnits = NameLookup.Lookup(-1736386540)) Then
                GetGauge5().CircularGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 36.0
            End If

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Sets the display decimals on three numeric indicators and sets the scale and range of one
    ''' linear gauge from DistanceUnits. The five unit strings fall into two groups: two give 2
    ''' decimals with a span of -0.05 to 0.05, and three give 1 decimal with a span of -5 to 5. If
    ''' no string matches, nothing changes.
    ''' </summary>
    Private Sub ApplyLinearGaugeRanges()

        Try
            If (Me._unitSettings.DistanceUnits = NameLookup.Lookup(-1736386350)) Then
                GetGauge2().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 2
                GetGaugePaceDist().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 2
                GetGauge1().NumericIndicators(NameLookup.Lookup(-1736383123)).Decimals = 2
                ' The range's start and end are set to the same limits as the scale, so the range
                ' covers the whole scale. The steps run in order inside the Try, so an exception
                ' partway leaves the earlier settings applied.
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Minimum = -0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).StartValue = -0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).EndValue = 0.05
            ElseIf (Me._unitSettings.DistanceUnits = NameLookup.Lookup(-1736386394)) Then
                GetGauge2().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGaugePaceDist().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGauge1().NumericIndicators(NameLookup.Lookup(-1736383123)).Decimals = 1
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Minimum = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).StartValue = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).EndValue = 5.0
            ElseIf (Me._unitSettings.DistanceUnits = NameLookup.Lookup(-1736386391)) Then
                GetGauge2().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 2
                GetGaugePaceDist().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 2
                GetGauge1().NumericIndicators(NameLookup.Lookup(-1736383123)).Decimals = 2
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Minimum = -0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).StartValue = -0.05
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).EndValue = 0.05
            ElseIf (Me._unitSettings.DistanceUnits = NameLookup.Lookup(-1736386419)) Then
                GetGauge2().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGaugePaceDist().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGauge1().NumericIndicators(NameLookup.Lookup(-1736383123)).Decimals = 1
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Minimum = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).StartValue = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).EndValue = 5.0
            ElseIf (Me._unitSettings.DistanceUnits = NameLookup.Lookup(-1736386376)) Then
                GetGauge2().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGaugePaceDist().NumericIndicators(NameLookup.Lookup(-1736382619)).Decimals = 1
                GetGauge1().NumericIndicators(NameLookup.Lookup(-1736383123)).Decimals = 1
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Maximum = 5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Scales(NameLookup.Lookup(-1736383311)).Minimum = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).StartValue = -5.0
                GetGauge1().LinearGauges(NameLookup.Lookup(-1736383311)).Ranges(NameLookup.Lookup(-1736383357)).EndValue = 5.0
            End If

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Tables are rebound before the tree is cleared, so PopulateNodes reads fresh rows when it
    ''' rebuilds the root level. PopulateNodes has no Try of its own, so anything it throws is
    ''' logged here.
    ''' </summary>
    Private Sub ReloadTree()

        Try
            Dim selected As Infragistics.Win.UltraWinTree.UltraTreeNode = GetUsersTree().ActiveNode
            ClearAndBindTables()
            GetUsersTree().Nodes.Clear()
            Me.PopulateNodes(Nothing)
            ' The group node is looked up by the same key that PopulateNodes gave it, so it exists
            ' after the rebuild. It is shown only while the group-mode check box is checked.
            If (GetEnableGroupModeCheckBox().Checked) Then
                GetUsersTree().Nodes(NameLookup.Lookup(-1736390409)).Visible = True
            Else
                GetUsersTree().Nodes(NameLookup.Lookup(-1736390409)).Visible = False
            End If

            If (GetUsersTree().TopNode Is Nothing) Then
                Return
            End If

            ' After a rebuild, the top node becomes the active and selected node.
            GetUsersTree().ActiveNode = GetUsersTree().TopNode
            GetUsersTree().ActiveNode.Selected = True

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Has two modes. Passing Nothing rebuilds the whole root level from the users table. Passing a
    ''' node fills that node's children once, chosen by matching its key. Both modes end by putting
    ''' the generic user node first.
    ''' </summary>
    Friend Sub PopulateNodes(ByVal e As Infragistics.Win.UltraWinTree.UltraTreeNode)

        If (e Is Nothing) Then
            Dim users As DataTable = GetDataSet().GetUsersTable()
            Dim user As CurveDBDataSet.UsersRow
            Dim user_Name As String
            Dim users_Count As Integer
            Dim nod As Infragistics.Win.UltraWinTree.UltraTreeNode
            Dim trainee_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
            Dim resul_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
            Dim us_ID As Integer

            GetUsersTree().Nodes.Clear()
            ' The load hides this node of the results tree; it is made again, hidden, with the tree.
            GetUsersTree().Nodes.Add("Model subgroup", "Model subgroup").Visible = False
            ' The group node, keyed and named by its id; the group-mode options show and hide it.
            GetUsersTree().Nodes.Add(NameLookup.Lookup(-1736390409), NameLookup.Lookup(-1736390409)).Visible = False

            For users_Count = 0 To users.Rows.Count - 1

                user = CType(users.Rows(users_Count), CurveDBDataSet.UsersRow)

                Dim key As String

                ' One user, whose last and first names match two looked-up values, is the generic
                ' user. Its text and key use a different separator from every other user, and the
                ' same test is repeated below for its styling and its children.
                If ((user.LastName = NameLookup.Lookup(-1736395858)) And (user.FirstName = NameLookup.Lookup(-1736416738))) Then
                    user_Name = user.LastName & NameLookup.Lookup(-1736379821) & user.FirstName
                    key = user.LastName & NameLookup.Lookup(-1736379821) & user.FirstName
                Else
                    user_Name = user.LastName & NameLookup.Lookup(-1736389832) & user.FirstName
                    key = user.LastName & NameLookup.Lookup(-1736389832) & user.FirstName
                End If

                us_ID = user.UsersID

                ' Text and key are both built from the names. The user ID is kept in DataKey, and
                ' the lazy branch below reads it back.
                nod = GetUsersTree().Nodes.Add(key, user_Name)
                nod.DataKey = us_ID

                If ((user.LastName = NameLookup.Lookup(-1736395858)) And (user.FirstName = NameLookup.Lookup(-1736416738))) Then

                    ' The generic node gets descending sort for its children, bold text and its
                    ' own image. It is stored in _allUsersNode so that every tree change can move
                    ' it back to the top.
                    nod.Override.Sort = SortType.Descending
                    nod.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
                    nod.Override.NodeAppearance.Image = AudioResources.GetGenericUserImage()

                    Me._allUsersNode = nod

                End If

                ' Child keys are a looked-up prefix followed by the user ID, for example the
                ' prefix plus "7" for user 7. This lets the lazy branch rebuild the same key from
                ' DataKey and recognise the node.
                trainee_Nod = nod.Nodes.Add(NameLookup.Lookup(-1736390242) & us_ID.ToString, NameLookup.Lookup(-1736416738))
                trainee_Nod.DataKey = us_ID

                ' The generic user stops after its first child and never gets the second one that
                ' every other user has.
                If ((user.LastName = NameLookup.Lookup(-1736395858)) And (user.FirstName = NameLookup.Lookup(-1736416738))) Then
                    Continue For
                End If

                resul_Nod = nod.Nodes.Add(NameLookup.Lookup(-1736390033) & us_ID.ToString, NameLookup.Lookup(-1736378395))
                resul_Nod.DataKey = us_ID

            Next

        Else

            ' A node that already has children returns at once, so expanding it again does not add
            ' duplicates. To refresh a node, its children must be cleared first.
            If (e.Nodes.Count > 0) Then
                Return
            End If

            ' Both possible child keys are rebuilt from this node's DataKey. A node whose key
            ' matches neither, such as a user root, gets nothing added.
            Dim resultsk As String = NameLookup.Lookup(-1736390242) & e.DataKey.ToString
            Dim reportsk As String = NameLookup.Lookup(-1736390033) & e.DataKey.ToString

            Select Case e.Key

                Case resultsk

                    ' The first child kind lists result rows for the user ID. If the lookup
                    ' returns Nothing, the node is left empty.
                    Dim reports As DataRow() = Me.GetResultChildRows(CInt(e.DataKey))
                    Dim report As CurveDBDataSet.ResultsRow
                    Dim report_Name As String
                    Dim report_Key As String
                    Dim report_ID As Integer
                    Dim report_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
                    Dim report_Count As Integer

                    e.Nodes.Clear()
                    If (reports Is Nothing) Then Exit Sub

                    ' LBound to UBound covers the whole array, and an empty array runs the loop
                    ' zero times.
                    For report_Count = LBound(reports) To UBound(reports)

                        report = CType(reports(report_Count), CurveDBDataSet.ResultsRow)

                        report_Name = report.CustomName
                        ' Each result node is keyed by its completion time, shows the custom name,
                        ' and carries ResultTables as its DataKey.
                        report_Key = report.DateTimeCompleted
                        report_ID = report.ResultTables
                        report_Nod = e.Nodes.Add(report_Key, report_Name)
                        report_Nod.DataKey = report_ID

                    Next

                Case reportsk

                    ' The second child kind lists the workouts linked to the user. Each linked row
                    ' is resolved to its workout through WorkoutsID.
                    Dim reports As DataRow() = Me.GetParameterChildRows(CInt(e.DataKey))
                    Dim report As CurveDBDataSet.RefUsersProgramsRow
                    Dim report_Name As String
                    Dim report_Key As String
                    Dim report_ID As Integer
                    Dim report_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
                    Dim report_Count As Integer
                    e.Nodes.Clear()
                    If (reports Is Nothing) Then Exit Sub

                    For report_Count = LBound(reports) To UBound(reports)
                        report = CType(reports(report_Count), CurveDBDataSet.RefUsersProgramsRow)
                        Dim workout As CurveDBDataSet.WorkoutsRow = GetDataSet().GetProgramsTable().FindByWorkoutsID(report.WorkoutsID)
                        ' A missing workout ends the whole Sub. Later rows are not added, and the
                        ' generic-node re-sort at the end is skipped.
                        If (workout Is Nothing) Then Exit Sub
                        report_Name = workout.WorkoutName
                        ' The key combines the workout name and the user ID, for example "Hill"
                        ' for user 7 gives "Hill7". The same workout listed under two users
                        ' therefore gets different keys.
                        report_Key = workout.WorkoutName & e.DataKey.ToString
                        report_ID = workout.WorkoutsID
                        report_Nod = e.Nodes.Add(report_Key, report_Name)
                        report_Nod.DataKey = report_ID
                        ' Workouts whose ProgramType matches the looked-up value get the
                        ' custom-program image. All others use image 4 of the form's image list.
                        If workout.ProgramType = NameLookup.Lookup(-1736391528) Then
                            report_Nod.Override.NodeAppearance.Image = AudioResources.GetCustomProgramImage()
                        Else
                            report_Nod.Override.NodeAppearance.Image = Me.ImageListUserCollection.Images(4)
                        End If

                    Next

            End Select

        End If

        'If the generic user nod exists resort root nodes
        If (Not Me._allUsersNode Is Nothing) Then
            ' Re-sorts the tree, then moves the generic user node to the first position among its
            ' siblings, so sorting never pushes it down.
            GetUsersTree().RefreshSort()
            Me._allUsersNode.Override.Sort = SortType.Descending
            Me._allUsersNode.Reposition(Me._allUsersNode, NodePosition.First)

        End If

    End Sub

    ''' <summary>
    ''' Adds one non-generic user built the same way PopulateNodes builds a root: the ordinary
    ''' separator and both child nodes, still empty. Those children are filled later when
    ''' PopulateNodes is called on them.
    ''' </summary>
    Friend Sub AddUserNode(ByVal e As CurveDBDataSet.UsersRow)

        Dim user_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim trainee_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim resul_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim new_Nod As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim user_Name As String
        Dim user_Key As String
        Dim us_ID As Integer

        user_Name = e.LastName & NameLookup.Lookup(-1736389832) & e.FirstName
        user_Key = e.LastName & NameLookup.Lookup(-1736389832) & e.FirstName
        us_ID = e.UsersID

        user_Nod = GetUsersTree().Nodes.Add(user_Key, user_Name)
        user_Nod.DataKey = us_ID

        new_Nod = user_Nod

        trainee_Nod = user_Nod.Nodes.Add(NameLookup.Lookup(-1736390242) & us_ID.ToString, NameLookup.Lookup(-1736416738))
        trainee_Nod.DataKey = us_ID

        resul_Nod = user_Nod.Nodes.Add(NameLookup.Lookup(-1736390033) & us_ID.ToString, NameLookup.Lookup(-1736378395))
        resul_Nod.DataKey = us_ID

        ' The new user becomes the active and selected node, so it is the one UpdateUserNode
        ' rewrites when called next.
        GetUsersTree().ActiveNode = new_Nod

        new_Nod.Selected = True

        'If the generic user nod exists resort root nodes
        If (Not Me._allUsersNode Is Nothing) Then
            GetUsersTree().RefreshSort()
            Me._allUsersNode.Override.Sort = SortType.Descending
            Me._allUsersNode.Reposition(Me._allUsersNode, NodePosition.First)

        End If

    End Sub

    Friend Sub UpdateUserNode(ByVal e As CurveDBDataSet.UsersRow)

        Try

            'When translating the SCD file the CPU checks if this is a new raw patient
            'If YES we must change the current patient node with this information.
            Dim cnod As Infragistics.Win.UltraWinTree.UltraTreeNode = GetUsersTree().ActiveNode
            ' This assumes the active node is the user's root. If there is no active node, the
            ' exception is logged. Only the root's text, key and DataKey change, and its child
            ' nodes keep the keys and DataKey they were built with.
            cnod.Text = e.LastName & NameLookup.Lookup(-1736389832) & e.FirstName
            cnod.Key = e.LastName & NameLookup.Lookup(-1736389832) & e.FirstName
            cnod.DataKey = e.UsersID

            GetUsersTree().ActiveNode = cnod
            cnod.Selected = True

            'If the generic user nod exists resort root nodes
            If (Not Me._allUsersNode Is Nothing) Then
                GetUsersTree().RefreshSort()
                Me._allUsersNode.Override.Sort = SortType.Descending
                Me._allUsersNode.Reposition(Me._allUsersNode, NodePosition.First)

            End If

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Empties the children of the navigation tree's first root, rebinds the tables, then reloads
    ''' the workouts under the top node. If the tree has no nodes, Nodes(0) throws and the exception
    ''' is logged.
    ''' </summary>
    Private Sub RefreshAndExpandTree()

        Try
            Dim selected As Infragistics.Win.UltraWinTree.UltraTreeNode = GetNavigationTree().ActiveNode
            GetNavigationTree().Nodes(0).Nodes.Clear()
            ClearAndBindTables()

            LoadWorkoutNodes(GetNavigationTree().TopNode)

            If (GetNavigationTree().TopNode Is Nothing) Then
                Return
            End If

            ' Expands everything and selects the top node, so the freshly loaded workout list is
            ' visible.
            GetNavigationTree().ExpandAll()

            GetNavigationTree().ActiveNode = GetNavigationTree().TopNode
            GetNavigationTree().ActiveNode.Selected = True
        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Only a level-0 node is filled, and any other level does nothing. Each workout gets a child
    ''' keyed by its ID as text, the same key CleanUnlinkedPrograms later looks up.
    ''' </summary>
    Private Sub LoadWorkoutNodes(ByVal e As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Try
            Select Case e.Level
                Case 0
                    Dim Workouts As DataTable = GetDataSet().GetTables()(NameLookup.Lookup(-1736418130))
                    Dim Workout As CurveDBDataSet.WorkoutsRow
                    Dim WorkoutName As String
                    Dim WorkoutKey As String
                    Dim WorkoutID As Integer
                    Dim WorkoutsCount As Integer
                    e.Nodes.Clear()
                    For WorkoutsCount = 0 To Workouts.Rows.Count - 1
                        Dim nod As Infragistics.Win.UltraWinTree.UltraTreeNode
                        Workout = CType(Workouts.Rows(WorkoutsCount), CurveDBDataSet.WorkoutsRow)
                        WorkoutName = Workout.WorkoutName
                        WorkoutKey = Workout.WorkoutsID
                        WorkoutID = Workout.WorkoutsID
                        nod = e.Nodes.Add(WorkoutKey, WorkoutName)
                        nod.DataKey = WorkoutID
                        ' In a single-line If, every statement after Then is conditional. So
                        ' RefreshSort runs only for workouts of the custom program type.
                        If Workout.ProgramType = NameLookup.Lookup(-1736391528) Then nod.Override.NodeAppearance.Image = AudioResources.GetCustomProgramImage() : GetNavigationTree().RefreshSort()
                    Next WorkoutsCount
            End Select

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Looks up a user by ID and returns that user's LastLoggedIn text.
    ''' </summary>
    Private Function GetLastLoggedIn(ByVal e As Integer) As String

        Try

            Dim us As CurveDBDataSet.UsersRow = GetDataSet().GetUsersTable().FindByUsersID(e)

            ' A null column value gives an empty string (the typed getter itself throws on one). An
            ' unknown ID leaves us as Nothing, which throws; that is logged and the fallback text is
            ' returned.
            If (us.IsLastLoggedInNull) Then Return String.Empty

            Return us.LastLoggedIn

        Catch ex As Exception

            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))

            Return NameLookup.Lookup(-1736377807)

        End Try

    End Function

    ''' <summary>
    ''' Reads a setting by key. A null or empty value comes back as String.Empty, and an exception
    ''' returns the looked-up fallback text. That fallback can be told apart from a real value only
    ''' by comparing against it.
    ''' </summary>
    Private Function LookupStringValue(ByVal e As String) As String

        Try

            Dim v As String = GetSettingsProvider().GetValue(e)

            If (String.IsNullOrEmpty(v)) Then Return String.Empty

            Return v

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return NameLookup.Lookup(-1736377807)
        End Try

    End Function

    ''' <summary>
    ''' Works the same way as LookupStringValue, but reads a display value from the data provider
    ''' instead of the settings.
    ''' </summary>
    Private Function LookupDisplayValue(ByVal e As String) As String

        Try

            Dim v As String = GetDataProvider().GetDisplayValue(e)

            If (String.IsNullOrEmpty(v)) Then Return String.Empty

            Return v

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return NameLookup.Lookup(-1736377807)
        End Try

    End Function

    ''' <summary>
    ''' Returns the typed users row as a plain DataRow. An unknown ID gives Nothing from
    ''' FindByUsersID, and an exception is logged and also gives Nothing.
    ''' </summary>
    Private Function GetUserRow(ByVal e As Integer) As DataRow

        Try

            Return GetDataSet().GetUsersTable().FindByUsersID(e)

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' After a Yes/No confirmation, deletes every workout whose linked-row lookup returns an empty
    ''' array, and removes its navigation node. A result of Nothing counts as unknown, and that
    ''' workout is kept.
    ''' </summary>
    Public Sub CleanUnlinkedPrograms()
        Try
            Dim node As UltraTreeNode = Nothing
            Dim x As MsgBoxResult = MsgBox(NameLookup.Lookup(-1736395854), MsgBoxStyle.YesNo)
            If (x = MsgBoxResult.No) Then
                Exit Sub
            End If
            Dim RefUsers() As CurveDBDataSet.RefUsersProgramsRow = Nothing
            For Each a As CurveDBDataSet.WorkoutsRow In GetDataSet().GetProgramsTable().Rows
                RefUsers = Me.GetSettingChildRows(a.WorkoutsID.ToString)
                If Not RefUsers Is Nothing AndAlso RefUsers.Length = 0 Then
                    ' The workout ID is used as the node key, matching the key LoadWorkoutNodes
                    ' gave the node. A workout that has no node is still deleted from the table.
                    node = Me.GetNavigationTree().GetNodeByKey(a.WorkoutsID)
                    If Not node Is Nothing Then
                        node.Remove()
                        node = Nothing
                    End If
                    ' Delete marks the row in the programs table, and the save below carries that
                    ' change.
                    GetDataSet().GetProgramsTable().FindByWorkoutsID(a.WorkoutsID).Delete()
                End If
                RefUsers = Nothing
            Next
            ' The removed node may have been active, so the top node is selected again. This
            ' throws, and is logged, if the tree has no nodes left.
            Me.GetNavigationTree().ActiveNode = Me.GetNavigationTree().TopNode
            Me.GetNavigationTree().TopNode.Selected = True
            Me.WorkoutsBindingSource.EndEdit()
            GetDataProvider().SaveTable(GetDataSet().GetProgramsTable())
            ' AcceptChanges resets row states across the whole dataset and drops the deleted rows,
            ' so it comes after the programs table has been saved.
            GetDataSet().AcceptChanges()
        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

#End Region


End Class
