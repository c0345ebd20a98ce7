' Lets the user edit a program of stages held as rows in the listProgEditor list view, and redraws
' a speed chart and totals after each change. Column 0 holds the 1-based row number, column 1 a
' duration text, column 2 a speed, column 3 a distance and column 4 an instruction. Explorer-bar
' commands insert, remove or clear rows, and the editor controls' change and Enter handlers write
' their values into the selected rows. Every edit ends in UpdateChart, which reads the list
' through SumDuration, SumDistance, ComputeEnergy and FormatTotalDuration. The time/distance check
' box decides both which editor field is derived and which running total forms the chart's
' horizontal axis.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinStatusBar
Imports System.Data.SqlClient
Imports Infragistics.Win.Misc

Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree

Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Math

Imports System.Runtime.InteropServices
Imports Infragistics.Shared

Imports Infragistics.Win

Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinSchedule
Imports DragNDrop

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Editor Functions "

    Private Sub OnExplorerItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs)
        Try
            ' Select Case takes the first matching key, and a key that matches none of these does
            ' nothing; an exception thrown by any action is logged here instead of reaching the
            ' explorer bar.
            Select Case e.Item.Key
                Case StringTable.Lookup(-1736381100)
                    AddEmptyProgramRow()
                Case StringTable.Lookup(-1736379967)
                    InsertStepBefore()
                Case StringTable.Lookup(-1736379938)
                    CopySelectedItem()
                Case StringTable.Lookup(-1736379987)
                    PasteItem()
                Case StringTable.Lookup(-1736379973)
                    CutItem()
                Case StringTable.Lookup(-1736380021)
                    RemoveSelectedStep()
            End Select

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub InsertStepBefore()
        Dim ags As Integer = listProgEditor.Items.Count
        Dim lv As ListViewItem
        Dim lit As ListView.ListViewItemCollection

        ' Upper bound ags + 1 gives room for every existing row plus the one being inserted.
        Dim prg_temp(ags + 1) As CurvePoint
        Dim idx As Integer = 0
        Dim idx2 As Integer = 0
        Dim cnt_sel As Integer

        Try
            If listProgEditor.SelectedItems.Count = 0 Or listProgEditor.Items.Count = 0 Then
                Exit Sub
            End If

            ' Only the first selected row is used as the insertion point, even when several rows
            ' are selected.
            cnt_sel = listProgEditor.SelectedItems(0).Index

            lit = listProgEditor.Items
            For Each lv In lit
                ' When the loop reaches the selected position it writes a blank stage there and
                ' moves idx one further, so that row and every later row shift down by one. For
                ' example, with rows A, B, C and B selected, the buffer becomes A, blank, B, C.
                ' idx2 keeps reading the original rows by position.
                If idx = cnt_sel Then
                    prg_temp(idx).Label = StringTable.Lookup(-1736383049)
                    prg_temp(idx).Scale = 0
                    prg_temp(idx).Ratio = 0
                    prg_temp(idx).Tag = StringTable.Lookup(-1736386676)
                    idx += 1
                End If
                prg_temp(idx).Label = listProgEditor.Items.Item(idx2).SubItems(1).Text
                prg_temp(idx).Scale = listProgEditor.Items.Item(idx2).SubItems(2).Text
                prg_temp(idx).Ratio = listProgEditor.Items.Item(idx2).SubItems(3).Text
                prg_temp(idx).Tag = listProgEditor.Items.Item(idx2).SubItems(4).Text
                idx += 1
                idx2 += 1
            Next lv

            ' The list is rebuilt from the buffer rather than adjusted in place, so that every row
            ' gets a fresh number in column 0.
            listProgEditor.Items.Clear()

            idx = 0

            lit = listProgEditor.Items
            Do Until idx = ags + 1
                Dim item As New ListViewItem(Format((idx + 1), StringTable.Lookup(-1736393186)))
                item.SubItems.Add(prg_temp(idx).Label)
                item.SubItems.Add(Format(prg_temp(idx).Scale, StringTable.Lookup(-1736386595)))
                item.SubItems.Add(Format(prg_temp(idx).Ratio, StringTable.Lookup(-1736386991)))
                item.SubItems.Add(prg_temp(idx).Tag)
                listProgEditor.Items.Add(item)
                item = Nothing
                idx += 1
            Loop

            ' cnt_sel now points at the newly inserted blank row, which becomes the selected and
            ' visible row.
            listProgEditor.Items(cnt_sel).Selected = True
            listProgEditor.Items(cnt_sel).Focused = True
            listProgEditor.Items(cnt_sel).EnsureVisible()
            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ' subtract stage
    Private Sub RemoveSelectedStep()
        Try
            Dim idx As Integer
            Dim cnt_sel As Integer = 0
            Dim lv As ListViewItem
            Dim lit As ListView.ListViewItemCollection
            Dim item As ListViewItem

            If listProgEditor.SelectedItems.Count = 0 Or listProgEditor.Items.Count = 0 Then
                Exit Sub
            End If

            ' The row above the removed one is selected afterwards. Removing the first row gives
            ' -1, which is clamped to 0 below.
            cnt_sel = listProgEditor.SelectedItems(0).Index - 1

            listProgEditor.SelectedItems(0).Remove()

            lit = listProgEditor.Items
            idx = 1
            ' Renumbers all remaining rows from 1 so that column 0 has no gaps.
            For Each lv In lit
                lv.SubItems(0).Text = Format(idx, StringTable.Lookup(-1736393186))
                idx += 1
            Next lv

            ' Removing the last row leaves one zeroed default row, so the list and the selection
            ' below always have a row to work with.
            If listProgEditor.Items.Count = 0 Then
                item = New ListViewItem(Format(1, StringTable.Lookup(-1736393186)))
                item.SubItems.Add(Format(0, StringTable.Lookup(-1736382026)))
                item.SubItems.Add(Format(0, StringTable.Lookup(-1736386595)))
                item.SubItems.Add(Format(0, StringTable.Lookup(-1736386991)))
                item.SubItems.Add(StringTable.Lookup(-1736386676))
                listProgEditor.Items.Add(item)
            End If

            If cnt_sel < 0 Then
                cnt_sel = 0
            End If

            listProgEditor.Items(cnt_sel).Selected = True
            listProgEditor.Items(cnt_sel).Focused = True
            listProgEditor.Items(cnt_sel).EnsureVisible()

            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Public Sub CalcStageDistanceEditor()
        Dim ye As Single = 0
        ' Derives the stage distance from speed and time. For example, a converted speed of 6 and
        ' a parsed duration of 1800 give 6 / 3600 * 1800 = 3, which is then converted back to the
        ' display unit.
        ye = (ConfigureUnitsSpeedToMilesPerHrFrom(CType(nvActiveVelEditor.Value, Single)) / 60) / 60 * ParseDuration2(GetTimePicker().Text)
        txtPEDistance.Value = Format(ConfigureUnitsDistanceFromMilesTo(ye), StringTable.Lookup(-1736386913))
        txtPEDistance.Update()
    End Sub

    Public Sub CalcStageTimeEditor()
        Dim ye As Single = 0
        ' This is the inverse of CalcStageDistanceEditor: a converted speed of 6 and a distance of
        ' 3 give 3600 / 6 * 3 = 1800. A distance below 0.01 forces the time to zero.
        If CType(txtPEDistance.Value, Single) >= 0.01 Then
            ye = ((3600 / ConfigureUnitsSpeedToMilesPerHrFrom(CType(nvActiveVelEditor.Value, Single))) * ConfigureUnitsDistanceToMilesFrom(CType(txtPEDistance.Value, Single)))
        Else
            ye = 0
        End If
        GetTimePicker().Text = FormatDuration(ye)
    End Sub

    Private Sub RecalculateSelected()
        Try
            ' Unchecked means the time is entered and the distance is derived. Checked means the
            ' distance is entered and the time is derived. The derived field must be refreshed
            ' before the values are copied into the rows.
            If Not GetTimeDistCheckBox().Checked Then
                CalcStageDistanceEditor()
            Else
                CalcStageTimeEditor()
            End If

            Dim lv As ListViewItem
            Dim lis As ListView.SelectedListViewItemCollection
            lis = listProgEditor.SelectedItems
            ' Every selected row gets the same time, speed, distance and instruction.
            For Each lv In lis
                lv.SubItems(1).Text = GetTimePicker().Text
                lv.SubItems(2).Text = Format(nvActiveVelEditor.Value, StringTable.Lookup(-1736386595))
                lv.SubItems(3).Text = Format(txtPEDistance.Value, StringTable.Lookup(-1736386913))
                lv.SubItems(4).Text = cboPEInstruction.Text
            Next lv

            UpdateChart()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub UpdateChart()
        Try
            ' Each row contributes two chart points, a start and an end at the same speed, so the
            ' arrays hold 2 × Count entries. An empty list gives empty arrays and leaves before
            ' any indexing.
            Dim x_time((listProgEditor.Items.Count - 1) * 2 + 1) As Integer
            Dim y_velo((listProgEditor.Items.Count - 1) * 2 + 1) As Double
            Dim y_dist((listProgEditor.Items.Count - 1) * 2 + 1) As Double
            Dim y_time((listProgEditor.Items.Count - 1) * 2 + 1) As Double
            Dim lisvi As ListViewItem
            Dim idx As Integer
            Dim idx2 As Integer
            Dim lit As ListView.ListViewItemCollection

            If listProgEditor.Items.Count = 0 Then
                Exit Sub
            End If

            idx = 0
            idx2 = 0
            lit = listProgEditor.Items
            lisvi = New ListViewItem
            If Not GetTimeDistCheckBox().Checked Then
                y_dist(idx) = 0
            Else
                y_time(idx) = 0
            End If
            ' The first point starts at horizontal position 0 at the first row's speed.
            y_velo(idx) = CType(listProgEditor.Items(0).SubItems(2).Text, Double)
            For Each lisvi In lit

                ' idx advances by two per row, so it is even at the top of each pass. From the
                ' second row on, the start point reuses the previous row's end position with the
                ' new row's speed, which draws a vertical step.
                If idx > 1 Then
                    If Abs(idx) Mod 2 = 0 Then
                        If Not GetTimeDistCheckBox().Checked Then
                            y_dist(idx) = y_dist(idx - 1)
                        Else
                            y_time(idx) = y_time(idx - 1)
                        End If
                        y_velo(idx) = CType(lisvi.SubItems(2).Text, Double)
                        x_time(idx) = idx2 + 1
                    Else
                        If Not GetTimeDistCheckBox().Checked Then
                            y_dist(idx) = SumDuration(idx2 + 1)
                        Else
                            y_time(idx) = SumDistance(idx2 + 1)
                        End If
                        y_velo(idx) = CType(lisvi.SubItems(2).Text, Double)
                        x_time(idx) = idx2 + 1
                    End If
                End If

                idx += 1

                ' End point of the current row: the running total through this row, which is
                ' durations when unchecked and distances when checked. For example, two rows with
                ' speeds 3 and 5 and durations 10 and 20 give the points (0,3), (10,3), (10,5) and
                ' (30,5).
                If Not GetTimeDistCheckBox().Checked Then
                    y_dist(idx) = SumDuration(idx2 + 1)
                Else
                    y_time(idx) = SumDistance(idx2 + 1)
                End If

                y_velo(idx) = CType(lisvi.SubItems(2).Text, Double)

                x_time(idx) = idx2 + 1

                idx += 1
                idx2 += 1
            Next lisvi

            ' The arrays are still built when no chart is available, but nothing is drawn and the
            ' totals are not updated.
            If GetPeChart() Is Nothing Then
                Exit Sub
            End If

            If GetPeChart().Series(0).Count <> 0 Then
                GetPeChart().Series(0).Clear()
            End If

            If Not GetTimeDistCheckBox().Checked Then
                GetPeChart().Series(0).Add(y_dist, y_velo)
            Else
                GetPeChart().Series(0).Add(y_time, y_velo)
            End If

            twentiethLabel.Text = FormatTotalDuration()
            ' After the loop idx2 equals the row count, so this is the distance total over all
            ' rows.
            nineteenthLabel.Text = Format(SumDistance(idx2), StringTable.Lookup(-1736386913))
            eighteenthLabel.Text = Format(ConfigureUnitsWorkFromCaloriesTo(ComputeEnergy()), StringTable.Lookup(-1736386991))

            EnableControls2()

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Function ComputeEnergy() As Double
        Dim kltg As Single
        Dim lit As ListView.ListViewItemCollection

        lit = listProgEditor.Items
        Dim lis As New ListViewItem()
        Dim cev As Single
        Dim O2 As Single
        Dim watt As Single

        O2 = 0
        cev = 0
        watt = 0
        kltg = 0

        Try
            For Each lis In lit
                ' Each row's speed is converted, scaled by 26.822, and run through one of two
                ' coefficient sets. The row's speed converted by
                ' ConfigureUnitsSpeedToMilesPerHrFrom chooses the set: 5 or more uses 0.2 and 0.9,
                ' anything lower uses 0.1 and 1.8. For example, a converted speed of 2 gives cev =
                ' 53.644 and O2 = (3.5 + 5.3644 + 14.48388) / 3.5 ≈ 6.671.
                cev = ConfigureUnitsSpeedToMilesPerHrFrom(CType(lis.SubItems(2).Text, Single)) * 26.822
                If ConfigureUnitsSpeedToMilesPerHrFrom(CType(lis.SubItems(2).Text, Single)) >= 5 Then
                    O2 = (3.5 + (cev * 0.2) + 0.15 * cev * 0.9) / 3.5
                Else
                    O2 = (3.5 + (cev * 0.1) + 0.15 * cev * 1.8) / 3.5
                End If
                ' The weight term is a fixed 150 passed through ConfigureUnitsWeightToPoundsFrom,
                ' not a user value. Each row's result is scaled by its ParseDuration2 value
                ' divided by 60 and added to the total.
                watt = (O2 * 3.5 * (ConfigureUnitsWeightToPoundsFrom(150) * 0.4536) / 200) * (ParseDuration2(lis.SubItems(1).Text) / 60)
                kltg = kltg + watt
            Next lis

            ComputeEnergy = kltg

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            ' Any failing row, such as a speed text that will not convert, makes the whole total 0
            ' rather than a partial sum.
            ComputeEnergy = 0
        End Try
    End Function

    Private Function SumDistance(ByVal bez As Integer) As Double
        Try
            Dim ddt As Double
            Dim idx As Integer

            ddt = 0
            idx = 0

            ' Sums column 3 of the first bez rows. A bez of 0 gives 0, and a bez larger than the
            ' row count throws inside the Try, which logs the error and returns 0.
            For idx = 0 To bez - 1
                ddt = ddt + CType(listProgEditor.Items(idx).SubItems(3).Text, Double)
            Next

            Return ddt

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            Return 0
        End Try
    End Function

    Private Function SumDuration(ByVal bez As Integer) As Double
        Try
            Dim ddt As Double
            Dim idx As Integer

            ddt = 0
            idx = 0
            For idx = 0 To bez - 1
                ' Uses ParseDuration, while ComputeEnergy and FormatTotalDuration use
                ' ParseDuration2, so chart positions and totals come from different parsers.
                ddt = ddt + ParseDuration(listProgEditor.Items(idx).SubItems(1).Text)
            Next

            Return ddt

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            Return 0
        End Try
    End Function

    Private Function ParseDuration(ByVal e As String) As Double
        Try
            Dim ab, bb, cb, db As Double

            ab = 0
            bb = 0
            cb = 0

            ' Reads two-character fields at positions 0, 3 and 6. For example, "01:30:45" gives
            ' 1*60 + 30 + 45*0.01666 = 90.7497. An empty string gives 0, while a shorter or
            ' non-numeric text throws and is caught, returning 0.
            If e.Length <> 0 Then
                ab = e.Substring(0, 2) * 60
                bb = e.Substring(3, 2)
                cb = e.Substring(6, 2) * 0.01666
            End If

            db = ab + bb + cb
            Return db

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            Return 0
        End Try
    End Function

    Private Function FormatTotalDuration() As String
        Dim win_time As String

        Dim lit As ListView.ListViewItemCollection

        lit = listProgEditor.Items
        Dim lis As New ListViewItem()
        Dim val___1 As Long

        val___1 = 0

        Try
            For Each lis In lit
                ' Each parsed value is added into a Long accumulator, so the total is a whole
                ' number before it is formatted.
                val___1 = val___1 + ParseDuration2(lis.SubItems(1).Text)
            Next lis

            win_time = FormatDuration(val___1)
            Return win_time

        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
            ' On failure the numeric 0 is returned and converted to the string "0".
            Return 0
        End Try
    End Function

    Private Sub OnSpeedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RecalculateSelected()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnDistanceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RecalculateSelected()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RecalculateSelected()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnResetClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AddEmptyProgramRow()
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnEditorKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Enter Then
                RecalculateSelected()
                ' After recalculating, a keystroke is sent and the call waits for it to be
                ' processed. The three handlers below do the same.
                My.Computer.Keyboard.SendKeys(StringTable.Lookup(-1736392981), True)
            End If
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnDistanceKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Enter Then
                RecalculateSelected()
                My.Computer.Keyboard.SendKeys(StringTable.Lookup(-1736392981), True)
            End If
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    Private Sub OnSpeedKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Enter Then
                RecalculateSelected()
                My.Computer.Keyboard.SendKeys(StringTable.Lookup(-1736392981), True)
            End If
        Catch ex As Exception
            _errorLogger.LogError(ex.Message, ex.StackTrace, StringTable.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other key handlers, this one has no Try, so an exception from SendKeys reaches
    ''' the control's event.
    ''' </summary>
    Private Sub OnTimeKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            RecalculateSelected()
            My.Computer.Keyboard.SendKeys(StringTable.Lookup(-1736392981), True)
        End If
    End Sub

    Private Sub OnRecalcClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RecalculateSelected()
    End Sub

    Private Sub OnSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ShowDialog throws if the form is already visible, so the shared default instance is
        ' hidden first.
        My.Forms.frmSettings.Visible = False
        My.Forms.frmSettings.ShowDialog()
    End Sub
#End Region

End Class
