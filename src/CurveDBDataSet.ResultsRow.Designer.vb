Partial Public Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData5() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData5' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData6() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData6' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData7() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData7' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData8() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData8' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData9() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData9' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SplitData10() As String
            Get
                Try 
                    Return CType(Me(Me._reportsTable.SplitData10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SplitData10' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._reportsTable.SplitData10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me._reportsTable.UserNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserNameNull()
            Me(Me._reportsTable.UserNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateTimeCompletedNull() As Boolean
            Return Me.IsNull(Me._reportsTable.DateTimeCompletedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateTimeCompletedNull()
            Me(Me._reportsTable.DateTimeCompletedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomNameNull() As Boolean
            Return Me.IsNull(Me._reportsTable.CustomNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomNameNull()
            Me(Me._reportsTable.CustomNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDistanceTotalNull() As Boolean
            Return Me.IsNull(Me._reportsTable.DistanceTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDistanceTotalNull()
            Me(Me._reportsTable.DistanceTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeTotalNull() As Boolean
            Return Me.IsNull(Me._reportsTable.TimeTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeTotalNull()
            Me(Me._reportsTable.TimeTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkTotalNull() As Boolean
            Return Me.IsNull(Me._reportsTable.WorkTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkTotalNull()
            Me(Me._reportsTable.WorkTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageHeartRateNull() As Boolean
            Return Me.IsNull(Me._reportsTable.AverageHeartRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageHeartRateNull()
            Me(Me._reportsTable.AverageHeartRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageSpeedNull() As Boolean
            Return Me.IsNull(Me._reportsTable.AverageSpeedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageSpeedNull()
            Me(Me._reportsTable.AverageSpeedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAveragePowerNull() As Boolean
            Return Me.IsNull(Me._reportsTable.AveragePowerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAveragePowerNull()
            Me(Me._reportsTable.AveragePowerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageForceNull() As Boolean
            Return Me.IsNull(Me._reportsTable.AverageForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageForceNull()
            Me(Me._reportsTable.AverageForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakHeartRateNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakHeartRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakHeartRateNull()
            Me(Me._reportsTable.PeakHeartRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakSpeedNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakSpeedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakSpeedNull()
            Me(Me._reportsTable.PeakSpeedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakPowerNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakPowerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakPowerNull()
            Me(Me._reportsTable.PeakPowerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakForceNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakForceNull()
            Me(Me._reportsTable.PeakForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakHeartRateTimeNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakHeartRateTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakHeartRateTimeNull()
            Me(Me._reportsTable.PeakHeartRateTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakSpeedTimeNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakSpeedTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakSpeedTimeNull()
            Me(Me._reportsTable.PeakSpeedTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakPowerTimeNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakPowerTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakPowerTimeNull()
            Me(Me._reportsTable.PeakPowerTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakForceTimeNull() As Boolean
            Return Me.IsNull(Me._reportsTable.PeakForceTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakForceTimeNull()
            Me(Me._reportsTable.PeakForceTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me._reportsTable.NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNotesNull()
            Me(Me._reportsTable.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeaderPathNull() As Boolean
            Return Me.IsNull(Me._reportsTable.HeaderPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeaderPathNull()
            Me(Me._reportsTable.HeaderPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFooterPathNull() As Boolean
            Return Me.IsNull(Me._reportsTable.FooterPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFooterPathNull()
            Me(Me._reportsTable.FooterPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGraphNull() As Boolean
            Return Me.IsNull(Me._reportsTable.GraphColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGraphNull()
            Me(Me._reportsTable.GraphColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName1Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName1Null()
            Me(Me._reportsTable.SplitName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName2Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName2Null()
            Me(Me._reportsTable.SplitName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName3Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName3Null()
            Me(Me._reportsTable.SplitName3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName4Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName4Null()
            Me(Me._reportsTable.SplitName4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName5Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName5Null()
            Me(Me._reportsTable.SplitName5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName6Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName6Null()
            Me(Me._reportsTable.SplitName6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName7Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName7Null()
            Me(Me._reportsTable.SplitName7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName8Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName8Null()
            Me(Me._reportsTable.SplitName8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName9Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName9Null()
            Me(Me._reportsTable.SplitName9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitName10Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitName10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitName10Null()
            Me(Me._reportsTable.SplitName10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData1Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData1Null()
            Me(Me._reportsTable.SplitData1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData2Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData2Null()
            Me(Me._reportsTable.SplitData2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData3Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData3Null()
            Me(Me._reportsTable.SplitData3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData4Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData4Null()
            Me(Me._reportsTable.SplitData4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData5Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData5Null()
            Me(Me._reportsTable.SplitData5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData6Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData6Null()
            Me(Me._reportsTable.SplitData6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData7Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData7Null()
            Me(Me._reportsTable.SplitData7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData8Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData8Null()
            Me(Me._reportsTable.SplitData8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData9Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData9Null()
            Me(Me._reportsTable.SplitData9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSplitData10Null() As Boolean
            Return Me.IsNull(Me._reportsTable.SplitData10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSplitData10Null()
            Me(Me._reportsTable.SplitData10Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ResultsRow
        Inherits Global.System.Data.DataRow
        
        Private _resultsTable As ResultsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._resultsTable = CType(Me.Table,ResultsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResultsID() As Integer
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn1()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'ResultsID' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn1()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResultTables() As Long
            Get
                Return CType(Me(Me._resultsTable.ResultColumn2()),Long)
            End Get
            Set
                Me(Me._resultsTable.ResultColumn2()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserName() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn3()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'UserName' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn3()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weight() As Integer
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn4()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'Weight' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn4()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateTimeCompleted() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn5()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'DateTimeCompleted' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn5()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn6()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'Description' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn6()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn7()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'CustomName' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn7()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SampPerSecUnit() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn8()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SampPerSecUnit' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn8()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn9()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'ForceUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn9()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DistanceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn10()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'DistanceUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn10()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SpeedUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn11()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'SpeedUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn11()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PaceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn12()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'PaceUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn12()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn13()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'WorkUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn13()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WeightUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn14()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'WeightUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn14()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowerUnits() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn15()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'PowerUnits' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn15()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DistanceTotal() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn16()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'DistanceTotal' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn16()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TimeTotal() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn17()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'TimeTotal' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn17()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkTotal() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn18()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'WorkTotal' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn18()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageHeartRate() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn19()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'AverageHeartRate' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn19()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageSpeed() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn20()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Fehler im Wert in Spalte 'AverageSpeed' ist eine ungültige Umwandlung.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn20()) = value
            End Set
        End Property
        
    End Class
    
End Class
