Partial Public NotInheritable Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ResultsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AveragePower() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn21()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte AveragePower in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn21()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageForce() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn22()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte AverageForce in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn22()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakHeartRate() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn23()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakHeartRate in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn23()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakSpeed() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn24()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakSpeed in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn24()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakPower() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn25()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakPower in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn25()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakForce() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn26()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakForce in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn26()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakHeartRateTime() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn27()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakHeartRateTime in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn27()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakSpeedTime() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn28()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakSpeedTime in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn28()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakPowerTime() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn29()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakPowerTime in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn29()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PeakForceTime() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn30()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PeakForceTime in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn30()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me._resultsTable.ResultColumn31()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Notes in Tabelle Results ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._resultsTable.ResultColumn31()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsersRow() As UsersRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(StringTable.Lookup(-1736414298))),UsersRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(StringTable.Lookup(-1736414298)))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResultsIDNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn1())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResultsIDNull()
            Me(Me._resultsTable.ResultColumn1()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn3())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserNameNull()
            Me(Me._resultsTable.ResultColumn3()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn4())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightNull()
            Me(Me._resultsTable.ResultColumn4()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateTimeCompletedNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn5())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateTimeCompletedNull()
            Me(Me._resultsTable.ResultColumn5()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn6())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me._resultsTable.ResultColumn6()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomNameNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn7())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomNameNull()
            Me(Me._resultsTable.ResultColumn7()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSampPerSecUnitNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn8())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSampPerSecUnitNull()
            Me(Me._resultsTable.ResultColumn8()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForceUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn9())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForceUnitsNull()
            Me(Me._resultsTable.ResultColumn9()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDistanceUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn10())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDistanceUnitsNull()
            Me(Me._resultsTable.ResultColumn10()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn11())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedUnitsNull()
            Me(Me._resultsTable.ResultColumn11()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaceUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn12())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaceUnitsNull()
            Me(Me._resultsTable.ResultColumn12()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn13())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkUnitsNull()
            Me(Me._resultsTable.ResultColumn13()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn14())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightUnitsNull()
            Me(Me._resultsTable.ResultColumn14()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowerUnitsNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn15())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowerUnitsNull()
            Me(Me._resultsTable.ResultColumn15()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDistanceTotalNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn16())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDistanceTotalNull()
            Me(Me._resultsTable.ResultColumn16()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeTotalNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn17())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeTotalNull()
            Me(Me._resultsTable.ResultColumn17()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkTotalNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn18())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkTotalNull()
            Me(Me._resultsTable.ResultColumn18()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageHeartRateNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn19())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageHeartRateNull()
            Me(Me._resultsTable.ResultColumn19()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageSpeedNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn20())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageSpeedNull()
            Me(Me._resultsTable.ResultColumn20()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAveragePowerNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn21())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAveragePowerNull()
            Me(Me._resultsTable.ResultColumn21()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageForceNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn22())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageForceNull()
            Me(Me._resultsTable.ResultColumn22()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakHeartRateNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn23())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakHeartRateNull()
            Me(Me._resultsTable.ResultColumn23()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakSpeedNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn24())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakSpeedNull()
            Me(Me._resultsTable.ResultColumn24()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakPowerNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn25())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakPowerNull()
            Me(Me._resultsTable.ResultColumn25()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakForceNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn26())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakForceNull()
            Me(Me._resultsTable.ResultColumn26()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakHeartRateTimeNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn27())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakHeartRateTimeNull()
            Me(Me._resultsTable.ResultColumn27()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakSpeedTimeNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn28())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakSpeedTimeNull()
            Me(Me._resultsTable.ResultColumn28()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakPowerTimeNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn29())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakPowerTimeNull()
            Me(Me._resultsTable.ResultColumn29()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeakForceTimeNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn30())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeakForceTimeNull()
            Me(Me._resultsTable.ResultColumn30()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me._resultsTable.ResultColumn31())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNotesNull()
            Me(Me._resultsTable.ResultColumn31()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDataResultsRows() As DataResultsRow()
            If (Me.Table.ChildRelations(StringTable.Lookup(-1736412653)) Is Nothing) Then
                Return New DataResultsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(StringTable.Lookup(-1736412653))),DataResultsRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class StagesRow
        Inherits Global.System.Data.DataRow
        
        Private _stagesTable As StagesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._stagesTable = CType(Me.Table,StagesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StagesTag() As Integer
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetWorkoutIdColumn()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte StagesTag in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetWorkoutIdColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StageNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetStepIndexColumn()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte StageNumber in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetStepIndexColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lngTime() As Integer
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetRepsColumn()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte lngTime in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetRepsColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sngSpeed() As Single
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetWeightColumn()),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte sngSpeed in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetWeightColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sngDistance() As Single
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetDistanceColumn()),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte sngDistance in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetDistanceColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lngLoad() As Integer
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetDurationColumn()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte lngLoad in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetDurationColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Instruction() As String
            Get
                Try 
                    Return CType(Me(Me._stagesTable.GetStageNameColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Instruction in Tabelle Stages ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._stagesTable.GetStageNameColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DumbKey() As Integer
            Get
                Return CType(Me(Me._stagesTable.GetStageIdColumn()),Integer)
            End Get
            Set
                Me(Me._stagesTable.GetStageIdColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkoutsRow() As WorkoutsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(StringTable.Lookup(-1736419806))),WorkoutsRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(StringTable.Lookup(-1736419806)))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStagesTagNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetWorkoutIdColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStagesTagNull()
            Me(Me._stagesTable.GetWorkoutIdColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStageNumberNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetStepIndexColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStageNumberNull()
            Me(Me._stagesTable.GetStepIndexColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslngTimeNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetRepsColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlngTimeNull()
            Me(Me._stagesTable.GetRepsColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssngSpeedNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetWeightColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsngSpeedNull()
            Me(Me._stagesTable.GetWeightColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssngDistanceNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetDistanceColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsngDistanceNull()
            Me(Me._stagesTable.GetDistanceColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslngLoadNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetDurationColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlngLoadNull()
            Me(Me._stagesTable.GetDurationColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInstructionNull() As Boolean
            Return Me.IsNull(Me._stagesTable.GetStageNameColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInstructionNull()
            Me(Me._stagesTable.GetStageNameColumn()) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class UsersRow
        Inherits Global.System.Data.DataRow
        
        Private _usersTable As UsersDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._usersTable = CType(Me.Table,UsersDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsersID() As Integer
            Get
                Return CType(Me(Me._usersTable.GetUserIdColumn()),Integer)
            End Get
            Set
                Me(Me._usersTable.GetUserIdColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdentificationNumber() As String
            Get
                If Me.IsIdentificationNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me._usersTable.GetUsernameColumn()),String)
                End If
            End Get
            Set
                Me(Me._usersTable.GetUsernameColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastName() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetEmailColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte LastName in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetEmailColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FirstName() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetPasswordHashColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte FirstName in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetPasswordHashColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserId() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetFirstNameColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte UserId in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetFirstNameColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Password() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetLastNameColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Password in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetLastNameColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weight() As Integer
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetAgeColumn()),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Weight in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetAgeColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Height() As Double
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetWeightColumn()),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Height in Tabelle Users ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetWeightColumn()) = value
            End Set
        End Property
        
    End Class
    
End Class
