' A dialog that saves the workout in the main window's stage list under a name, a fob key and a
' description. On load it marks itself open on the main window and fills its own workouts grid
' through the main window's adapter. Entering a grid row copies that row into the three boxes, and
' Enter in any box clicks Save. Save hands the box values to the main window's SaveWorkout, while
' SaveAS writes the workout row, replaces its stages and refreshes the main window itself. Closing
' clears the boxes and resets the open flag.
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Class frmSaveAs


    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmSaveAs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Load sets this flag and closing resets it, so the main window sees it true only while
        ' this dialog is open.
        AppHost.Forms.MainInstance.frmSaveAsLoaded = False
    End Sub

    Private Sub frmSaveAs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load clears the same boxes, so the dialog both opens and closes with them empty.
        Me.WorkoutNameTextBox.Text = String.Empty
        Me.txtFobKey.Text = String.Empty
        Me.DescriptionTextBox.Text = String.Empty
    End Sub

    Private Sub frmSaveAs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppHost.Forms.MainInstance.frmSaveAsLoaded = True
        ' ClearBeforeFill empties the target table before filling, so reopening the dialog does
        ' not duplicate grid rows.
        AppHost.Forms.MainInstance.WorkoutsTableAdapter.ClearBeforeFill = True
        AppHost.Forms.MainInstance.WorkoutsTableAdapter.Fill(Me.CurveDBDataSet.GetProgramsTable())
        Me.WorkoutNameTextBox.Text = String.Empty
        Me.txtFobKey.Text = String.Empty
        Me.DescriptionTextBox.Text = String.Empty
        Me.WorkoutNameTextBox.Focus()
    End Sub
    Public Sub SaveAS()
        ' The view is sorted on the programs table's first text column, which is the key FindRows
        ' matches the typed name against below. It is built before ClearAndBindTables runs.
        Dim dv As New DataView(AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable(), String.Empty, AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable().GetTextColumnOne().ColumnName, DataViewRowState.CurrentRows)
        Dim Index As Integer = 0
        Dim itm As System.Windows.Forms.ListViewItem, ctr As Integer = AppHost.Forms.MainInstance.listProgEditor.Items.Count
        Dim rw As CurveDBDataSet.WorkoutsRow
        Try
            AppHost.Forms.MainInstance.ClearAndBindTables()
            ' Only an exactly empty name stops here with nothing written; a name of spaces passes.
            If Me.WorkoutNameTextBox.Text = String.Empty Then
                MsgBox("Please enter a workout name before saving", , )
                Me.WorkoutNameTextBox.Focus()
                Exit Sub
            End If
            AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable().DefaultView.AllowEdit = True
            AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.AllowEdit = True
            ' FindRows matches against the view's sort column, so any rows returned share the
            ' typed name; only the first one is overwritten.
            Dim drv() As DataRowView = dv.FindRows(Me.WorkoutNameTextBox.Text)
            If drv.Length <> 0 Then 'workout name already exists
                Dim boxresult As Integer = MsgBox("Workout name already exists. Do you wish to overwrite the existing workouts?", MsgBoxStyle.YesNo, )
                If boxresult <> MsgBoxResult.Yes Then
                    Exit Sub
                Else 'user wants to overwrite workout
                    ' Overwriting keeps the row's name and ID. Description, both dates and program
                    ' type are taken from this dialog and the main window's checkbox.
                    rw = CType(drv(0).Row, CurveDBDataSet.WorkoutsRow)
                    rw.Description = Me.DescriptionTextBox.Text
                    rw.CreationDate = Format(Now, "Long Date")
                    rw.ModifyDate = Format(Now, "Long Date")
                    rw.ProgramType = AppHost.Forms.MainInstance.chkTimeDist.Checked
                    AppHost.Forms.MainInstance.WorkoutBindingSource.EndEdit()
                    ' Update writes the edited row, then AcceptChanges marks the whole dataset
                    ' unchanged so later Updates do not send it again.
                    AppHost.Forms.MainInstance.WorkoutsTableAdapter.Update(AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable())
                    AppHost.Forms.MainInstance.CurveDBDataSet.AcceptChanges()
                    WorkoutsTableAdapter.Fill(Me.CurveDBDataSet.GetProgramsTable())
                    'Delete all existing stages assoc. with workout
                    AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().Clear()
                    ' Only stages whose WorkoutsID matches are loaded, and the row filter narrows
                    ' the default view to the same stages.
                    AppHost.Forms.MainInstance.StagesTableAdapter.Fill(AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable(), rw.WorkoutsID)
                    AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.AllowEdit = True
                    AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.RowFilter = AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().GetWorkoutIdColumn().ColumnName & " = " & rw.WorkoutsID
                    Dim stageCount As Integer = AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.Count
                    ' Each pass deletes the first row of the filtered view, so the view shrinks by
                    ' one each time. With 3 stages, Delete(0) runs 3 times and the view ends
                    ' empty. These deletions reach the database with the stages Update further
                    ' down.
                    While Index < stageCount
                        AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.Delete(0)
                        Index += 1
                        AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().DefaultView.RowFilter = AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().GetWorkoutIdColumn().ColumnName & " = " & rw.WorkoutsID
                    End While
                End If
            Else 'workout does not exist
                AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable().DefaultView.AllowEdit = True
                ' A new workout takes all three box values. The stages below read rw.WorkoutsID
                ' after this row has been added, updated and accepted.
                rw = AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable().NewWorkoutsRow
                rw.WorkoutName = Me.WorkoutNameTextBox.Text
                rw.FobKey = Me.txtFobKey.Text
                rw.Description = Me.DescriptionTextBox.Text
                rw.CreationDate = Format(Now, "Long Date")
                rw.ModifyDate = Format(Now, "Long Date")
                rw.ProgramType = AppHost.Forms.MainInstance.chkTimeDist.Checked
                AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable().AddWorkoutsRow(rw)
                AppHost.Forms.MainInstance.WorkoutBindingSource.EndEdit()
                AppHost.Forms.MainInstance.WorkoutsTableAdapter.Update(AppHost.Forms.MainInstance.CurveDBDataSet.GetProgramsTable())
                AppHost.Forms.MainInstance.CurveDBDataSet.AcceptChanges()
                WorkoutsTableAdapter.Fill(Me.CurveDBDataSet.GetProgramsTable())
            End If
            Index = 0
            ' Each list item becomes one stage, numbered from 1 in list order; for example, the
            ' third item gets StageNumber 3. Sub-items 1, 2 and 4 give time, speed and distance.
            ' Text that CInt or CSng cannot convert throws and lands in the Catch.
            For Each itm In AppHost.Forms.MainInstance.listProgEditor.Items
                Dim row = AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().NewStagesRow
                row.StagesTag = rw.WorkoutsID
                row.StageNumber = Index + 1
                row.lngTime = CInt(AppHost.Forms.MainInstance.listProgEditor.Items(Index).SubItems(1).Text)
                row.sngSpeed = CSng(AppHost.Forms.MainInstance.listProgEditor.Items(Index).SubItems(2).Text)
                row.sngDistance = CSng(AppHost.Forms.MainInstance.listProgEditor.Items(Index).SubItems(4).Text)
                AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable().AddStagesRow(row)
                row = Nothing
                Index += 1
            Next
            AppHost.Forms.MainInstance.StagesBindingSource.EndEdit()
            ' One Update sends both the overwrite path's deletions and the new stage rows.
            AppHost.Forms.MainInstance.StagesTableAdapter.Update(AppHost.Forms.MainInstance.CurveDBDataSet.GetStagesTable())
            AppHost.Forms.MainInstance.CurveDBDataSet.AcceptChanges()
            ' Once the stages are written, the main window selects the workout, adds it to its
            ' user workouts and tree, and rebinds its tables before this dialog closes.
            AppHost.Forms.MainInstance.SelectedWorkoutId = rw.WorkoutsID
            AppHost.Forms.MainInstance.AddUserWorkout(rw.WorkoutsID)
            AppHost.Forms.MainInstance.AddWorkoutTreeNode(rw)
            AppHost.Forms.MainInstance.ClearAndBindTables()
            Me.Close()
        Catch ex As Exception
            ' RejectChanges rolls back only in-memory changes not yet accepted. Rows already
            ' written by an earlier Update followed by AcceptChanges stay in the database.
            AppHost.Forms.MainInstance.CurveDBDataSet.RejectChanges()
            MsgBox("An error ocurred while updating the Workout. -  " & ex.TargetSite.ToString)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WorkoutsDataGridView_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles WorkoutsDataGridView.RowEnter

        ' The row entered is not selected yet, so it is taken by its index. A DBNull cell that
        ' CType cannot turn into a String skips the error and leaves the remaining fields blank.
        On Error Resume Next
        Me.WorkoutNameTextBox.Text = String.Empty
        Me.txtFobKey.Text = String.Empty
        Me.DescriptionTextBox.Text = String.Empty
        Dim rw As System.Windows.Forms.DataGridViewRow
        ' e.RowIndex gives the entered row. Cells 0, 1 and 2 are read in column order as name, fob
        ' key and description.
        rw = Me.WorkoutsDataGridView.Rows(e.RowIndex)
        Me.WorkoutNameTextBox.Text = CType(rw.Cells(0).Value, String)
        Me.txtFobKey.Text = CType(rw.Cells(1).Value, String)
        Me.DescriptionTextBox.Text = CType(rw.Cells(2).Value, String)
    End Sub

    Private Sub WorkoutNameTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WorkoutNameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick raises Save_Button.Click, so Enter saves from any of the three boxes.
            Save_Button.PerformClick()
        End If

    End Sub

    Private Sub DescriptionTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescriptionTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Save_Button.PerformClick()
        End If
    End Sub

    Private Sub txtFobKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFobKey.KeyDown
        If e.KeyCode = Keys.Enter Then
            Save_Button.PerformClick()
        End If

        Dim converter As System.Windows.Forms.KeysConverter = New System.Windows.Forms.KeysConverter
        ' Ignore The Semi colon Keys:
        If e.KeyCode = Keys.Oem1 Then
            e.SuppressKeyPress = True
            Return
        End If

        ' Ignore The Shift Keys:
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
        End If

        ' Ignore The Forward Slash Keys:
        If e.KeyCode = Keys.Oem2 Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Saving goes through the main window's SaveWorkout with the three field values (it checks, asks, writes and closes this dialog).
    ''' </summary>
    Private Sub Save_Button_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        AppHost.Forms.MainInstance.SaveWorkout(Me.WorkoutNameTextBox.Text, Me.txtFobKey.Text, Me.DescriptionTextBox.Text)
    End Sub

    Private Sub frmSaveAs_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' A focus call made during Load comes before the form is visible, so focus is set again
        ' once the form is shown.
        Me.WorkoutNameTextBox.Focus()
    End Sub

    Private Sub WorkoutsBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Validate commits the value in the control being edited before EndEdit and Update write
        ' the programs table.
        Me.Validate()
        Me.WorkoutsBindingSource.EndEdit()
        Me.WorkoutsTableAdapter.Update(Me.CurveDBDataSet.GetProgramsTable())
    End Sub

    Private Sub WorkoutsBindingSource_DataMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Validate()
        Me.WorkoutsBindingSource.EndEdit()
        Me.WorkoutsTableAdapter.Update(Me.CurveDBDataSet.GetProgramsTable())
    End Sub



End Class
