''' <summary>
''' The database checks frmCurve.LoadAndTools runs at load, answered from the program's database: the SQLite
''' file that the adapters open (TableAdapters.vb), read through a Users adapter.
''' </summary>
Public Module clsCurve

    ''' <summary>The number of users the database holds; 0 when it holds none or cannot be read.</summary>
    Public Function QueryDBConnectionCount() As Integer
        Try
            Return New UsersTableAdapter().Fill(New CurveDBDataSet.UsersDataTable())
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The number of records of the selected user (item), or of all users when none is selected;
    ''' -1 when the database cannot be read. Mode and status belong to the device and are not used.
    ''' </summary>
    Public Function QueryDBActiveRecordCount(ByVal mode As Integer, ByVal item As Integer, ByVal status As Integer) As Integer
        Try
            If item > 0 Then Return New UsersTableAdapter().GetDataByUsersID(item).Rows.Count
            Return New UsersTableAdapter().Fill(New CurveDBDataSet.UsersDataTable())
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>Opens the database (the adapters create the tables it lacks); False when it cannot.</summary>
    Public Function ConnectMyForceDB() As Boolean
        Try
            Dim adapter As New UsersTableAdapter()
            adapter.Fill(New CurveDBDataSet.UsersDataTable())
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
