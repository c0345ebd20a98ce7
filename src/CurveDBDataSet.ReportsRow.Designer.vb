Option Strict Off
Option Explicit On

Partial Public Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataResultsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResultsRow() As ResultsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(StringTable.Lookup(-1736412653))),ResultsRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(StringTable.Lookup(-1736412653)))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataResultsIDNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.DataResultsIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataResultsIDNull()
            Me(Me._dataResultsTable.DataResultsIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLoggedInUserIDNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.LoggedInUserIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLoggedInUserIDNull()
            Me(Me._dataResultsTable.LoggedInUserIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeNull()
            Me(Me._dataResultsTable.TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.SpeedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedNull()
            Me(Me._dataResultsTable.SpeedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMETsNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.METsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMETsNull()
            Me(Me._dataResultsTable.METsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTargetSpeedNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.TargetSpeedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTargetSpeedNull()
            Me(Me._dataResultsTable.TargetSpeedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHorzForceNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.HorzForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHorzForceNull()
            Me(Me._dataResultsTable.HorzForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVertForceNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.VertForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVertForceNull()
            Me(Me._dataResultsTable.VertForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.WorkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkNull()
            Me(Me._dataResultsTable.WorkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowerNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.PowerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowerNull()
            Me(Me._dataResultsTable.PowerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDistanceNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.DistanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDistanceNull()
            Me(Me._dataResultsTable.DistanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaceNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.PaceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaceNull()
            Me(Me._dataResultsTable.PaceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrakeNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.BrakeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrakeNull()
            Me(Me._dataResultsTable.BrakeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeartRateNull() As Boolean
            Return Me.IsNull(Me._dataResultsTable.HeartRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeartRateNull()
            Me(Me._dataResultsTable.HeartRateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '<summary>
    'Represents strongly named DataRow class.
    '</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RefUsersProgramsRow
        Inherits Global.System.Data.DataRow
        
        Private _refUsersProgramsTable As RefUsersProgramsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._refUsersProgramsTable = CType(Me.Table,RefUsersProgramsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RefProgramsID() As Integer
            Get
                Return CType(Me(Me._refUsersProgramsTable.RefProgramsIDColumn),Integer)
            End Get
            Set
                Me(Me._refUsersProgramsTable.RefProgramsIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsersID() As Integer
            Get
                Try 
                    Return CType(Me(Me._refUsersProgramsTable.UsersIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column UsersID in table RefUsersPrograms is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._refUsersProgramsTable.UsersIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkoutsID() As Integer
            Get
                Try 
                    Return CType(Me(Me._refUsersProgramsTable.WorkoutsIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column WorkoutsID in table RefUsersPrograms is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._refUsersProgramsTable.WorkoutsIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsersRow() As UsersRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(StringTable.Lookup(-1736412171))),UsersRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(StringTable.Lookup(-1736412171)))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkoutsRow() As WorkoutsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(StringTable.Lookup(-1736412215))),WorkoutsRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(StringTable.Lookup(-1736412215)))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUsersIDNull() As Boolean
            Return Me.IsNull(Me._refUsersProgramsTable.UsersIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUsersIDNull()
            Me(Me._refUsersProgramsTable.UsersIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkoutsIDNull() As Boolean
            Return Me.IsNull(Me._refUsersProgramsTable.WorkoutsIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkoutsIDNull()
            Me(Me._refUsersProgramsTable.WorkoutsIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '<summary>
    'Represents strongly named DataRow class.
    '</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ReportsRow
        Inherits Global.System.Data.DataRow
        
        Private _reportsTable As ReportsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._reportsTable = CType(Me.Table,ReportsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AutoID() As Integer
            Get
                Return CType(Me(Me._reportsTable.AutoIDColumn),Integer)
            End Get
            Set
                Me(Me._reportsTable.AutoIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserName() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.UserNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column UserName in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.UserNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateTimeCompleted() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.DateTimeCompletedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column DateTimeCompleted in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.DateTimeCompletedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.CustomNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column CustomName in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.CustomNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DistanceTotal() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.DistanceTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column DistanceTotal in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.DistanceTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TimeTotal() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.TimeTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column TimeTotal in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.TimeTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkTotal() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.WorkTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column WorkTotal in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.WorkTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageHeartRate() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.AverageHeartRateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column AverageHeartRate in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.AverageHeartRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageSpeed() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.AverageSpeedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column AverageSpeed in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.AverageSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AveragePower() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.AveragePowerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column AveragePower in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.AveragePowerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageForce() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.AverageForceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column AverageForce in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.AverageForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakHeartRate() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakHeartRateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakHeartRate in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakHeartRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakSpeed() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakSpeedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakSpeed in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakPower() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakPowerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakPower in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakPowerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakForce() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakForceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakForce in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakHeartRateTime() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakHeartRateTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakHeartRateTime in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakHeartRateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakSpeedTime() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakSpeedTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakSpeedTime in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakSpeedTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakPowerTime() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakPowerTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakPowerTime in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakPowerTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakForceTime() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.PeakForceTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PeakForceTime in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.PeakForceTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column Notes in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeaderPath() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.HeaderPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column HeaderPath in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.HeaderPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FooterPath() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.FooterPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FooterPath in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.FooterPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Graph() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.GraphColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column Graph in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.GraphColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName1() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName1 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName2() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName2 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName3() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName3 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName4() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName4 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName5() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName5 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName6() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName6 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName7() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName7 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName8() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName8 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName9() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName9 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitName10() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitName10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitName10 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitName10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData1() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitData1 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData2() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitData2 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData3() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitData3 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData4() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column SplitData4 in table Reports is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData4Column) = value
            End Set
        End Property
        
    End Class
    
End Class
