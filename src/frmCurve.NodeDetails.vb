' Reacts to selection and node events in two Infragistics trees on the curve form. For each event
' it reconfigures the ribbon tools, the explorer-bar items and the detail text boxes to fit the
' kind of node that is active. ShowSelectedNodeDetails handles the first tree. It branches on node
' depth and, at depth 2, on which key the parent node carries. ShowSecondTreeNodeDetails does the
' same for the navigation tree. Details come from rows found by the node's DataKey in the shared
' dataset in mclsCurveDBDataSet, and from helper calls on mdr_DB and mdr_Library. Every handler
' catches all exceptions and logs them with the same context string. If a call fails partway, the
' assignments made before it stay in place.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region "  Tree Generation  "

    ''' <summary>
    ''' Handles a selection in uttAthletes. Level 0 and level 1 show details from a user row, and
    ''' level 2 shows details for an item under a user node. Each branch changes only the item
    ''' Enabled and Visible flags it names. Any flag a branch does not touch keeps the value left by
    ''' the previous selection, so the final layout can depend on what was selected before.
    ''' </summary>
    Private Sub ShowSelectedNodeDetails(ByVal e As Object, ByVal eventArgs As Infragistics.Win.UltraWinTree.SelectEventArgs)

        Try

            ' The node comes from the tree's ActiveNode property, not from the event arguments.
            Dim tmpNode As UltraTreeNode = Me.uttAthletes.ActiveNode

            ' With no active node, the panels keep whatever the last selection put in them.
            If tmpNode Is Nothing Then Exit Sub

            Select Case tmpNode.Level
                Case 0 'Athlete Group

                    ' Level-0 nodes split on their text. A node whose text equals one fixed
                    ' looked-up string gets the restricted layout with nine items disabled. Every
                    ' other level-0 node gets the layout that shows a last-login value.
                    If tmpNode.Text = NameLookup.Lookup(-1736390409) Then
                        ' This branch only disables the nine explorer items. It does not change
                        ' their visibility, and it leaves the ribbon tools as the previous
                        ' selection set them.
                        Me.uRibbon.SetContextMenuUltra(CType(Me.uttAthletes, Component), NameLookup.Lookup(-1736390017))
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Settings.Enabled = DefaultableBoolean.False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Settings.Enabled = DefaultableBoolean.False

                        ' Rows.Find searches on the table's primary key and returns Nothing when
                        ' no row matches. The early exit then happens after the context menu and
                        ' item changes above have already been applied.
                        Dim drAth As CurveDBDataSet.UsersRow = Me.mclsCurveDBDataSet.GetUsersTable().Rows.Find(tmpNode.DataKey)
                        If drAth Is Nothing Then Exit Sub

                        ' The workout-type labels are filled only by the second depth-2 branch, so
                        ' they are blanked here to remove text left from an earlier selection.
                        Me.GetWorkoutTypeLabel.Text = ""
                        Me.GetWorkoutTypeTextLabel.Text = ""
                        Me.txtGroup.Text = NameLookup.Lookup(-1736390078)
                        Me.txtNotes.Text = drAth.OtherInfo

                        Me.lblATName.Text = NameLookup.Lookup(-1736376987)
                        Me.txtATName.Text = tmpNode.Text
                        ' Both ID fields are emptied here, whereas the other level-0 branch fills
                        ' them with the last-login value.
                        Me.txtATID.Text = ""
                        Me.lblATID.Text = ""

                        ' The group height is 220 for level-0 and level-1 nodes and 260 for both
                        ' depth-2 layouts.
                        Me.uceData.Groups(NameLookup.Lookup(-1736384108)).Settings.ContainerHeight = 220
                    Else
                        ' This branch covers any other level-0 node. It enables and shows three
                        ' items, hides the six item keys used by the depth-2 layouts, and switches
                        ' the ribbon to its matching tool set.
                        Me.uRibbon.SetContextMenuUltra(CType(Me.uttAthletes, Component), NameLookup.Lookup(-1736380087))
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Settings.Enabled = DefaultableBoolean.True
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Settings.Enabled = DefaultableBoolean.True
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Settings.Enabled = DefaultableBoolean.True
                        ' Visibility is set explicitly here, both on and off, so the panel does
                        ' not depend on which node was shown before.
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Visible = True
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Visible = True
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Visible = True
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Visible = False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Visible = False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Visible = False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Visible = False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Visible = False
                        Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Visible = False

                        ' Ribbon tools are set in both directions as well. Three are shown and
                        ' nine are hidden, including every tool that the two depth-2 branches make
                        ' visible.
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736378443)).SharedProps.Visible = True
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736378440)).SharedProps.Visible = True
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736378483)).SharedProps.Visible = True
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380398)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380121)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380110)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380359)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380180)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736378480)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380312)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380337)).SharedProps.Visible = False
                        Me.uRibbon.Tools(NameLookup.Lookup(-1736380155)).SharedProps.Visible = False

                        ' This is the same primary-key lookup and early exit as in the first
                        ' branch. The menu and item changes above are already applied when the
                        ' method exits.
                        Dim drAth As CurveDBDataSet.UsersRow = Me.mclsCurveDBDataSet.GetUsersTable().Rows.Find(tmpNode.DataKey)
                        If drAth Is Nothing Then Exit Sub

                        Me.GetWorkoutTypeLabel.Text = ""
                        Me.GetWorkoutTypeTextLabel.Text = ""
                        Me.txtGroup.Text = NameLookup.Lookup(-1736390078)
                        Me.txtNotes.Text = drAth.OtherInfo

                        Me.lblATName.Text = NameLookup.Lookup(-1736376987)
                        Me.txtATName.Text = tmpNode.Text
                        ' DataKey is converted with CInt before GetLastLoggedIn is called. A key
                        ' that cannot convert throws, and the Catch at the end logs it.
                        Me.txtATID.Text = GetLastLoggedIn(CInt(tmpNode.DataKey))
                        Me.lblATID.Text = NameLookup.Lookup(-1736390064)

                        Me.uceData.Groups(NameLookup.Lookup(-1736384108)).Settings.ContainerHeight = 220

                    End If

                ' Level 1 reuses the restricted item settings of the first level-0 branch. Item
                ' visibility and ribbon tools are left as they were.
                Case 1 'Athlete

                    Me.uRibbon.SetContextMenuUltra(CType(Me.uttAthletes, Component), NameLookup.Lookup(-1736390017))
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Settings.Enabled = DefaultableBoolean.False
                    Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Settings.Enabled = DefaultableBoolean.False

                    ' The row is looked up by this node's own DataKey, and its OtherInfo fills the
                    ' notes box.
                    Dim drAth As CurveDBDataSet.UsersRow = Me.mclsCurveDBDataSet.GetUsersTable().Rows.Find(tmpNode.DataKey)

                    Me.GetWorkoutTypeLabel.Text = ""
                    Me.GetWorkoutTypeTextLabel.Text = ""
                    Me.txtGroup.Text = NameLookup.Lookup(-1736390078)
                    Me.txtNotes.Text = drAth.OtherInfo

                    Me.lblATName.Text = NameLookup.Lookup(-1736376987)
                    ' The name and last-login boxes describe the parent node. Parent.ToString
                    ' supplies the name and Parent.DataKey feeds GetLastLoggedIn, while the notes
                    ' come from the child's row.
                    Me.txtATName.Text = tmpNode.Parent.ToString
                    Me.txtATID.Text = GetLastLoggedIn(CInt(tmpNode.Parent.DataKey))
                    Me.lblATID.Text = NameLookup.Lookup(-1736390064)

                    Me.uceData.Groups(NameLookup.Lookup(-1736384108)).Settings.ContainerHeight = 220

                ' A depth-2 node is classified by its parent's Key. The Key is compared with two
                ' candidates, each made of a looked-up prefix joined to the parent's DataKey. For
                ' a parent with DataKey 12, the candidates are the first prefix followed by "12"
                ' and the second prefix followed by "12". A parent key that matches neither
                ' candidate leaves the panels unchanged.
                Case 2 'Athletes and events
                    Dim strInUserName As String = NameLookup.Lookup(-1736390242) + tmpNode.Parent.DataKey.ToString
                    Dim strInAthName As String = NameLookup.Lookup(-1736390033) + tmpNode.Parent.DataKey.ToString

                    Select Case tmpNode.Parent.Key
                        Case strInUserName
                            ' This is the first parent kind. It enables and shows three items and
                            ' hides the other six. It shows six ribbon tools and hides six.
                            Me.uRibbon.SetContextMenuUltra(CType(Me.uttAthletes, Component), NameLookup.Lookup(-1736380087))
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Visible = True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Visible = True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Visible = True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Visible = False

                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380398)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380121)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380110)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380359)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380180)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380155)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378443)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378440)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378483)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378480)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380312)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380337)).SharedProps.Visible = False

                            Me.GetWorkoutTypeLabel.Text = ""
                            Me.GetWorkoutTypeTextLabel.Text = ""
                            ' The group text and the two caption labels use looked-up strings
                            ' specific to this parent kind, replacing the ones set by the level-0
                            ' and level-1 layouts.
                            Me.txtGroup.Text = NameLookup.Lookup(-1736390102)

                            Me.lblATName.Text = NameLookup.Lookup(-1736390083)
                            ' The node's Key, not its display text, feeds the name box,
                            ' LookupStringValue and mdr_DB.WorkoutComments.
                            Me.txtATName.Text = tmpNode.Key.ToString
                            Me.txtATID.Text = LookupStringValue(tmpNode.Key.ToString)
                            Me.txtNotes.Text = Me.mdr_DB.WorkoutComments(tmpNode.Key.ToString)
                            Me.lblATID.Text = NameLookup.Lookup(-1736377210)

                            Me.uceData.Groups(NameLookup.Lookup(-1736384108)).Settings.ContainerHeight = 260

                        Case strInAthName
                            ' This is the second parent kind, the mirror of the case above. It
                            ' enables and shows the three items the first kind hides, and hides
                            ' the three that kind shows.
                            Me.uRibbon.SetContextMenuUltra(CType(Me.uttAthletes, Component), NameLookup.Lookup(-1736380087))
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Settings.Enabled = DefaultableBoolean.True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380398)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380121)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736380359)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384435)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384451)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384273)).Visible = False
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384156)).Visible = True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384172)).Visible = True
                            Me.uceData.Groups(NameLookup.Lookup(-1736384016)).Items(NameLookup.Lookup(-1736384253)).Visible = True

                            ' Four ribbon tools are shown and eight hidden. One tool key appears
                            ' in the shown set of both depth-2 branches.
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378480)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380312)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380337)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380155)).SharedProps.Visible = True
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380398)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380121)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380110)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380359)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736380180)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378443)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378440)).SharedProps.Visible = False
                            Me.uRibbon.Tools(NameLookup.Lookup(-1736378483)).SharedProps.Visible = False

                            ' Rows.Find runs against the table returned by GetProgramsTable, and
                            ' the result is held as a WorkoutsRow. Its ProgramType selects one of
                            ' two texts for the workout-type text label.
                            Dim drAth As CurveDBDataSet.WorkoutsRow = Me.mclsCurveDBDataSet.GetProgramsTable().Rows.Find(tmpNode.DataKey)

                            ' Both arms set the caption label to the same string. Only the text
                            ' beside it changes with ProgramType.
                            If drAth.ProgramType = NameLookup.Lookup(-1736391528) Then
                                Me.GetWorkoutTypeLabel.Text = NameLookup.Lookup(-1736377142)
                                Me.GetWorkoutTypeTextLabel.Text = NameLookup.Lookup(-1736390113)
                            Else
                                Me.GetWorkoutTypeLabel.Text = NameLookup.Lookup(-1736377142)
                                Me.GetWorkoutTypeTextLabel.Text = NameLookup.Lookup(-1736389910)
                            End If

                            Me.txtGroup.Text = NameLookup.Lookup(-1736377003)
                            ' This branch keys its lookups by the node's display text from
                            ' ToString, while the first parent kind keys them by Key.
                            ' mdr_Library.TheTimeStart supplies the notes text.
                            Me.txtNotes.Text = Me.mdr_Library.TheTimeStart(tmpNode.ToString)
                            Me.lblATName.Text = NameLookup.Lookup(-1736376987)
                            Me.txtATName.Text = tmpNode.ToString
                            ' LookupDisplayValue takes the same display text that is shown in the
                            ' name box.
                            Me.txtATID.Text = LookupDisplayValue(tmpNode.ToString)
                            Me.lblATID.Text = NameLookup.Lookup(-1736377210)

                            Me.uceData.Groups(NameLookup.Lookup(-1736384108)).Settings.ContainerHeight = 260
                    End Select
            End Select

        Catch ex As Exception
            ' The error is logged with its message, its stack trace and a fixed context string
            ' shared by every handler in this file. Nothing is rethrown, so the event source sees
            ' a normal return.
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Passes the node named in the event arguments to PopulateNodes. This handler never sets
    ''' Cancel on the cancelable arguments, so it does not stop the change, even when PopulateNodes
    ''' throws and the error is only logged.
    ''' </summary>
    Private Sub OnTreeNodeChanging(ByVal e As Object, ByVal eventArgs As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs)

        Try
            Me.PopulateNodes(eventArgs.TreeNode)

        Catch ex As Exception
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Passes the event's node to LoadWorkoutNodes. Unlike the selection handlers, it uses the node
    ''' from the event arguments rather than the tree's ActiveNode. Exceptions are logged and
    ''' swallowed.
    ''' </summary>
    Private Sub OnTreeNodeChanged(ByVal e As Object, ByVal eventArgs As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs)
        Try
            LoadWorkoutNodes(eventArgs.TreeNode)
        Catch ex As Exception
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Handles a selection in the tree returned by GetNavigationTree, again reading ActiveNode
    ''' rather than the event arguments. Only levels 0 and 1 change the UI; deeper nodes leave
    ''' everything as it was.
    ''' </summary>
    Private Sub ShowSecondTreeNodeDetails(ByVal e As Object, ByVal eventArgs As Infragistics.Win.UltraWinTree.SelectEventArgs)
        Try
            Dim tmpNode As UltraTreeNode = Me.GetNavigationTree.ActiveNode

            If tmpNode Is Nothing Then Exit Sub

            Select Case tmpNode.Level
                Case 0
                    ' Level 0 disables four explorer-bar items and clears the three program
                    ' labels. The five ribbon tools that level 1 shows are not hidden again here,
                    ' so they stay visible after a level-1 node was selected. lblProgTypeTxt also
                    ' keeps its last text.
                    Me.uRibbon.SetContextMenuUltra(CType(Me.GetNavigationTree, Component), NameLookup.Lookup(-1736390017))
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736384156)).Settings.Enabled = DefaultableBoolean.False
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736384172)).Settings.Enabled = DefaultableBoolean.False
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736383846)).Settings.Enabled = DefaultableBoolean.False
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736383803)).Settings.Enabled = DefaultableBoolean.False
                    lblProgSelectedName.Text = ""
                    lblProgDesc.Text = ""
                    lblDateModified.Text = ""
                Case 1
                    ' Level 1 shows five ribbon tools, re-enables the four items that level 0
                    ' disables, and fills the labels from mdr_Library, using the node's display
                    ' text as the key.
                    Me.uRibbon.SetContextMenuUltra(CType(Me.GetNavigationTree, Component), NameLookup.Lookup(-1736380130))
                    Me.uRibbon.Tools(NameLookup.Lookup(-1736380168)).SharedProps.Visible = True
                    Me.uRibbon.Tools(NameLookup.Lookup(-1736380202)).SharedProps.Visible = True
                    Me.uRibbon.Tools(NameLookup.Lookup(-1736380240)).SharedProps.Visible = True
                    Me.uRibbon.Tools(NameLookup.Lookup(-1736380253)).SharedProps.Visible = True
                    Me.uRibbon.Tools(NameLookup.Lookup(-1736379925)).SharedProps.Visible = True
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736384156)).Settings.Enabled = DefaultableBoolean.True
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736384172)).Settings.Enabled = DefaultableBoolean.True
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736383846)).Settings.Enabled = DefaultableBoolean.True
                    Me.GetExplorerBar1.Groups(NameLookup.Lookup(-1736383657)).Items(NameLookup.Lookup(-1736383803)).Settings.Enabled = DefaultableBoolean.True
                    lblProgSelectedName.Text = tmpNode.ToString
                    lblProgDesc.Text = mdr_Library.AthleteCountBySource(tmpNode.ToString)
                    lblDateModified.Text = mdr_Library.TheTimeStart(tmpNode.ToString)

                    ' This is the same ProgramType test as the second depth-2 branch of
                    ' ShowSelectedNodeDetails, choosing between the same two looked-up texts. Here
                    ' the result goes to lblProgTypeTxt.
                    Dim drWorkout As CurveDBDataSet.WorkoutsRow = Me.mclsCurveDBDataSet.GetProgramsTable().Rows.Find(tmpNode.DataKey)
                    If drWorkout.ProgramType = NameLookup.Lookup(-1736391528) Then
                        Me.lblProgTypeTxt.Text = NameLookup.Lookup(-1736390113)
                    Else
                        Me.lblProgTypeTxt.Text = NameLookup.Lookup(-1736389910)
                    End If
            End Select

        Catch ex As Exception
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

#End Region

#Region "  At Training book  "

    ''' <summary>
    ''' Makes one tab of the tab control active by setting Selected on the tab found under a
    ''' looked-up key. Errors are logged like the tree handlers.
    ''' </summary>
    Private Sub SelectFirstTab(ByVal e As Object, ByVal eventArgs As System.EventArgs)

        Try

            Me.GetTabControl.Tabs(NameLookup.Lookup(-1736382173)).Selected = True

        Catch ex As Exception
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Works like SelectFirstTab but looks up a second tab key, so the two handlers differ only in
    ''' which tab they activate.
    ''' </summary>
    Private Sub SelectSecondTab(ByVal e As Object, ByVal eventArgs As System.EventArgs)

        Try

            Me.GetTabControl.Tabs(NameLookup.Lookup(-1736382159)).Selected = True

        Catch ex As Exception
            _errorLogger.GeneralException(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

#End Region

End Class
