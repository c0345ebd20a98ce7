Imports System.IO
Imports Curve
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>The data set and its adapters as the program uses them, over a new database file per test.</summary>
Public Class DataTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so each test gets its own file name.
    ''' The file does not exist yet; the first adapter that touches it creates it, and Dispose
    ''' removes it.
    ''' </summary>
    Private ReadOnly _file As String = Path.Combine(Path.GetTempPath(), "curve-" & Guid.NewGuid().ToString("N") & ".db")
    ''' <summary>
    ''' The helpers below all add to this one data set, so rows they return stay in it for the rest
    ''' of the test.
    ''' </summary>
    Private ReadOnly _data As New CurveDBDataSet()

    ''' <summary>An adapter pointed at this test's database file, as frmCurve.LoadAndTools points its adapters.</summary>
    Private Function Adapter(Of A As New)() As A
        ' A's constraint only guarantees a parameterless constructor, not a Connection property.
        Dim made As New A()
        ' The call goes through CObj, so the Connection member is found at run time; a type
        ' argument without one throws MissingMemberException here.
        CObj(made).Connection.ConnectionString = "Data Source=" & _file
        Return made
    End Function

    Private Shared Function OnlyRow(table As DataTable) As DataRow
        ' Single throws on zero rows as well as on more than one, so each caller is also asserting
        ' that exactly one row came back.
        Return table.Rows.Cast(Of DataRow).Single()
    End Function

    ''' <summary>
    ''' The row is written at once and returned. Callers use its UsersID afterwards, and the link
    ''' test asserts that the ID is positive after the Update.
    ''' </summary>
    Private Function AddUser(firstName As String) As CurveDBDataSet.UsersRow
        Dim user = _data.GetUsersTable().NewUsersRow()
        user.FirstName = firstName
        user.LastName = "Last"
        _data.GetUsersTable().AddUsersRow(user)
        Adapter(Of UsersTableAdapter)().Update(_data.GetUsersTable())
        Return user
    End Function

    ''' <summary>
    ''' The workout is written before its stages so its WorkoutsID can go into each stage's
    ''' StagesTag. For example, AddWorkout("Hills", 30, 60) makes stage 1 with lngTime 30 and stage
    ''' 2 with lngTime 60, both at speed 2.5; with no times given, no stages are added.
    ''' </summary>
    Private Function AddWorkout(name As String, ParamArray stageTimes As Integer()) As CurveDBDataSet.WorkoutsRow
        Dim workout = _data.GetProgramsTable().NewWorkoutsRow()
        workout.WorkoutName = name
        _data.GetProgramsTable().AddWorkoutsRow(workout)
        Adapter(Of WorkoutsTableAdapter)().Update(_data.GetProgramsTable())
        For i = 0 To stageTimes.Length - 1
            Dim stage = _data.GetStagesTable().NewStagesRow()
            stage.StagesTag = workout.WorkoutsID
            stage.StageNumber = i + 1
            stage.lngTime = stageTimes(i)
            stage.sngSpeed = 2.5F
            _data.GetStagesTable().AddStagesRow(stage)
        Next
        Adapter(Of StagesTableAdapter)().Update(_data.GetStagesTable())
        Return workout
    End Function

    <Fact>
    Public Sub EmptyDatabaseFileGetsItsTables()
        ' SQLite opens a zero-length file as an empty database. The Fill is then expected to leave
        ' behind every table the data set declares.
        File.WriteAllBytes(_file, New Byte() {})
        Adapter(Of ReportsTableAdapter)().Fill(_data.GetReportsTable())
        Dim names As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & _file)
            connection.Open()
            ' The NOT LIKE filter leaves out SQLite's own tables, such as sqlite_sequence, which
            ' the data set does not declare.
            Using reader = New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'", connection).ExecuteReader()
                While reader.Read()
                    names.Add(reader.GetString(0))
                End While
            End Using
        End Using
        ' Both lists are sorted because neither sqlite_master nor the data set promises an order.
        Assert.Equal(_data.Tables.Cast(Of DataTable).Select(Function(t) t.TableName).OrderBy(Function(n) n), names.OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub UserWorkoutStagesAndLinkAreWrittenAndReadBack()
        Dim user = AddUser("Ann")
        Dim workout = AddWorkout("Hills", 30, 60)
        Dim flat = AddWorkout("Flat", 90)
        ' The two workouts must get distinct keys, or the later lookups by WorkoutsID could find
        ' the wrong row.
        Assert.True(user.UsersID > 0 AndAlso workout.WorkoutsID > 0 AndAlso workout.WorkoutsID <> flat.WorkoutsID)
        Dim link = _data.GetRefUsersProgramsTable().NewRefUsersProgramsRow()
        link.UsersID = user.UsersID
        link.WorkoutsID = workout.WorkoutsID
        _data.GetRefUsersProgramsTable().Rows.Add(link)
        Dim programs = Adapter(Of RefUsersProgramsTableAdapter)()
        programs.Update(_data.GetRefUsersProgramsTable())

        ' A second data set filled the way frmCurve.LoadAndTools fills its own sees the same rows.
        Dim read As New CurveDBDataSet()
        Adapter(Of UsersTableAdapter)().Fill(read.GetUsersTable())
        Adapter(Of WorkoutsTableAdapter)().Fill(read.GetProgramsTable())
        Adapter(Of StagesTableAdapter)().Fill(read.GetStagesTable())
        programs.Fill(read.GetRefUsersProgramsTable())
        Assert.Equal("Ann", read.GetUsersTable().FindByUsersID(user.UsersID).FirstName)
        Dim readWorkout = read.GetProgramsTable().FindByWorkoutsID(workout.WorkoutsID)
        Assert.Equal("Hills", readWorkout.WorkoutName)
        ' Stage times are sorted before the comparison because the order in which stages are read
        ' back is not part of what is checked.
        Assert.Equal({30, 60}, readWorkout.GetStagesRows().Select(Function(s) s.lngTime).OrderBy(Function(t) t))
        Assert.Equal(2.5F, readWorkout.GetStagesRows()(0).sngSpeed)
        ' UsersRow only resolves because the users table of the same data set was filled first.
        Assert.Equal(user.UsersID, readWorkout.GetRefUsersProgramsRows().Single().UsersRow.UsersID)

        ' A change and a deletion are written too.
        readWorkout.Description = "steep"
        ' Delete only marks the row; the Stages Update that follows issues the delete, which
        ' leaves the 60-second stage.
        readWorkout.GetStagesRows().First(Function(s) s.lngTime = 30).Delete()
        Adapter(Of WorkoutsTableAdapter)().Update(read.GetProgramsTable())
        Adapter(Of StagesTableAdapter)().Update(read.GetStagesTable())
        ' The description is read back through a separate query, so the check sees the stored row
        ' and not readWorkout.
        Assert.Equal("steep", CType(OnlyRow(Adapter(Of WorkoutsTableAdapter)().GetDataByWorkoutsID(workout.WorkoutsID)), CurveDBDataSet.WorkoutsRow).Description)
        Dim stages As New CurveDBDataSet.StagesDataTable()
        ' This overload takes the workout ID, so only Hills' remaining stage, 60, is expected.
        Adapter(Of StagesTableAdapter)().Fill(stages, workout.WorkoutsID)
        Assert.Equal({60}, stages.Cast(Of CurveDBDataSet.StagesRow).Select(Function(s) s.lngTime))
        ' The same table is reused. The assert expects only Flat's 90, so this fill must replace
        ' the rows from the previous fill rather than add to them.
        Adapter(Of StagesTableAdapter)().FillByProgramID(stages, flat.WorkoutsID)
        Assert.Equal({90}, stages.Cast(Of CurveDBDataSet.StagesRow).Select(Function(s) s.lngTime))
    End Sub

    <Fact>
    Public Sub QueriesReturnWhatTheirNamesSay()
        Dim user = AddUser("Ann")
        Dim other = AddUser("Bob")
        Dim workout = AddWorkout("Hills")
        For Each userId In {user.UsersID, other.UsersID}
            Dim link = _data.GetRefUsersProgramsTable().NewRefUsersProgramsRow()
            link.UsersID = userId
            link.WorkoutsID = workout.WorkoutsID
            _data.GetRefUsersProgramsTable().Rows.Add(link)
        Next
        Dim programs = Adapter(Of RefUsersProgramsTableAdapter)()
        programs.Update(_data.GetRefUsersProgramsTable())
        Dim workouts = Adapter(Of WorkoutsTableAdapter)()

        ' The query returns a nullable ID: a matching name gives its value, and an unknown name
        ' gives no value rather than an exception.
        Assert.Equal(workout.WorkoutsID, workouts.GetWorkoutIdByName("Hills").Value)
        Assert.False(workouts.GetWorkoutIdByName("Nowhere").HasValue)
        Assert.Equal("Hills", CType(OnlyRow(workouts.GetDataByWorkoutsID(workout.WorkoutsID)), CurveDBDataSet.WorkoutsRow).WorkoutName)
        Assert.Equal("Bob", CType(OnlyRow(Adapter(Of UsersTableAdapter)().GetDataByUsersID(other.UsersID)), CurveDBDataSet.UsersRow).FirstName)
        Dim users As New CurveDBDataSet.UsersDataTable()
        Adapter(Of UsersTableAdapter)().FillBy1(users)
        Assert.Equal(2, users.Rows.Count)
        ' Both links written above point to Hills, so looking up by workout gives two rows.
        Assert.Equal(2, programs.GetRowsByWorkoutsID(workout.WorkoutsID).Rows.Count)
        Assert.Equal(other.UsersID, CType(OnlyRow(programs.GetRowsByUsersID_WorkoutsID(other.UsersID, workout.WorkoutsID)), CurveDBDataSet.RefUsersProgramsRow).UsersID)
        ' WorkoutsID + 1 is an ID that no link uses, so the pair lookup must come back empty.
        Assert.Empty(programs.GetRowsByUsersID_WorkoutsID(other.UsersID, workout.WorkoutsID + 1))
    End Sub

    <Fact>
    Public Sub ResultAndItsSamplesAreWrittenReadBackAndCleared()
        Dim user = AddUser("Ann")
        Dim results = Adapter(Of ResultsTableAdapter)()
        Dim result = _data.GetResultsTable().NewResultsRow()
        ' ResultsID takes the user's ID. The result's own key, read back below, is ResultTables.
        result.ResultsID = user.UsersID
        ' The exact string stored here is what GetIdByDateTime has to match later, so any other
        ' string, such as "never", finds nothing.
        result.DateTimeCompleted = "01.02.2024 10:11:12"
        _data.GetResultsTable().AddResultsRow(result)
        results.Update(_data.GetResultsTable())
        Assert.Equal(result.ResultTables, results.GetIdByDateTime("01.02.2024 10:11:12").Value)
        Assert.False(results.GetIdByDateTime("never").HasValue)

        ' Samples go in through a table of their own, as frmCurve.SerialInput writes them, in two batches:
        ' the second batch's new keys must not clash with those the first got back.
        Dim samples = Adapter(Of DataResultsTableAdapter)()
        ' Batches of 3 and 5 give 8 rows. Sample i has Time i, Speed 1.5·i and HeartRate 100 + i.
        ' Both batches contain a row with Time 3, and both such rows carry 4.5 and 103, so
        ' whichever row First picks passes.
        For Each count In {3, 5}
            Dim batch As New CurveDBDataSet.DataResultsDataTable()
            For i = 1 To count
                Dim sample = batch.NewDataResultsRow()
                sample.DataResultsID = result.ResultTables
                sample.Time = i
                sample.Speed = 1.5F * i
                sample.HeartRate = CByte(100 + i)
                batch.Rows.Add(sample)
            Next
            samples.Update(batch)
        Next
        Dim read As New CurveDBDataSet.DataResultsDataTable()
        samples.FillBy_Result_ID(read, CInt(result.ResultTables))
        Assert.Equal(8, read.Rows.Count)
        ' Eight distinct DumbKey values confirm that no key was handed out twice across the two
        ' batches.
        Assert.Equal(8, read.Cast(Of CurveDBDataSet.DataResultsRow).Select(Function(s) s.DumbKey).Distinct().Count())
        Dim third = read.Cast(Of CurveDBDataSet.DataResultsRow).First(Function(s) s.Time = 3)
        Assert.Equal(4.5F, third.Speed)
        Assert.Equal(CByte(103), third.HeartRate)
        ' This query is a different one from FillBy_Result_ID. Given an ID with no samples, it
        ' must also leave read empty, which means the eight rows from before are cleared.
        samples.FillByResultID(read, CInt(result.ResultTables) + 1)
        Assert.Empty(read)

        ' Deleting the result, as frmCurve.ResultWorkers does, clears its samples.
        Dim resultId = CInt(result.ResultTables)
        ' FindByResultID takes the integer form of the key that was read back as ResultTables.
        _data.GetResultsTable().FindByResultID(resultId).Delete()
        results.Update(_data.GetResultsTable())
        ' After the result's deletion, this call is what the test relies on to remove its samples.
        samples.FillByClear_Table(_data.GetDataResultsTable())
        samples.FillBy_Result_ID(read, resultId)
        Assert.Empty(read)
    End Sub

    <Fact>
    Public Sub ReportSettingsAreTheOneRowANewDatabaseHolds()
        Dim reports = _data.GetReportsTable()
        ' The file is created by this Fill, and a new database is expected to hold exactly one
        ' reports row.
        Adapter(Of ReportsTableAdapter)().Fill(reports)
        Assert.Equal(1, reports.Rows.Count)
        reports.GetRow(0).HeaderPath = "head.rtf"
        Adapter(Of ReportsTableAdapter)().Update(reports)
        Dim read As New CurveDBDataSet()
        Adapter(Of ReportsTableAdapter)().Fill(read.GetReportsTable())
        ' The header is read back into a separate data set, which must still hold only that one
        ' row, now carrying the new path.
        Assert.Equal({"head.rtf"}, read.GetReportsTable().Cast(Of CurveDBDataSet.ReportsRow).Select(Function(r) r.HeaderPath))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does not throw when the file is missing, such as in a test that never opened
        ' the database.
        File.Delete(_file)
    End Sub
End Class
