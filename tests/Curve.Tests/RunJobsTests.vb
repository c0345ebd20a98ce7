Imports System.Windows.Forms
Imports Curve
Imports Infragistics.Win.UltraWinToolbars
Imports Xunit

''' <summary>
''' The run jobs that work here, where there is no device (the licence checks leave IsCommReady
''' False) and a start ends at GetCurrentUserId's hidden sort key.
''' </summary>
Public Class RunJobsTests

    <Fact>
    Public Sub PaceWorkoutUnitCheckAdoptsTheSavedResultsUnits()
        Using program As New RunningProgram()
            ' The result mirrors SeedResult, but with its own units and a saved sample rate of
            ' "8": the values the unit check's OK is expected to copy onto the form.
            Dim data As New CurveDBDataSet()
            Dim user = program.AddUser(data)
            Dim result = data.GetResultsTable().NewResultsRow()
            result.ResultsID = user.UsersID
            result.CustomName = "Hills"
            result.DateTimeCompleted = "01.02.2024 10:11:12"
            For Each column In {"UserName", "TimeTotal", "DistanceTotal", "WorkTotal", "Notes", "AverageHeartRate", "AverageSpeed", "PeakHeartRate", "PeakHeartRateTime", "PeakSpeed", "PeakSpeedTime", "PaceUnits"}
                CallByName(result, column, CallType.Let, "1")
            Next
            result.SampPerSecUnit = "8"
            result.DistanceUnits = "km"
            result.SpeedUnits = "km/h"
            result.WorkUnits = "kcal"
            result.WeightUnits = "kg"
            data.GetResultsTable().AddResultsRow(result)
            program.Adapter(Of ResultsTableAdapter)().Update(data.GetResultsTable())
            ' The unit check's OK saves the settings: the choice stored first keeps the window open.
            program.StoreDatabaseChoice()

            Dim shownSaved As String = Nothing
            program.Run(
                Sub(curve)
                    ' The current rate starts at 4, and after OK it must read the saved 8.
                    curve.txtDataColRate.Value = 4
                    ' The result's node as the tree lists it under the user's results.
                    Dim node = RunningProgram.UserNode(curve, 0).Nodes(0).Nodes.Add(result.DateTimeCompleted, result.CustomName)
                    ' DataKey gets ResultTables without CInt, leaving the conversion to the
                    ' property itself.
                    node.DataKey = result.ResultTables
                    curve.GetUsersTree().ActiveNode = node
                    ' Handlers are hooked on the default frmPaceUnitCompare instance. The test
                    ' expects the Run tool to show that same instance.
                    Dim unitCheck = Global.Curve.My.MyProject.Forms.frmPaceUnitCompare
                    ' Shown runs once the dialog is visible, so the saved distance unit it
                    ' displays is captured before OK closes it.
                    AddHandler unitCheck.Shown, Sub()
                                                    shownSaved = unitCheck.txtSavedD.Text
                                                    unitCheck.OK_Button.PerformClick()
                                                End Sub
                    ' These assertions sit right after the click, so they assume the dialog was
                    ' shown and closed within the click handler.
                    curve.fileToolbarsManager.OnToolClick(New ToolClickEventArgs(curve.fileToolbarsManager.Tools("Run")))
                    Assert.Equal("km", shownSaved)
                    Assert.Equal(8D, CDec(curve.txtDataColRate.Value))
                    Assert.Equal({"km", "km/h", "kcal", "kg"}, {curve.cboDistance.Text, curve.cboSpeed.Text, curve.cboWork.Text, curve.cboWeight.Text})

                    ' A saved sample rate below the current one asks too.
                    curve.txtDataColRate.Value = 10
                    ' Answered accumulates across the whole run, so only the entries after this
                    ' count tell whether the second start asked again.
                    Dim answeredBefore = program.Answered.Count
                    curve.fileToolbarsManager.OnToolClick(New ToolClickEventArgs(curve.fileToolbarsManager.Tools("Run")))
                    Assert.Contains(unitCheck.GetType().Name, program.Answered.Skip(answeredBefore))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SoundSwitchOffStopsTheAlarmAndStopWithoutADeviceEndsTheRun()
        Using program As New RunningProgram()
            program.Run(
                Sub(curve)
                    ' The flag is set between checking and clearing the box, so a False afterwards
                    ' shows that unchecking the alarm cleared it.
                    curve.chkLagAlarm.Checked = True
                    curve.NegStateWavPlayerActiveFlag = True
                    curve.chkLagAlarm.Checked = False
                    Assert.False(curve.NegStateWavPlayerActiveFlag)

                    ' Group mode is disabled first, so finding it enabled after Stop proves Stop
                    ' ran its end-of-run steps, along with the disabled Stop button and demo
                    ' timer.
                    curve.chkboxGroupMode.Enabled = False
                    curve.btnStop.PerformClick()
                    Assert.False(curve.btnStop.Enabled)
                    Assert.False(curve.tmrDemoMode.Enabled)
                    Assert.True(curve.chkboxGroupMode.Enabled)
                End Sub)
        End Using
    End Sub

End Class
