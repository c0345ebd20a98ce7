Imports Curve
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The program started as Sub Main starts it, over a new database file that holds one user.</summary>
Public Class StartTests

    <Fact>
    Public Sub SubMainShowsTheLoadedMainFormFilledFromTheDatabase()
        Using program As New RunningProgram()
            Dim data As New CurveDBDataSet()
            program.AddUser(data)

            Dim startedForm As frmCurve = Nothing
            Dim storedConnection As String = Nothing
            Dim loadedUsers As Integer = -1
            Dim userNodes As Integer = -1
            Dim mainForm = program.Run(
                Sub(curve)
                    startedForm = AppHost.GetApplication().GetMainForm()
                    storedConnection = curve.UsersTableAdapter.Connection.ConnectionString
                    loadedUsers = curve.GetDataSet().GetUsersTable().Rows.Count
                    userNodes = curve.GetUsersTree().Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode)().Count(Function(n) n.Visible)
                End Sub)

            Assert.Same(mainForm, startedForm)
            Assert.Equal(program.Connection, storedConnection)
            Assert.Equal(1, loadedUsers)
            Assert.Equal(1, userNodes)
            Assert.True(mainForm.IsDisposed)
        End Using
    End Sub

    ' The load hides the results tree's "Model subgroup" node; finding it, the load goes on
    ' without the "Failed to set program locations" box.
    <Fact>
    Public Sub TheLoadFindsAndHidesTheModelSubgroupNode()
        Using program As New RunningProgram()
            Dim node As Infragistics.Win.UltraWinTree.UltraTreeNode = Nothing
            program.Run(Sub(curve) node = curve.ResultsTree().Nodes("Model subgroup"))
            Assert.NotNull(node)
            Assert.False(node.Visible)
        End Using
    End Sub

End Class
