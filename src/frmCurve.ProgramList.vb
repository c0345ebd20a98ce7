' Shows saved workout curves on two charts and maintains the step list of the program editor.
' LoadResultSeries and DeleteSelectedResultNode hand their database work to background workers and
' block on the modal progress dialog until it closes, then update the charts or the result tree.
' The Get…ChildRows and Load…View helpers filter DataSet tables by an ID and return matching rows
' or views, or Nothing on no match or error. The step-list members share listProgEditor and the
' _copiedItem field; every edit ends in UpdateChart so the chart tracks the list.
#Region "Imports"

Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Shared
Imports Steema.TeeChart.Styles

#End Region

Partial Public Class frmCurve
    Inherits Form

#Region "Variablendeklarationen"

#End Region

#Region "START PROG (ListBoxEntry Start / Stop)"

    ''' <summary>
    ''' Neue Kurve starten oder Kurve stoppen
    ''' </summary>
    ''' <param name="CurveID">ID der Kurve</param>
    ''' <param name="i">Run or Stop</param>
    Private Sub LoadResultSeries(ByVal CurveID As Integer, ByVal i As Integer)

        Try
            'KurvenItem aus DB holen
            Dim CurveRow As CurveDBDataSet.ResultsRow = GetDataSet().GetResultsTable().FindByResultID(CLng(CurveID.ToString))

            ' An unknown ID leaves both charts and labels unchanged and does not start the worker.
            If CurveRow Is Nothing Then Exit Sub

            'Worker: Befüllen DB
            BackgroundWorkerLoadGraphs.RunWorkerAsync(CurveID)

            'Progressbar anzeigen
            AppHost.Forms.ProgressForm.ShowDialog()

            If i <> 0 Then

                If i = 1 Then

                    'Einstellungen: den zu startenden Graphen löschen und mit entsprechenden Daten neu füllen
                    GetTGraph1().Series(0).Clear()
                    GetTGraph1().Series(1).Clear()
                    GetTGraph1().Series(2).Clear()
                    GetTGraph1().Series(3).Clear()

                    ' Zoom is reset before refilling so the new points are not hidden by a zoom
                    ' window from the earlier curve.
                    GetTGraph1().Page.Chart.Zoom.Undo()

                    ' All four series use _calorieSeries as their X values, each paired with its
                    ' own Y array, so the arrays are expected to be the same length.
                    GetTGraph1().Series(0).Add(_calorieSeries, _chartDistances)
                    GetTGraph1().Series(1).Add(_calorieSeries, _chartSpeeds)
                    GetTGraph1().Series(2).Add(_calorieSeries, _chartHeartRates)
                    GetTGraph1().Series(3).Add(_calorieSeries, _chartTargetSpeeds)

                    'Kopfzeile
                    GetUserNameLabel().Text = "UserName: " + CurveRow.UserName
                    GetServerInfoLabelOne().Text = "CustomName: " + CurveRow.CustomName

                    chkGraph1.Checked = True

                Else  'Stop---------------------------------------------------------

                    'Einstellungen für den zu stoppenden Graphen
                    GetTGraph2().Series(0).Clear()
                    GetTGraph2().Series(1).Clear()
                    GetTGraph2().Series(2).Clear()
                    GetTGraph2().Series(3).Clear()

                    GetTGraph2().Series(0).Add(_calorieSeries, _chartDistances)
                    GetTGraph2().Series(1).Add(_calorieSeries, _chartSpeeds)
                    GetTGraph2().Series(2).Add(_calorieSeries, _chartHeartRates)
                    GetTGraph2().Series(3).Add(_calorieSeries, _chartTargetSpeeds)

                    'Previous Head
                    lblUserNameG2.Text = "UserName: " + CurveRow.UserName
                    lblProgramNameG2.Text = "CustomName: " + CurveRow.CustomName

                    'Panel enable
                    GetPanelCheckBox().Checked = True

                End If

            Else

                'LiveCurve alle löschen
                If GetTGraph2().Series(0).Count <> 0 Then

                    'ActualCurve löschen
                    GetTGraph2().Series(0).Clear()
                    GetTGraph2().Series(1).Clear()
                    GetTGraph2().Series(2).Clear()
                    GetTGraph2().Series(3).Clear()

                End If

                If GetTGraph1().Series(0).Count <> 0 Then

                    'Bisherige Kurve übernehmen
                    GetTGraph2().Page.Chart.Zoom.Undo()

                    GetTGraph2().Series(0).AssignValues(GetTGraph1().Chart.Series(0))
                    GetTGraph2().Series(1).AssignValues(GetTGraph1().Chart.Series(1))
                    GetTGraph2().Series(2).AssignValues(GetTGraph1().Chart.Series(2))
                    GetTGraph2().Series(3).AssignValues(GetTGraph1().Chart.Series(3))

                End If

                '---------------------------------------------------------------------------------
                If GetTGraph2().Series(0).Count <> 0 And GetButton1().Enabled = False Then
                    GetPanelCheckBox().Checked = True
                Else
                    GetPanelCheckBox().Checked = False
                End If

                If GetTGraph1().Series(0).Count <> 0 Then

                    'ActualCurve löschen
                    GetTGraph1().Series(0).Clear()
                    GetTGraph1().Series(1).Clear()
                    GetTGraph1().Series(2).Clear()
                    GetTGraph1().Series(3).Clear()

                End If

                GetTGraph1().Page.Chart.Zoom.Undo()

                GetTGraph1().Series(0).Add(_calorieSeries, _chartDistances)
                GetTGraph1().Series(1).Add(_calorieSeries, _chartSpeeds)
                GetTGraph1().Series(2).Add(_calorieSeries, _chartHeartRates)
                GetTGraph1().Series(3).Add(_calorieSeries, _chartTargetSpeeds)

                ' The header labels of graph 1 move to graph 2 before being overwritten, so the
                ' header stays with the curve that moved.
                lblUserNameG2.Text = GetUserNameLabel().Text
                GetUserNameLabel().Text = "UserName: " + CurveRow.UserName

                lblProgramNameG2.Text = GetServerInfoLabelOne().Text
                GetServerInfoLabelOne().Text = "CustomName: " + CurveRow.CustomName

            End If

            'DataList Settings
            chkDistance.Checked = Options.ShowDistance
            chkSpeed.Checked = Options.ShowSpeed
            chkHeartRate.Checked = Options.ShowHeartRate
            chkTargetSpeed.Checked = Options.ShowTargetSpeed

            ' Series 0 to 3 follow the ShowDistance, ShowSpeed, ShowHeartRate and ShowTargetSpeed options in
            ' that order, on both graphs.
            GetTGraph1().Series(0).Visible = Options.ShowDistance
            GetTGraph1().Series(1).Visible = Options.ShowSpeed
            GetTGraph1().Series(2).Visible = Options.ShowHeartRate
            GetTGraph1().Series(3).Visible = Options.ShowTargetSpeed

            GetTGraph2().Series(0).Visible = Options.ShowDistance
            GetTGraph2().Series(1).Visible = Options.ShowSpeed
            GetTGraph2().Series(2).Visible = Options.ShowHeartRate
            GetTGraph2().Series(3).Visible = Options.ShowTargetSpeed

            'Achse KorrelationsKoeff.

            If GetTGraph1().Series(2).MinYValue() < 0 Then
                GetTGraph1().Axes.Right.Minimum = -6
            Else
                GetTGraph1().Axes.Right.Minimum = 0
            End If

            If GetTGraph2().Series(2).MinYValue() < 0 Then
                GetTGraph2().Axes.Right.Minimum = -6
            Else
                GetTGraph2().Axes.Right.Minimum = 0
            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Bestehende Kurve in DB löschen
    ''' </summary>
    Private Sub DeleteSelectedResultNode()

        Try

            'Vorbelegung
            Dim DeleteNode As UltraTreeNode

            'Sicherheitsabfrage
            Dim message As MsgBoxResult = MsgBox(NameLookup.Lookup(-1736393303) & GetTree().ActiveNode.Text & NameLookup.Lookup(-1736393106), MsgBoxStyle.YesNo)
            If message = MsgBoxResult.No Then
                Exit Sub
            End If

            DeleteNode = GetTree().ActiveNode

            'Progressbar einschalten
            AppHost.Forms.ProgressForm.GetStatusLabel().Text = NameLookup.Lookup(-1736393098)

            'Worker starten
            BackgroundWorkerDeleteResult.RunWorkerAsync()

            'Progressbar anzeigen
            AppHost.Forms.ProgressForm.ShowDialog()

            ' The neighbour is chosen before removal, because the active node's visible neighbours
            ' cannot be reached once it is gone. If the first node is deleted, there is no
            ' previous node, so the next one is used.
            DeleteNode = GetTree().ActiveNode.PrevVisibleNode
            If DeleteNode Is Nothing Then DeleteNode = GetTree().ActiveNode.NextVisibleNode

            GetTree().ActiveNode.Remove()

            ' If the deleted node was the only visible one, no replacement is selected.
            If DeleteNode IsNot Nothing Then
                GetTree().ActiveNode = DeleteNode
                DeleteNode.Selected = True
            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Finds the first row of a looked-up table whose filter matches ResultID and returns its child
    ''' rows through a looked-up relation. Callers must handle Nothing, which means no match or an
    ''' error, and also an empty array when the row has no children.
    ''' </summary>
    Private Function GetResultChildRows(ByVal ResultID As Integer) As DataRow()
        Try
            Dim dv As DataView = New DataView(GetDataSet().GetTables()(NameLookup.Lookup(-1736419779)))

            'Suchfilter auf ResultID
            dv.RowFilter = NameLookup.Lookup(-1736393139) & ResultID

            Dim rw_parent As DataRow
            Dim rows_child() As DataRow

            If dv.Count = 0 Then
                Return Nothing
            End If

            ' Only the first match is used, so duplicate parents are ignored.
            rw_parent = dv(0).Row

            'Referenz auf die Relation
            rows_child = rw_parent.GetChildRows(NameLookup.Lookup(-1736414298))

            Return rows_child

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads the rows for one ResultID into a fresh local table rather than the shared DataSet,
    ''' then returns a filtered, sorted view over it. The view keeps that local table alive for the
    ''' caller.
    ''' </summary>
    Private Function GetSortedResultsView(ByVal ResultID As Integer) As DataView

        Dim CurveTape As New CurveDBDataSet.DataResultsDataTable

        Try

            ' FillByResultID already limits the rows to this ID, and the row filter below applies
            ' the same restriction again on the view.
            DataResultsTableAdapter.FillByResultID(CurveTape, ResultID)

            'Indirekt Filtern nach ResultID und sortieren
            CurveTape.DefaultView.Sort = NameLookup.Lookup(-1736411822)

            Dim dv As DataView = New DataView(CurveTape)
            dv.RowFilter = NameLookup.Lookup(-1736393124) & ResultID
            dv.Sort = NameLookup.Lookup(-1736411822)

            ' An empty result is reported as Nothing rather than an empty view, so callers test
            ' for Nothing only.
            If dv.Count = 0 Then
                Return Nothing
            End If

            Return dv

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Works like GetResultChildRows on the same parent table and filter, but follows a different
    ''' looked-up relation. It has the same Nothing-on-no-match rule.
    ''' </summary>
    Private Function GetParameterChildRows(ByVal ResultID As Integer) As DataRow()

        Try

            Dim dv As DataView = New DataView(GetDataSet().GetTables()(NameLookup.Lookup(-1736419779)))

            dv.RowFilter = NameLookup.Lookup(-1736393139) & ResultID

            Dim rw_parent As DataRow
            Dim rows_child() As DataRow

            If dv.Count = 0 Then
                Return Nothing
            End If

            rw_parent = dv(0).Row

            'Referenz auf die Relation
            rows_child = rw_parent.GetChildRows(NameLookup.Lookup(-1736412171))

            Return rows_child

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Clears and refills the shared stages table for one program, then returns a sorted view of
    ''' its rows, or Nothing when there are none or on error.
    ''' </summary>
    Private Function LoadProgramView(ByVal ProgramID As Integer) As DataView

        Try

            ' Clearing first stops stages from an earlier program staying in the shared table and
            ' mixing into this view.
            GetDataSet().GetStagesTable().Clear()
            StagesTableAdapter.FillByProgramID(GetDataSet().GetStagesTable(), ProgramID)

            Dim dv As DataView = New DataView(GetDataSet().GetTables()(NameLookup.Lookup(-1736414285)))
            dv.RowFilter = NameLookup.Lookup(-1736393163) & ProgramID
            ' The sort key is the same looked-up column that RefreshProgramList shows as the step
            ' number, so the list comes out in step order.
            dv.Sort = NameLookup.Lookup(-1736414314)

            If dv.Count = 0 Then
                Return Nothing
            End If

            Return dv

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Works the same way as the other child-row helpers, but keys on SettingID in another table
    ''' and relation. It returns Nothing when no setting row matches.
    ''' </summary>
    Private Function GetSettingChildRows(ByVal SettingID As Integer) As DataRow()

        Try

            Dim dv As DataView = New DataView(GetDataSet().GetTables()(NameLookup.Lookup(-1736418130)))

            dv.RowFilter = NameLookup.Lookup(-1736393214) & SettingID

            Dim rw_parent As DataRow
            Dim rows_child() As DataRow

            If dv.Count = 0 Then
                Return Nothing
            End If

            rw_parent = dv(0).Row

            'Referenz auf die Relation
            rows_child = rw_parent.GetChildRows(NameLookup.Lookup(-1736412215))

            Return rows_child

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Editor zurücksetzen und anzeigen
    ''' </summary>
    Private Sub ResetEditor()

        Try

            tabMainCtl.Tabs(NameLookup.Lookup(-1736387289)).Visible = True
            tabMainCtl.Tabs(NameLookup.Lookup(-1736387289)).Selected = True

            GetExplorerBar().Groups(NameLookup.Lookup(-1736387289)).Visible = True

            GetExplorerBar().Groups(NameLookup.Lookup(-1736387289)).EnsureGroupInView()


            listProgEditor.Items.Clear()
            ' Adding a default row right after clearing means the editor never starts with an
            ' empty list.
            AddEmptyProgramRow()
            lblEditProgramName.Text = String.Empty
            lblEditDescription.Text = String.Empty

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Appends a step numbered Items.Count + 1 with looked-up default texts, then selects, focuses
    ''' and scrolls to it. Selecting it raises the selection handler, which loads the row into the
    ''' editors.
    ''' </summary>
    Private Sub AddEmptyProgramRow()

        Try


            ' The step number is formatted from the new count, so three existing rows give step 4.
            Dim Item As New ListViewItem(Format(listProgEditor.Items.Count + 1, NameLookup.Lookup(-1736393186)))
            Item.SubItems.Add(NameLookup.Lookup(-1736383049))
            Item.SubItems.Add(NameLookup.Lookup(-1736386595))
            Item.SubItems.Add(NameLookup.Lookup(-1736386913))
            Item.SubItems.Add(NameLookup.Lookup(-1736386676))
            listProgEditor.Items.Add(Item)

            listProgEditor.Items(listProgEditor.Items.Count - 1).Selected = True
            listProgEditor.Items(listProgEditor.Items.Count - 1).Focused = True
            listProgEditor.Items(listProgEditor.Items.Count - 1).EnsureVisible()

            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the step list with the stored stages of ProgramID. If the program has no stages or
    ''' the lookup fails, the method exits before clearing, so the current list and display stay as
    ''' they were.
    ''' </summary>
    Private Sub RefreshProgramList(ByVal ProgramID As Integer)

        Dim dv As DataView
        Dim row As DataRow
        Dim n As Integer = 0
        Dim Item As ListViewItem

        Try

            dv = LoadProgramView(ProgramID)
            If dv Is Nothing Then Exit Sub

            listProgEditor.Items.Clear()
            ResetDisplay()

            For n = 0 To dv.Count - 1

                row = dv(n).Row

                'Elemente aus DB belegen
                Item = New ListViewItem(Format(row(NameLookup.Lookup(-1736414314)), NameLookup.Lookup(-1736393186)))
                ' Column 1 holds the formatted duration, columns 2 and 3 hold numbers formatted
                ' with the same looked-up patterns used by AddEmptyProgramRow and RenumberItems,
                ' and column 4 holds the raw value.
                Item.SubItems.Add(FormatDuration(CLng(row(NameLookup.Lookup(-1736420252)))))
                Item.SubItems.Add(Format(row(NameLookup.Lookup(-1736420234)), NameLookup.Lookup(-1736386595)))
                Item.SubItems.Add(Format(CSng(row(NameLookup.Lookup(-1736420281))), NameLookup.Lookup(-1736386913)))
                Item.SubItems.Add(row(NameLookup.Lookup(-1736420313)))
                listProgEditor.Items.Add(Item)

                Item = Nothing

            Next

            ' The last step is selected so the editors show it and the chart is redrawn, matching
            ' how AddEmptyProgramRow leaves the list.
            If listProgEditor.Items.Count > 0 Then

                listProgEditor.Items(listProgEditor.Items.Count - 1).Selected = True
                listProgEditor.Items(listProgEditor.Items.Count - 1).Focused = True
                listProgEditor.Items(listProgEditor.Items.Count - 1).EnsureVisible()

                UpdateChart()

            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the list so column 0 reads 1..N in the current visual order. Columns 1 to 4 are
    ''' first copied into CurvePoint values, then written back after the items are cleared.
    ''' </summary>
    Private Sub RenumberItems()

        Dim n As Integer
        Dim OldSize As Integer = listProgEditor.Items.Count
        Dim ori As ListView.ListViewItemCollection
        Dim msp(OldSize + 1) As CurvePoint
        n = 0

        Try

            ori = listProgEditor.Items


            ' The loop reads items by the counter n, in the same order it walks them.
            For Each lvi As ListViewItem In ori

                msp(n).Label = listProgEditor.Items(n).SubItems(1).Text
                ' CSng parses the shown text, so a column 2 or 3 that is not numeric throws. The
                ' error is logged before the list is cleared, leaving it intact.
                msp(n).Scale = CSng(listProgEditor.Items(n).SubItems(2).Text)
                msp(n).Ratio = CSng(listProgEditor.Items(n).SubItems(3).Text)
                msp(n).Tag = listProgEditor.Items(n).SubItems(4).Text

                n = n + 1

            Next

            listProgEditor.Items.Clear()
            n = 0

            ori = listProgEditor.Items

            ' OldSize is captured before clearing, so each saved row is written back exactly once.
            ' Items dragged into the order 3, 1, 2 come back numbered 1, 2, 3 with their other
            ' columns unchanged.
            While (n <> OldSize)

                'Elemente neu belegen
                Dim Item As New ListViewItem(Format(n + 1, NameLookup.Lookup(-1736393186)))
                Item.SubItems.Add(msp(n).Label)
                Item.SubItems.Add(Format(msp(n).Scale, NameLookup.Lookup(-1736386595)))
                Item.SubItems.Add(Format(msp(n).Ratio, NameLookup.Lookup(-1736386913)))
                Item.SubItems.Add(msp(n).Tag)
                listProgEditor.Items.Add(Item)

                Item = Nothing

                n = n + 1

            End While

            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected step's columns 1 to 4 into the editor controls. With several rows
    ''' selected, each pass overwrites the last, so the last selected item wins.
    ''' </summary>
    Private Sub UpdateEditorFromSelection()

        Try

            Dim sli As ListView.SelectedListViewItemCollection
            sli = listProgEditor.SelectedItems()

            Dim Item As ListViewItem

            For Each Item In sli

                GetTimePicker().Enabled = True
                GetFirstNumericEditor().Enabled = True
                GetCycleEditor().Enabled = True

                ' The time-or-distance checkbox decides which of the two editors is enabled. Only
                ' one is editable at a time.
                If GetTimeDistCheckBox().Checked = False Then
                    GetTimePicker().Enabled = True
                    txtPEDistance.Enabled = False
                Else
                    GetTimePicker().Enabled = False
                    txtPEDistance.Enabled = True
                End If

                GetTimePicker().Text = Item.SubItems(1).Text
                GetFirstNumericEditor().Value = Item.SubItems(2).Text
                txtPEDistance.Text = Item.SubItems(3).Text
                GetCycleEditor().Text = Item.SubItems(4).Text

            Next

            ' With nothing selected, all editors are disabled and reset to zero or the looked-up
            ' default, so stale values from a removed row are not shown.
            If sli.Count = 0 Then

                GetTimePicker().Enabled = False
                GetFirstNumericEditor().Enabled = False
                txtPEDistance.Enabled = False
                GetCycleEditor().Enabled = False

                GetTimePicker().Text = FormatDuration(0)
                GetFirstNumericEditor().Value = 0
                txtPEDistance.Value = 0
                GetCycleEditor().Text = NameLookup.Lookup(-1736386676)

            End If

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    Private Overloads Sub OnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Try

            ' KeyData includes the modifier keys, so Ctrl+C matches but Ctrl+Shift+C does not, and
            ' Delete works only with no modifier held.
            Select Case e.KeyData

                Case Keys.Delete
                    RemoveSelectedStep()

                Case Keys.Control Or Keys.C
                    CopySelectedItem()

                Case Keys.Control Or Keys.V
                    PasteItem()

                Case Keys.Control Or Keys.X
                    CutItem()

                Case Keys.Control Or Keys.I
                    InsertStepBefore()

            End Select


        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try


    End Sub

    ''' <summary>
    ''' Keeps the editor controls in step with the list selection.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            UpdateEditorFromSelection()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' After a drop has reordered the rows, the step numbers are rewritten to follow the new order.
    ''' </summary>
    Private Sub OnListDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Try

            RenumberItems()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Stores a reference to the first selected item, not a snapshot, so PasteItem reads that
    ''' item's texts at paste time.
    ''' </summary>
    Private Sub CopySelectedItem()

        Try

            If listProgEditor.SelectedItems.Count <> 0 And listProgEditor.Items.Count <> 0 Then

                _copiedItem = listProgEditor.SelectedItems(0)

            End If
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    Private Sub PasteItem()

        Try

            ' The paste needs a selected target and a stored item with more than three subitems.
            ' Columns 1 to 4 are overwritten, while the target keeps its own step number in column
            ' 0.
            If listProgEditor.SelectedItems.Count <> 0 And listProgEditor.Items.Count <> 0 And _copiedItem IsNot Nothing AndAlso _copiedItem.SubItems.Count > 3 Then

                listProgEditor.Items(listProgEditor.SelectedItems(0).Index).SubItems(1).Text = _copiedItem.SubItems(1).Text
                listProgEditor.Items(listProgEditor.SelectedItems(0).Index).SubItems(2).Text = _copiedItem.SubItems(2).Text
                listProgEditor.Items(listProgEditor.SelectedItems(0).Index).SubItems(3).Text = _copiedItem.SubItems(3).Text
                listProgEditor.Items(listProgEditor.SelectedItems(0).Index).SubItems(4).Text = _copiedItem.SubItems(4).Text

                ' The editors are refreshed because the selected row's texts changed without a
                ' selection event.
                UpdateEditorFromSelection()

            End If

            ' The chart is redrawn even when nothing was pasted.
            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

    ''' <summary>
    ''' Copy runs before removal so _copiedItem holds the step before RemoveSelectedStep takes it
    ''' out of the list.
    ''' </summary>
    Private Sub CutItem()

        Try

            CopySelectedItem()

            RemoveSelectedStep()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try

    End Sub

#End Region

End Class
