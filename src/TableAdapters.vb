Imports System.Data
Imports Mono.Data.Sqlite
Imports Curve
Imports Curve.CurveDBDataSet

' The seven TableAdapters of CurveDBDataSet, over SQLite. They live in the global namespace, where
' the designer fields of the forms look for them (Global.XTableAdapter).
Namespace Global

    ''' <summary>
    ''' What every adapter shares: its connection, Fill, Update and the SQL of its queries. Table,
    ''' column and key names are those of the CurveDBDataSet tables; values go in as parameters.
    ''' </summary>
    Public MustInherit Class SqliteTableAdapter(Of T As {DataTable, New})
        Inherits System.ComponentModel.Component

        ' The string the program last set on an adapter: an adapter whose string it never set
        ' (those of frmSaveAs and frmLinkProgram) opens the same database.
        Private Shared _lastConnectionString As String = "Data Source=.\SQLEXPRESS;Initial Catalog=CurveDB;Integrated Security=True"

        ' The databases whose tables have been made in this run of the program.
        Private Shared ReadOnly _prepared As New HashSet(Of String)

        Public Property Connection As New SqliteConnection()
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Runs work on the open connection; the first time a database is used in this run, first
        ''' creates the tables it lacks.
        ''' </summary>
        Protected Function Run(Of R)(work As Func(Of SqliteConnection, R)) As R
            If String.IsNullOrEmpty(Connection.ConnectionString) Then Connection.ConnectionString = _lastConnectionString
            _lastConnectionString = Connection.ConnectionString
            Dim wasClosed = Connection.State = ConnectionState.Closed
            If wasClosed Then
                Connection.Open()
                ' SQLite enforces the foreign keys (and their cascades) only when a connection asks.
                Command("PRAGMA foreign_keys = ON").ExecuteNonQuery()
            End If
            Try
                SyncLock _prepared
                    If Not _prepared.Contains(Connection.ConnectionString) Then
                        For Each table As DataTable In New CurveDBDataSet().Tables
                            Dim columns = table.Columns.Cast(Of DataColumn).Select(Function(c) Q(c.ColumnName) & SqlType(c))
                            Dim foreignKeys = table.Constraints.OfType(Of ForeignKeyConstraint).Select(Function(fk) "FOREIGN KEY (" & Names(fk.Columns) & ") REFERENCES " & Q(fk.RelatedTable.TableName) & " (" & Names(fk.RelatedColumns) & ")" & If(fk.DeleteRule = Rule.Cascade, " ON DELETE CASCADE", ""))
                            Command("CREATE TABLE IF NOT EXISTS " & Q(table.TableName) & " (" & String.Join(", ", columns.Concat(foreignKeys)) & ")").ExecuteNonQuery()
                            ' The report settings are read and written as the one row of the
                            ' Reports table; a new database holds it, with empty values.
                            If TypeOf table Is ReportsDataTable Then Command("INSERT INTO " & Q(table.TableName) & " (" & Names(table.PrimaryKey) & ") SELECT NULL WHERE NOT EXISTS (SELECT * FROM " & Q(table.TableName) & ")").ExecuteNonQuery()
                        Next
                        _prepared.Add(Connection.ConnectionString)
                    End If
                End SyncLock
                Return work(Connection)
            Finally
                If wasClosed Then Connection.Close()
            End Try
        End Function

        Protected Shared Function Q(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Private Shared Function Names(columns As DataColumn()) As String
            Return String.Join(", ", columns.Select(Function(c) Q(c.ColumnName)))
        End Function

        Private Shared Function SqlType(c As DataColumn) As String
            Dim key = If(Array.IndexOf(c.Table.PrimaryKey, c) >= 0, If(c.AutoIncrement, " PRIMARY KEY AUTOINCREMENT", " PRIMARY KEY"), "")
            Select Case Type.GetTypeCode(c.DataType)
                Case TypeCode.String, TypeCode.Char, TypeCode.DateTime : Return " TEXT" & key
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal : Return " REAL" & key
                Case TypeCode.Object : Return " BLOB" & key
                Case Else : Return " INTEGER" & key
            End Select
        End Function

        Private Function Command(sql As String, Optional where As DataColumn() = Nothing, Optional values As Object() = Nothing) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, Connection)
            For i = 0 To If(where?.Length, 0) - 1
                cmd.CommandText &= If(i = 0, " WHERE ", " AND ") & Q(where(i).ColumnName) & " = @p" & i
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>Fills table with its rows whose where columns hold values (all rows when none are given).</summary>
        Protected Function FillWhere(table As T, where As DataColumn(), ParamArray values As Object()) As Integer
            If ClearBeforeFill Then table.Clear()
            Return Run(Function(cn) New SqliteDataAdapter(Command("SELECT * FROM " & Q(table.TableName), where, values)).Fill(table))
        End Function

        ''' <summary>A new table with the rows whose where columns hold values.</summary>
        Protected Function GetDataWhere(where As Func(Of T, DataColumn()), ParamArray values As Object()) As T
            Dim table As New T()
            Run(Function(cn) New SqliteDataAdapter(Command("SELECT * FROM " & Q(table.TableName), where(table), values)).Fill(table))
            Return table
        End Function

        ''' <summary>The highest value of column among the rows whose where columns hold values; Nothing when there is none.</summary>
        Protected Function MaxWhere(column As Func(Of T, DataColumn), where As Func(Of T, DataColumn()), ParamArray values As Object()) As Object
            Dim table As New T()
            Dim value = Run(Function(cn) Command("SELECT MAX(" & Q(column(table).ColumnName) & ") FROM " & Q(table.TableName), where(table), values).ExecuteScalar())
            Return If(TypeOf value Is DBNull, Nothing, value)
        End Function

        ''' <summary>Runs sql with the connection open; returns the rows it changed.</summary>
        Protected Function Execute(sql As String) As Integer
            Return Run(Function(cn) Command(sql).ExecuteNonQuery())
        End Function

        Public Overridable Function Fill(table As T) As Integer
            Return FillWhere(table, Nothing)
        End Function

        ''' <summary>
        ''' Writes the table's added, changed and deleted rows in one transaction. An added row's
        ''' autoincrement key gets the value the database gave it.
        ''' </summary>
        Public Function Update(table As T) As Integer
            Return Run(Function(cn)
                           Using tx = cn.BeginTransaction(), da As New SqliteDataAdapter(Command("SELECT * FROM " & Q(table.TableName))), builder As New SqliteCommandBuilder(da)
                               builder.ConflictOption = ConflictOption.OverwriteChanges
                               Dim key = table.PrimaryKey.FirstOrDefault(Function(c) c.AutoIncrement)
                               If key IsNot Nothing Then
                                   ' Added rows first take keys below every key in the table, so the
                                   ' database's keys can come back to them without a clash.
                                   Dim rows = table.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r(key))).ToList()
                                   Dim below = Math.Min(0L, If(rows.Count = 0, 0L, rows.Min(Function(r) CLng(r(key)))))
                                   For Each row In rows.Where(Function(r) r.RowState = DataRowState.Added)
                                       below -= 1
                                       row(key) = below
                                   Next
                                   AddHandler da.RowUpdated, Sub(sender, e)
                                                                 If e.StatementType = StatementType.Insert AndAlso e.Status = UpdateStatus.Continue Then e.Row(key) = Command("SELECT last_insert_rowid()").ExecuteScalar()
                                                             End Sub
                               End If
                               Dim count = da.Update(table)
                               tx.Commit()
                               Return count
                           End Using
                       End Function)
        End Function
    End Class

    Public Class UsersTableAdapter
        Inherits SqliteTableAdapter(Of UsersDataTable)

        Public Function FillBy1(table As UsersDataTable) As Integer
            Return Fill(table)
        End Function

        Public Function GetDataByUsersID(usersId As Integer) As UsersDataTable
            Return GetDataWhere(Function(t) {t.GetUserIdColumn()}, usersId)
        End Function
    End Class

    Public Class WorkoutsTableAdapter
        Inherits SqliteTableAdapter(Of WorkoutsDataTable)

        ''' <summary>The WorkoutsID of the workout of that name (the newest, should there be two).</summary>
        Public Function GetWorkoutIdByName(workoutName As String) As Integer?
            Dim id = MaxWhere(Function(t) t.GetWorkoutIdColumn(), Function(t) {t.GetTextColumnOne()}, workoutName)
            Return If(id Is Nothing, New Integer?(), CInt(id))
        End Function

        Public Function GetDataByWorkoutsID(workoutsId As Integer) As WorkoutsDataTable
            Return GetDataWhere(Function(t) {t.GetWorkoutIdColumn()}, workoutsId)
        End Function
    End Class

    Public Class StagesTableAdapter
        Inherits SqliteTableAdapter(Of StagesDataTable)

        ''' <summary>Fills table with the stages of one workout.</summary>
        Public Overloads Function Fill(table As StagesDataTable, workoutsId As Integer) As Integer
            Return FillWhere(table, {table.GetWorkoutIdColumn()}, workoutsId)
        End Function

        Public Function FillByProgramID(table As StagesDataTable, programId As Integer) As Integer
            Return Fill(table, programId)
        End Function
    End Class

    ''' <summary>The adapter of the RefUsersPrograms table: which user has which workout.</summary>
    Public Class RefUsersProgramsTableAdapter
        Inherits SqliteTableAdapter(Of RefUsersProgramsDataTable)

        Public Function GetRowsByWorkoutsID(workoutsId As Integer?) As RefUsersProgramsDataTable
            Return GetDataWhere(Function(t) {t.WorkoutsIDColumn}, workoutsId)
        End Function

        Public Function GetRowsByUsersID_WorkoutsID(usersId As Integer?, workoutsId As Integer?) As RefUsersProgramsDataTable
            Return GetDataWhere(Function(t) {t.UsersIDColumn, t.WorkoutsIDColumn}, usersId, workoutsId)
        End Function
    End Class

    Public Class ResultsTableAdapter
        Inherits SqliteTableAdapter(Of ResultsDataTable)

        ''' <summary>The id (ResultTables) of the result completed at that time (the newest, should there be two).</summary>
        Public Function GetIdByDateTime(dateTimeCompleted As String) As Long?
            Dim id = MaxWhere(Function(t) t.ResultColumn2(), Function(t) {t.ResultColumn5()}, dateTimeCompleted)
            Return If(id Is Nothing, New Long?(), CLng(id))
        End Function
    End Class

    Public Class ReportsTableAdapter
        Inherits SqliteTableAdapter(Of ReportsDataTable)
    End Class

    Public Class DataResultsTableAdapter
        Inherits SqliteTableAdapter(Of DataResultsDataTable)

        ''' <summary>Fills table with the samples of one result.</summary>
        Public Function FillBy_Result_ID(table As DataResultsDataTable, resultId As Integer) As Integer
            Return FillWhere(table, {table.GetUserGroupIdColumn()}, resultId)
        End Function

        Public Function FillByResultID(table As DataResultsDataTable, resultId As Integer) As Integer
            Return FillBy_Result_ID(table, resultId)
        End Function

        ''' <summary>
        ''' Deletes the stored samples whose result is gone, then clears table (when ClearBeforeFill).
        ''' </summary>
        Public Function FillByClear_Table(table As DataResultsDataTable) As Integer
            Dim results = New CurveDBDataSet().GetResultsTable()
            Execute("DELETE FROM " & Q(table.TableName) & " WHERE " & Q(table.GetUserGroupIdColumn().ColumnName) & " NOT IN (SELECT " & Q(results.ResultColumn2().ColumnName) & " FROM " & Q(results.TableName) & ")")
            If ClearBeforeFill Then table.Clear()
            Return 0
        End Function
    End Class

End Namespace
