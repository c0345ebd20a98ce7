Option Strict Off
Option Explicit On

Partial Public NotInheritable Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public NotInheritable Class ReportsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public ReadOnly Property AutoIDColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property UserNameColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property DateTimeCompletedColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property CustomNameColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property DistanceTotalColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property TimeTotalColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property WorkTotalColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property AverageHeartRateColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property AverageSpeedColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property AveragePowerColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property AverageForceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakHeartRateColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakSpeedColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakPowerColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakForceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakHeartRateTimeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakSpeedTimeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakPowerTimeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PeakForceTimeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property NotesColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property HeaderPathColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property FooterPathColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property GraphColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName1Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName2Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName3Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName4Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName5Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName6Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName7Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName8Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName9Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitName10Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData1Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData2Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData3Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData4Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData5Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData6Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData7Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData8Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData9Column As Global.System.Data.DataColumn
        
        Public ReadOnly Property SplitData10Column As Global.System.Data.DataColumn
        
        Private _reportsRowChangingHandler As CurveDBDataSet.ReportsRowChangeEventHandler
        
        Private _reportsRowChangedHandler As CurveDBDataSet.ReportsRowChangeEventHandler
        
        Private _reportsRowDeletingHandler As CurveDBDataSet.ReportsRowChangeEventHandler
        
        Private _reportsRowDeletedHandler As CurveDBDataSet.ReportsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736412246)
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CurveDBDataSet.ReportsDataTable = CType(MyBase.Clone,CurveDBDataSet.ReportsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        '''<summary>Binds the column accessors; on a new table it first adds the columns.</summary>
        Friend Sub InitVars()
            Me._AutoIDColumn = CurveDBDataSet.AddColumn(Me, "AutoID", GetType(Integer))
            Me._UserNameColumn = CurveDBDataSet.AddColumn(Me, "UserName", GetType(String))
            Me._DateTimeCompletedColumn = CurveDBDataSet.AddColumn(Me, "DateTimeCompleted", GetType(String))
            Me._CustomNameColumn = CurveDBDataSet.AddColumn(Me, "CustomName", GetType(String))
            Me._DistanceTotalColumn = CurveDBDataSet.AddColumn(Me, "DistanceTotal", GetType(String))
            Me._TimeTotalColumn = CurveDBDataSet.AddColumn(Me, "TimeTotal", GetType(String))
            Me._WorkTotalColumn = CurveDBDataSet.AddColumn(Me, "WorkTotal", GetType(String))
            Me._AverageHeartRateColumn = CurveDBDataSet.AddColumn(Me, "AverageHeartRate", GetType(String))
            Me._AverageSpeedColumn = CurveDBDataSet.AddColumn(Me, "AverageSpeed", GetType(String))
            Me._AveragePowerColumn = CurveDBDataSet.AddColumn(Me, "AveragePower", GetType(String))
            Me._AverageForceColumn = CurveDBDataSet.AddColumn(Me, "AverageForce", GetType(String))
            Me._PeakHeartRateColumn = CurveDBDataSet.AddColumn(Me, "PeakHeartRate", GetType(String))
            Me._PeakSpeedColumn = CurveDBDataSet.AddColumn(Me, "PeakSpeed", GetType(String))
            Me._PeakPowerColumn = CurveDBDataSet.AddColumn(Me, "PeakPower", GetType(String))
            Me._PeakForceColumn = CurveDBDataSet.AddColumn(Me, "PeakForce", GetType(String))
            Me._PeakHeartRateTimeColumn = CurveDBDataSet.AddColumn(Me, "PeakHeartRateTime", GetType(String))
            Me._PeakSpeedTimeColumn = CurveDBDataSet.AddColumn(Me, "PeakSpeedTime", GetType(String))
            Me._PeakPowerTimeColumn = CurveDBDataSet.AddColumn(Me, "PeakPowerTime", GetType(String))
            Me._PeakForceTimeColumn = CurveDBDataSet.AddColumn(Me, "PeakForceTime", GetType(String))
            Me._NotesColumn = CurveDBDataSet.AddColumn(Me, "Notes", GetType(String))
            Me._HeaderPathColumn = CurveDBDataSet.AddColumn(Me, "HeaderPath", GetType(String))
            Me._FooterPathColumn = CurveDBDataSet.AddColumn(Me, "FooterPath", GetType(String))
            Me._GraphColumn = CurveDBDataSet.AddColumn(Me, "Graph", GetType(String))
            Me._SplitName1Column = CurveDBDataSet.AddColumn(Me, "SplitName1", GetType(String))
            Me._SplitName2Column = CurveDBDataSet.AddColumn(Me, "SplitName2", GetType(String))
            Me._SplitName3Column = CurveDBDataSet.AddColumn(Me, "SplitName3", GetType(String))
            Me._SplitName4Column = CurveDBDataSet.AddColumn(Me, "SplitName4", GetType(String))
            Me._SplitName5Column = CurveDBDataSet.AddColumn(Me, "SplitName5", GetType(String))
            Me._SplitName6Column = CurveDBDataSet.AddColumn(Me, "SplitName6", GetType(String))
            Me._SplitName7Column = CurveDBDataSet.AddColumn(Me, "SplitName7", GetType(String))
            Me._SplitName8Column = CurveDBDataSet.AddColumn(Me, "SplitName8", GetType(String))
            Me._SplitName9Column = CurveDBDataSet.AddColumn(Me, "SplitName9", GetType(String))
            Me._SplitName10Column = CurveDBDataSet.AddColumn(Me, "SplitName10", GetType(String))
            Me._SplitData1Column = CurveDBDataSet.AddColumn(Me, "SplitData1", GetType(String))
            Me._SplitData2Column = CurveDBDataSet.AddColumn(Me, "SplitData2", GetType(String))
            Me._SplitData3Column = CurveDBDataSet.AddColumn(Me, "SplitData3", GetType(String))
            Me._SplitData4Column = CurveDBDataSet.AddColumn(Me, "SplitData4", GetType(String))
            Me._SplitData5Column = CurveDBDataSet.AddColumn(Me, "SplitData5", GetType(String))
            Me._SplitData6Column = CurveDBDataSet.AddColumn(Me, "SplitData6", GetType(String))
            Me._SplitData7Column = CurveDBDataSet.AddColumn(Me, "SplitData7", GetType(String))
            Me._SplitData8Column = CurveDBDataSet.AddColumn(Me, "SplitData8", GetType(String))
            Me._SplitData9Column = CurveDBDataSet.AddColumn(Me, "SplitData9", GetType(String))
            Me._SplitData10Column = CurveDBDataSet.AddColumn(Me, "SplitData10", GetType(String))
        End Sub
        
        Private Sub InitClass()
            Me.InitVars
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me._AutoIDColumn}
            Me._AutoIDColumn.AutoIncrement = true
            Me._AutoIDColumn.AutoIncrementSeed = 1
        End Sub
        
        Public Function GetRow(ByVal index As Integer) As CurveDBDataSet.ReportsRow
            Return CType(Me.Rows(index),CurveDBDataSet.ReportsRow)
        End Function
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As CurveDBDataSet.ReportsRow
            Get
                Return Me.GetRow(index)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CurveDBDataSet.ReportsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CurveDBDataSet.ReportsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CurveDBDataSet.ReportsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._reportsRowChangedHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.ReportsRowChangeEventHandler = Me._reportsRowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.ReportsRowChangeEvent(CType(e.Row,CurveDBDataSet.ReportsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._reportsRowChangingHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.ReportsRowChangeEventHandler = Me._reportsRowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.ReportsRowChangeEvent(CType(e.Row,CurveDBDataSet.ReportsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._reportsRowDeletedHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.ReportsRowChangeEventHandler = Me._reportsRowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.ReportsRowChangeEvent(CType(e.Row,CurveDBDataSet.ReportsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._reportsRowDeletingHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.ReportsRowChangeEventHandler = Me._reportsRowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.ReportsRowChangeEvent(CType(e.Row,CurveDBDataSet.ReportsRow), e.Action))
                End If
            End If
        End Sub
        
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class ReportsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private _row As CurveDBDataSet.ReportsRow
        
        Private _action As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CurveDBDataSet.ReportsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._row = row
            Me._action = action
        End Sub
        
        Public Function Row() As CurveDBDataSet.ReportsRow
            Return Me._row
        End Function
        
        Public Function Action() As Global.System.Data.DataRowAction
            Return Me._action
        End Function
        
    End Class
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public NotInheritable Class ResultsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _resultColumn1 As Global.System.Data.DataColumn
        
        Private _resultColumn2 As Global.System.Data.DataColumn
        
        Private _resultColumn3 As Global.System.Data.DataColumn
        
        Private _resultColumn4 As Global.System.Data.DataColumn
        
        Private _resultColumn5 As Global.System.Data.DataColumn
        
        Private _resultColumn6 As Global.System.Data.DataColumn
        
        Private _resultColumn7 As Global.System.Data.DataColumn
        
        Private _resultColumn8 As Global.System.Data.DataColumn
        
        Private _resultColumn9 As Global.System.Data.DataColumn
        
        Private _resultColumn10 As Global.System.Data.DataColumn
        
        Private _resultColumn11 As Global.System.Data.DataColumn
        
        Private _resultColumn12 As Global.System.Data.DataColumn
        
        Private _resultColumn13 As Global.System.Data.DataColumn
        
        Private _resultColumn14 As Global.System.Data.DataColumn
        
        Private _resultColumn15 As Global.System.Data.DataColumn
        
        Private _resultColumn16 As Global.System.Data.DataColumn
        
        Private _resultColumn17 As Global.System.Data.DataColumn
        
        Private _resultColumn18 As Global.System.Data.DataColumn
        
        Private _resultColumn19 As Global.System.Data.DataColumn
        
        Private _resultColumn20 As Global.System.Data.DataColumn
        
        Private _resultColumn21 As Global.System.Data.DataColumn
        
        Private _resultColumn22 As Global.System.Data.DataColumn
        
        Private _resultColumn23 As Global.System.Data.DataColumn
        
        Private _resultColumn24 As Global.System.Data.DataColumn
        
        Private _resultColumn25 As Global.System.Data.DataColumn
        
        Private _resultColumn26 As Global.System.Data.DataColumn
        
        Private _resultColumn27 As Global.System.Data.DataColumn
        
        Private _resultColumn28 As Global.System.Data.DataColumn
        
        Private _resultColumn29 As Global.System.Data.DataColumn
        
        Private _resultColumn30 As Global.System.Data.DataColumn
        
        Private _resultColumn31 As Global.System.Data.DataColumn
        
        Private _resultsRowChangingHandler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler
        
        Private _resultsRowChangedHandler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler
        
        Private _resultsRowDeletingHandler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler
        
        Private _resultsRowDeletedHandler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736416738)
            Me.BeginInit
            Me.CreateColumns
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.BindColumns
        End Sub
        
        Public Function ResultColumn1() As Global.System.Data.DataColumn
            Return Me._resultColumn1
        End Function
        
        Public Function ResultColumn2() As Global.System.Data.DataColumn
            Return Me._resultColumn2
        End Function
        
        Public Function ResultColumn3() As Global.System.Data.DataColumn
            Return Me._resultColumn3
        End Function
        
        Public Function ResultColumn4() As Global.System.Data.DataColumn
            Return Me._resultColumn4
        End Function
        
        Public Function ResultColumn5() As Global.System.Data.DataColumn
            Return Me._resultColumn5
        End Function
        
        Public Function ResultColumn6() As Global.System.Data.DataColumn
            Return Me._resultColumn6
        End Function
        
        Public Function ResultColumn7() As Global.System.Data.DataColumn
            Return Me._resultColumn7
        End Function
        
        Public Function ResultColumn8() As Global.System.Data.DataColumn
            Return Me._resultColumn8
        End Function
        
        Public Function ResultColumn9() As Global.System.Data.DataColumn
            Return Me._resultColumn9
        End Function
        
        Public Function ResultColumn10() As Global.System.Data.DataColumn
            Return Me._resultColumn10
        End Function
        
        Public Function ResultColumn11() As Global.System.Data.DataColumn
            Return Me._resultColumn11
        End Function
        
        Public Function ResultColumn12() As Global.System.Data.DataColumn
            Return Me._resultColumn12
        End Function
        
        Public Function ResultColumn13() As Global.System.Data.DataColumn
            Return Me._resultColumn13
        End Function
        
        Public Function ResultColumn14() As Global.System.Data.DataColumn
            Return Me._resultColumn14
        End Function
        
        Public Function ResultColumn15() As Global.System.Data.DataColumn
            Return Me._resultColumn15
        End Function
        
        Public Function ResultColumn16() As Global.System.Data.DataColumn
            Return Me._resultColumn16
        End Function
        
        Public Function ResultColumn17() As Global.System.Data.DataColumn
            Return Me._resultColumn17
        End Function
        
        Public Function ResultColumn18() As Global.System.Data.DataColumn
            Return Me._resultColumn18
        End Function
        
        Public Function ResultColumn19() As Global.System.Data.DataColumn
            Return Me._resultColumn19
        End Function
        
        Public Function ResultColumn20() As Global.System.Data.DataColumn
            Return Me._resultColumn20
        End Function
        
        Public Function ResultColumn21() As Global.System.Data.DataColumn
            Return Me._resultColumn21
        End Function
        
        Public Function ResultColumn22() As Global.System.Data.DataColumn
            Return Me._resultColumn22
        End Function
        
        Public Function ResultColumn23() As Global.System.Data.DataColumn
            Return Me._resultColumn23
        End Function
        
        Public Function ResultColumn24() As Global.System.Data.DataColumn
            Return Me._resultColumn24
        End Function
        
        Public Function ResultColumn25() As Global.System.Data.DataColumn
            Return Me._resultColumn25
        End Function
        
        Public Function ResultColumn26() As Global.System.Data.DataColumn
            Return Me._resultColumn26
        End Function
        
        Public Function ResultColumn27() As Global.System.Data.DataColumn
            Return Me._resultColumn27
        End Function
        
        Public Function ResultColumn28() As Global.System.Data.DataColumn
            Return Me._resultColumn28
        End Function
        
        Public Function ResultColumn29() As Global.System.Data.DataColumn
            Return Me._resultColumn29
        End Function
        
        Public Function ResultColumn30() As Global.System.Data.DataColumn
            Return Me._resultColumn30
        End Function
        
        Public Function ResultColumn31() As Global.System.Data.DataColumn
            Return Me._resultColumn31
        End Function
        
        Public Function RowCount() As Integer
            Return Me.Rows.Count
        End Function
        
        Public Function GetResultsRowAt(ByVal index As Integer) As CurveDBDataSet.ResultsRow
            Return CType(Me.Rows(index),CurveDBDataSet.ResultsRow)
        End Function
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddResultsRowChanging(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowChangingHandler = CType(Global.System.Delegate.Combine(Me._resultsRowChangingHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveResultsRowChanging(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowChangingHandler = CType(Global.System.Delegate.Remove(Me._resultsRowChangingHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddResultsRowChanged(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowChangedHandler = CType(Global.System.Delegate.Combine(Me._resultsRowChangedHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveResultsRowChanged(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowChangedHandler = CType(Global.System.Delegate.Remove(Me._resultsRowChangedHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddResultsRowDeleting(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowDeletingHandler = CType(Global.System.Delegate.Combine(Me._resultsRowDeletingHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveResultsRowDeleting(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowDeletingHandler = CType(Global.System.Delegate.Remove(Me._resultsRowDeletingHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddResultsRowDeleted(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowDeletedHandler = CType(Global.System.Delegate.Combine(Me._resultsRowDeletedHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImplAttribute(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveResultsRowDeleted(ByVal handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
            Me._resultsRowDeletedHandler = CType(Global.System.Delegate.Remove(Me._resultsRowDeletedHandler, handler),CurveDBDataSet.RefUsersProgramsRowChangeEventHandler)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddResultsRow(ByVal row As CurveDBDataSet.ResultsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddResultsRow( _
                    ByVal usersRow As CurveDBDataSet.UsersRow,  _
                    ByVal value2 As String,  _
                    ByVal value3 As Integer,  _
                    ByVal value4 As String,  _
                    ByVal value5 As String,  _
                    ByVal value6 As String,  _
                    ByVal value7 As String,  _
                    ByVal value8 As String,  _
                    ByVal value9 As String,  _
                    ByVal value10 As String,  _
                    ByVal value11 As String,  _
                    ByVal value12 As String,  _
                    ByVal value13 As String,  _
                    ByVal value14 As String,  _
                    ByVal value15 As String,  _
                    ByVal value16 As String,  _
                    ByVal value17 As String,  _
                    ByVal value18 As String,  _
                    ByVal value19 As String,  _
                    ByVal value20 As String,  _
                    ByVal value21 As String,  _
                    ByVal value22 As String,  _
                    ByVal value23 As String,  _
                    ByVal value24 As String,  _
                    ByVal value25 As String,  _
                    ByVal value26 As String,  _
                    ByVal value27 As String,  _
                    ByVal value28 As String,  _
                    ByVal value29 As String,  _
                    ByVal value30 As String) As CurveDBDataSet.ResultsRow
            Dim rowResultsRow As CurveDBDataSet.ResultsRow = CType(Me.NewRow,CurveDBDataSet.ResultsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, value2, value3, value4, value5, value6, value7, value8, value9, value10, value11, value12, value13, value14, value15, value16, value17, value18, value19, value20, value21, value22, value23, value24, value25, value26, value27, value28, value29, value30}
            If (Not (usersRow) Is Nothing) Then
                columnValuesArray(0) = usersRow(0)
            End If
            rowResultsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowResultsRow)
            Return rowResultsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindResultsRow(ByVal id As Long) As CurveDBDataSet.ResultsRow
            Return CType(Me.Rows.Find(New Object() {id}),CurveDBDataSet.ResultsRow)
        End Function
        
        Public Function FindByResultID(ByVal id As Long) As CurveDBDataSet.ResultsRow
            Return Me.FindResultsRow(id)
        End Function
        
        Public Function FindByResultsID(ByVal id As Long) As CurveDBDataSet.ResultsRow
            Return Me.FindResultsRow(id)
        End Function
        
        Public Function FindByrun(ByVal id As Long) As CurveDBDataSet.ResultsRow
            Return Me.FindResultsRow(id)
        End Function
        
        Public Function GetMaxIDResults(ByVal id As Long) As CurveDBDataSet.ResultsRow
            Return Me.FindResultsRow(id)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CurveDBDataSet.ResultsDataTable = CType(MyBase.Clone,CurveDBDataSet.ResultsDataTable)
            cln.BindColumns
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CurveDBDataSet.ResultsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub BindColumns()
            Me._resultColumn1 = MyBase.Columns(StringTable.Lookup(-1736416544))
            Me._resultColumn2 = MyBase.Columns(StringTable.Lookup(-1736416528))
            Me._resultColumn3 = MyBase.Columns(StringTable.Lookup(-1736412273))
            Me._resultColumn4 = MyBase.Columns(StringTable.Lookup(-1736416563))
            Me._resultColumn5 = MyBase.Columns(StringTable.Lookup(-1736412272))
            Me._resultColumn6 = MyBase.Columns(StringTable.Lookup(-1736416560))
            Me._resultColumn7 = MyBase.Columns(StringTable.Lookup(-1736410008))
            Me._resultColumn8 = MyBase.Columns(StringTable.Lookup(-1736416594))
            Me._resultColumn9 = MyBase.Columns(StringTable.Lookup(-1736416583))
            Me._resultColumn10 = MyBase.Columns(StringTable.Lookup(-1736416632))
            Me._resultColumn11 = MyBase.Columns(StringTable.Lookup(-1736416412))
            Me._resultColumn12 = MyBase.Columns(StringTable.Lookup(-1736416397))
            Me._resultColumn13 = MyBase.Columns(StringTable.Lookup(-1736416445))
            Me._resultColumn14 = MyBase.Columns(StringTable.Lookup(-1736416429))
            Me._resultColumn15 = MyBase.Columns(StringTable.Lookup(-1736416479))
            Me._resultColumn16 = MyBase.Columns(StringTable.Lookup(-1736410041))
            Me._resultColumn17 = MyBase.Columns(StringTable.Lookup(-1736410029))
            Me._resultColumn18 = MyBase.Columns(StringTable.Lookup(-1736410077))
            Me._resultColumn19 = MyBase.Columns(StringTable.Lookup(-1736410061))
            Me._resultColumn20 = MyBase.Columns(StringTable.Lookup(-1736410100))
            Me._resultColumn21 = MyBase.Columns(StringTable.Lookup(-1736410087))
            Me._resultColumn22 = MyBase.Columns(StringTable.Lookup(-1736409866))
            Me._resultColumn23 = MyBase.Columns(StringTable.Lookup(-1736409917))
            Me._resultColumn24 = MyBase.Columns(StringTable.Lookup(-1736409889))
            Me._resultColumn25 = MyBase.Columns(StringTable.Lookup(-1736409937))
            Me._resultColumn26 = MyBase.Columns(StringTable.Lookup(-1736409921))
            Me._resultColumn27 = MyBase.Columns(StringTable.Lookup(-1736409969))
            Me._resultColumn28 = MyBase.Columns(StringTable.Lookup(-1736409753))
            Me._resultColumn29 = MyBase.Columns(StringTable.Lookup(-1736409741))
            Me._resultColumn30 = MyBase.Columns(StringTable.Lookup(-1736409777))
            Me._resultColumn31 = MyBase.Columns(StringTable.Lookup(-1736409765))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub CreateColumns()
            Me._resultColumn1 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416544), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn1)
            Me._resultColumn2 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416528), GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn2)
            Me._resultColumn3 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736412273), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn3)
            Me._resultColumn4 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416563), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn4)
            Me._resultColumn5 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736412272), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn5)
            Me._resultColumn6 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416560), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn6)
            Me._resultColumn7 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410008), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn7)
            Me._resultColumn8 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416594), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn8)
            Me._resultColumn9 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416583), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn9)
            Me._resultColumn10 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416632), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn10)
            Me._resultColumn11 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416412), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn11)
            Me._resultColumn12 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416397), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn12)
            Me._resultColumn13 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416445), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn13)
            Me._resultColumn14 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416429), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn14)
            Me._resultColumn15 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416479), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn15)
            Me._resultColumn16 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410041), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn16)
            Me._resultColumn17 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410029), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn17)
            Me._resultColumn18 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410077), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn18)
            Me._resultColumn19 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410061), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn19)
            Me._resultColumn20 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410100), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn20)
            Me._resultColumn21 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736410087), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn21)
            Me._resultColumn22 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409866), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn22)
            Me._resultColumn23 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409917), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn23)
            Me._resultColumn24 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409889), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn24)
            Me._resultColumn25 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409937), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn25)
            Me._resultColumn26 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409921), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn26)
            Me._resultColumn27 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409969), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn27)
            Me._resultColumn28 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409753), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn28)
            Me._resultColumn29 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409741), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn29)
            Me._resultColumn30 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409777), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn30)
            Me._resultColumn31 = New Global.System.Data.DataColumn(StringTable.Lookup(-1736409765), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._resultColumn31)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.Lookup(-1736411773), New Global.System.Data.DataColumn() {Me._resultColumn2}, true))
            Me._resultColumn2.AutoIncrement = true
            Me._resultColumn2.AutoIncrementSeed = 1
            Me._resultColumn2.AllowDBNull = false
            Me._resultColumn2.Unique = true
            Me._resultColumn3.MaxLength = 102
            Me._resultColumn5.MaxLength = 50
            Me._resultColumn6.MaxLength = 255
            Me._resultColumn7.MaxLength = 102
            Me._resultColumn8.MaxLength = 50
            Me._resultColumn9.MaxLength = 50
            Me._resultColumn10.MaxLength = 50
            Me._resultColumn11.MaxLength = 50
            Me._resultColumn13.MaxLength = 50
            Me._resultColumn15.MaxLength = 50
            Me._resultColumn16.MaxLength = 50
            Me._resultColumn17.MaxLength = 50
            Me._resultColumn18.MaxLength = 50
            Me._resultColumn19.MaxLength = 50
            Me._resultColumn20.MaxLength = 50
            Me._resultColumn21.MaxLength = 50
            Me._resultColumn22.MaxLength = 50
            Me._resultColumn23.MaxLength = 50
            Me._resultColumn24.MaxLength = 50
            Me._resultColumn25.MaxLength = 50
            Me._resultColumn26.MaxLength = 50
            Me._resultColumn27.MaxLength = 50
            Me._resultColumn28.MaxLength = 50
            Me._resultColumn29.MaxLength = 50
            Me._resultColumn30.MaxLength = 50
            Me._resultColumn31.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewResultsRow() As CurveDBDataSet.ResultsRow
            Return CType(Me.NewRow,CurveDBDataSet.ResultsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CurveDBDataSet.ResultsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CurveDBDataSet.ResultsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._resultsRowChangedHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler = Me._resultsRowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.RefUsersProgramsRowChangeEvent2(CType(e.Row,CurveDBDataSet.ResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._resultsRowChangingHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler = Me._resultsRowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.RefUsersProgramsRowChangeEvent2(CType(e.Row,CurveDBDataSet.ResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._resultsRowDeletedHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler = Me._resultsRowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.RefUsersProgramsRowChangeEvent2(CType(e.Row,CurveDBDataSet.ResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._resultsRowDeletingHandler) Is Nothing) Then
                Dim handler As CurveDBDataSet.RefUsersProgramsRowChangeEventHandler = Me._resultsRowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New CurveDBDataSet.RefUsersProgramsRowChangeEvent2(CType(e.Row,CurveDBDataSet.ResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveResultsRow(ByVal row As CurveDBDataSet.ResultsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As CurveDBDataSet = New CurveDBDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = StringTable.Lookup(-1736411759)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = StringTable.Lookup(-1736411526)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = StringTable.Lookup(-1736411606)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = StringTable.Lookup(-1736411590)
            attribute2.FixedValue = StringTable.Lookup(-1736416464)
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        
        Private Sub OnResultColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.ResultColumn8.ColumnName) Then
            End If
        End Sub
        
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class RefUsersProgramsRowChangeEvent2
        Inherits Global.System.EventArgs
        
        Private _row As CurveDBDataSet.ResultsRow
        
        Private _action As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CurveDBDataSet.ResultsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._row = row
            Me._action = action
        End Sub
        
        Public Function Row() As CurveDBDataSet.ResultsRow
            Return Me._row
        End Function
        
        Public Function Action() As Global.System.Data.DataRowAction
            Return Me._action
        End Function
        
    End Class
    
End Class
