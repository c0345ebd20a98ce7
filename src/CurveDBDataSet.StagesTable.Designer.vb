Option Strict Off
Option Explicit On

Partial Public NotInheritable Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class StagesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _workoutIdColumn As Global.System.Data.DataColumn
        
        Private _stepIndexColumn As Global.System.Data.DataColumn
        
        Private _repsColumn As Global.System.Data.DataColumn
        
        Private _weightColumn As Global.System.Data.DataColumn
        
        Private _distanceColumn As Global.System.Data.DataColumn
        
        Private _durationColumn As Global.System.Data.DataColumn
        
        Private _stageNameColumn As Global.System.Data.DataColumn
        
        Private _stageIdColumn As Global.System.Data.DataColumn
        
        Private _rowChangingHandler As RowChangeEventHandler
        
        Private _rowChangedHandler As RowChangeEventHandler
        
        Private _rowDeletingHandler As RowChangeEventHandler
        
        Private _rowDeletedHandler As RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736414285)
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
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal [context] As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, [context])
            Me.InitVars
        End Sub
        
        Public Function GetWorkoutIdColumn() As Global.System.Data.DataColumn
            Return Me._workoutIdColumn
        End Function
        
        Public Function GetStepIndexColumn() As Global.System.Data.DataColumn
            Return Me._stepIndexColumn
        End Function
        
        Public Function GetRepsColumn() As Global.System.Data.DataColumn
            Return Me._repsColumn
        End Function
        
        Public Function GetWeightColumn() As Global.System.Data.DataColumn
            Return Me._weightColumn
        End Function
        
        Public Function GetDistanceColumn() As Global.System.Data.DataColumn
            Return Me._distanceColumn
        End Function
        
        Public Function GetDurationColumn() As Global.System.Data.DataColumn
            Return Me._durationColumn
        End Function
        
        Public Function GetStageNameColumn() As Global.System.Data.DataColumn
            Return Me._stageNameColumn
        End Function
        
        Public Function GetStageIdColumn() As Global.System.Data.DataColumn
            Return Me._stageIdColumn
        End Function
        
        Public Function GetRowCount() As Integer
            Return Me.Rows.Count
        End Function
        
        Public Function GetStagesRow(ByVal index As Integer) As StagesRow
            Return CType(Me.Rows(index),StagesRow)
        End Function
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChangingHandler(ByVal handler As RowChangeEventHandler)
            Me._rowChangingHandler = CType(Global.System.Delegate.Combine(Me._rowChangingHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChangingHandler(ByVal handler As RowChangeEventHandler)
            Me._rowChangingHandler = CType(Global.System.Delegate.Remove(Me._rowChangingHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChangedHandler(ByVal handler As RowChangeEventHandler)
            Me._rowChangedHandler = CType(Global.System.Delegate.Combine(Me._rowChangedHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChangedHandler(ByVal handler As RowChangeEventHandler)
            Me._rowChangedHandler = CType(Global.System.Delegate.Remove(Me._rowChangedHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeletingHandler(ByVal handler As RowChangeEventHandler)
            Me._rowDeletingHandler = CType(Global.System.Delegate.Combine(Me._rowDeletingHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeletingHandler(ByVal handler As RowChangeEventHandler)
            Me._rowDeletingHandler = CType(Global.System.Delegate.Remove(Me._rowDeletingHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeletedHandler(ByVal handler As RowChangeEventHandler)
            Me._rowDeletedHandler = CType(Global.System.Delegate.Combine(Me._rowDeletedHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeletedHandler(ByVal handler As RowChangeEventHandler)
            Me._rowDeletedHandler = CType(Global.System.Delegate.Remove(Me._rowDeletedHandler, handler),RowChangeEventHandler)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddStagesRow(ByVal row As StagesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddStagesRow(ByVal parentWorkoutsRow As WorkoutsRow, ByVal stepIndex As Integer, ByVal reps As Integer, ByVal weight As Single, ByVal distance As Single, ByVal duration As Integer, ByVal stageName As String) As StagesRow
            Dim rowStagesRow As StagesRow = CType(Me.NewRow,StagesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, stepIndex, reps, weight, distance, duration, stageName, Nothing}
            If (Not (parentWorkoutsRow) Is Nothing) Then
                columnValuesArray(0) = parentWorkoutsRow(0)
            End If
            rowStagesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowStagesRow)
            Return rowStagesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindById(ByVal id As Integer) As StagesRow
            Return CType(Me.Rows.Find(New Object() {id}),StagesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As StagesDataTable = CType(MyBase.Clone,StagesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New StagesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._workoutIdColumn = MyBase.Columns(StringTable.Lookup(-1736414330))
            Me._stepIndexColumn = MyBase.Columns(StringTable.Lookup(-1736414314))
            Me._repsColumn = MyBase.Columns(StringTable.Lookup(-1736420252))
            Me._weightColumn = MyBase.Columns(StringTable.Lookup(-1736420234))
            Me._distanceColumn = MyBase.Columns(StringTable.Lookup(-1736420281))
            Me._durationColumn = MyBase.Columns(StringTable.Lookup(-1736420267))
            Me._stageNameColumn = MyBase.Columns(StringTable.Lookup(-1736420313))
            Me._stageIdColumn = MyBase.Columns(StringTable.Lookup(-1736411727))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._workoutIdColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736414330), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._workoutIdColumn)
            Me._stepIndexColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736414314), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._stepIndexColumn)
            Me._repsColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736420252), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._repsColumn)
            Me._weightColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736420234), GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._weightColumn)
            Me._distanceColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736420281), GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._distanceColumn)
            Me._durationColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736420267), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._durationColumn)
            Me._stageNameColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736420313), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._stageNameColumn)
            Me._stageIdColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736411727), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._stageIdColumn)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.Lookup(-1736411773), New Global.System.Data.DataColumn() {Me._stageIdColumn}, true))
            Me._stageNameColumn.MaxLength = 50
            Me._stageIdColumn.AutoIncrement = true
            Me._stageIdColumn.AutoIncrementSeed = 1
            Me._stageIdColumn.AllowDBNull = false
            Me._stageIdColumn.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewStagesRow() As StagesRow
            Return CType(Me.NewRow,StagesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New StagesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(StagesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._rowChangedHandler) Is Nothing) Then
                Dim handler As RowChangeEventHandler = Me._rowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New ItemRowChangeEvent(CType(e.Row,StagesRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._rowChangingHandler) Is Nothing) Then
                Dim handler As RowChangeEventHandler = Me._rowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New ItemRowChangeEvent(CType(e.Row,StagesRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._rowDeletedHandler) Is Nothing) Then
                Dim handler As RowChangeEventHandler = Me._rowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New ItemRowChangeEvent(CType(e.Row,StagesRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._rowDeletingHandler) Is Nothing) Then
                Dim handler As RowChangeEventHandler = Me._rowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New ItemRowChangeEvent(CType(e.Row,StagesRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveStagesRow(ByVal row As StagesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CurveDBDataSet = New CurveDBDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = StringTable.Lookup(-1736411759)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = StringTable.Lookup(-1736411526)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = StringTable.Lookup(-1736411606)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = StringTable.Lookup(-1736411590)
            attribute2.FixedValue = StringTable.Lookup(-1736420299)
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class ItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private _stagesRow As StagesRow
        
        Private _action As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal changedRow As StagesRow, ByVal rowAction As Global.System.Data.DataRowAction)
            MyBase.New
            Me._stagesRow = changedRow
            Me._action = rowAction
        End Sub
        
        Public Function Row() As StagesRow
            Return Me._stagesRow
        End Function
        
        Public Function Action() As Global.System.Data.DataRowAction
            Return Me._action
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public NotInheritable Class UsersDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _userIdColumn As Global.System.Data.DataColumn
        
        Private _usernameColumn As Global.System.Data.DataColumn
        
        Private _emailColumn As Global.System.Data.DataColumn
        
        Private _passwordHashColumn As Global.System.Data.DataColumn
        
        Private _firstNameColumn As Global.System.Data.DataColumn
        
        Private _lastNameColumn As Global.System.Data.DataColumn
        
        Private _ageColumn As Global.System.Data.DataColumn
        
        Private _weightColumn As Global.System.Data.DataColumn
        
        Private _phoneColumn As Global.System.Data.DataColumn
        
        Private _addressColumn As Global.System.Data.DataColumn
        
        Private _cityColumn As Global.System.Data.DataColumn
        
        Private _countryColumn As Global.System.Data.DataColumn
        
        Private _postCodeColumn As Global.System.Data.DataColumn
        
        Private _occupationColumn As Global.System.Data.DataColumn
        
        Private _genderColumn As Global.System.Data.DataColumn
        
        Private _heightColumn As Global.System.Data.DataColumn
        
        Private _goalColumn As Global.System.Data.DataColumn
        
        Private _notesColumn As Global.System.Data.DataColumn
        
        Private _dietColumn As Global.System.Data.DataColumn
        
        Private _injuriesColumn As Global.System.Data.DataColumn
        
        Private _preferencesColumn As Global.System.Data.DataColumn
        
        Private _commentsColumn As Global.System.Data.DataColumn
        
        Private _rowChangingHandler As RowDeletingEventHandler
        
        Private _rowChangedHandler As RowDeletingEventHandler
        
        Private _rowDeletingHandler As RowDeletingEventHandler
        
        Private _rowDeletedHandler As RowDeletingEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736419779)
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
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal [context] As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, [context])
            Me.InitVars
        End Sub
        
        Public Function GetUserIdColumn() As Global.System.Data.DataColumn
            Return Me._userIdColumn
        End Function
        
        Public Function GetUsernameColumn() As Global.System.Data.DataColumn
            Return Me._usernameColumn
        End Function
        
        Public Function GetEmailColumn() As Global.System.Data.DataColumn
            Return Me._emailColumn
        End Function
        
        Public Function GetPasswordHashColumn() As Global.System.Data.DataColumn
            Return Me._passwordHashColumn
        End Function
        
        Public Function GetFirstNameColumn() As Global.System.Data.DataColumn
            Return Me._firstNameColumn
        End Function
        
        Public Function GetLastNameColumn() As Global.System.Data.DataColumn
            Return Me._lastNameColumn
        End Function
        
        Public Function GetAgeColumn() As Global.System.Data.DataColumn
            Return Me._ageColumn
        End Function
        
        Public Function GetWeightColumn() As Global.System.Data.DataColumn
            Return Me._weightColumn
        End Function
        
        Public Function GetPhoneColumn() As Global.System.Data.DataColumn
            Return Me._phoneColumn
        End Function
        
        Public Function GetAddressColumn() As Global.System.Data.DataColumn
            Return Me._addressColumn
        End Function
        
        Public Function GetCityColumn() As Global.System.Data.DataColumn
            Return Me._cityColumn
        End Function
        
        Public Function GetCountryColumn() As Global.System.Data.DataColumn
            Return Me._countryColumn
        End Function
        
        Public Function GetPostCodeColumn() As Global.System.Data.DataColumn
            Return Me._postCodeColumn
        End Function
        
        Public Function GetOccupationColumn() As Global.System.Data.DataColumn
            Return Me._occupationColumn
        End Function
        
        Public Function GetGenderColumn() As Global.System.Data.DataColumn
            Return Me._genderColumn
        End Function
        
        Public Function GetHeightColumn() As Global.System.Data.DataColumn
            Return Me._heightColumn
        End Function
        
        Public Function GetGoalColumn() As Global.System.Data.DataColumn
            Return Me._goalColumn
        End Function
        
        Public Function GetNotesColumn() As Global.System.Data.DataColumn
            Return Me._notesColumn
        End Function
        
        Public Function GetDietColumn() As Global.System.Data.DataColumn
            Return Me._dietColumn
        End Function
        
        Public Function GetInjuriesColumn() As Global.System.Data.DataColumn
            Return Me._injuriesColumn
        End Function
        
        Public Function GetPreferencesColumn() As Global.System.Data.DataColumn
            Return Me._preferencesColumn
        End Function
        
        Public Function GetCommentsColumn() As Global.System.Data.DataColumn
            Return Me._commentsColumn
        End Function
        
        Public Function GetRowCount() As Integer
            Return Me.Rows.Count
        End Function
        
        Public Function GetUsersRow(ByVal index As Integer) As UsersRow
            Return CType(Me.Rows(index),UsersRow)
        End Function
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChangingHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowChangingHandler = CType(Global.System.Delegate.Combine(Me._rowChangingHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChangingHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowChangingHandler = CType(Global.System.Delegate.Remove(Me._rowChangingHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChangedHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowChangedHandler = CType(Global.System.Delegate.Combine(Me._rowChangedHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChangedHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowChangedHandler = CType(Global.System.Delegate.Remove(Me._rowChangedHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeletingHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowDeletingHandler = CType(Global.System.Delegate.Combine(Me._rowDeletingHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeletingHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowDeletingHandler = CType(Global.System.Delegate.Remove(Me._rowDeletingHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeletedHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowDeletedHandler = CType(Global.System.Delegate.Combine(Me._rowDeletedHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeletedHandler(ByVal handler As RowDeletingEventHandler)
            Me._rowDeletedHandler = CType(Global.System.Delegate.Remove(Me._rowDeletedHandler, handler),RowDeletingEventHandler)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddUsersRow(ByVal row As UsersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddUsersRow(ByVal username As String, ByVal email As String, ByVal passwordHash As String, ByVal firstName As String, ByVal lastName As String, ByVal age As Integer, ByVal weight As Double, ByVal phone As String, ByVal address As String, ByVal city As String, ByVal country As String, ByVal postCode As String, ByVal occupation As String, ByVal gender As String, ByVal height As String, ByVal goal As String, ByVal notes As String, ByVal diet As String, ByVal injuries As String, ByVal preferences As String, ByVal comments As String) As UsersRow
            Dim rowUsersRow As UsersRow = CType(Me.NewRow,UsersRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, username, email, passwordHash, firstName, lastName, age, weight, phone, address, city, country, postCode, occupation, gender, height, goal, notes, diet, injuries, preferences, comments}
            rowUsersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUsersRow)
            Return rowUsersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindById(ByVal id As Integer) As UsersRow
            Return CType(Me.Rows.Find(New Object() {id}),UsersRow)
        End Function
        
        Public Function FindByUsersID(ByVal id As Integer) As UsersRow
            Return Me.FindById(id)
        End Function
        
        Public Function IfLoggedInUserSelectedReturnUserName(ByVal id As Integer) As UsersRow
            Return Me.FindById(id)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone,UsersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New UsersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._userIdColumn = MyBase.Columns(StringTable.Lookup(-1736412449))
            Me._usernameColumn = MyBase.Columns(StringTable.Lookup(-1736419839))
            Me._emailColumn = MyBase.Columns(StringTable.Lookup(-1736419610))
            Me._passwordHashColumn = MyBase.Columns(StringTable.Lookup(-1736419593))
            Me._firstNameColumn = MyBase.Columns(StringTable.Lookup(-1736419641))
            Me._lastNameColumn = MyBase.Columns(StringTable.Lookup(-1736419638))
            Me._ageColumn = MyBase.Columns(StringTable.Lookup(-1736416563))
            Me._weightColumn = MyBase.Columns(StringTable.Lookup(-1736419621))
            Me._phoneColumn = MyBase.Columns(StringTable.Lookup(-1736419666))
            Me._addressColumn = MyBase.Columns(StringTable.Lookup(-1736419652))
            Me._cityColumn = MyBase.Columns(StringTable.Lookup(-1736419710))
            Me._countryColumn = MyBase.Columns(StringTable.Lookup(-1736419696))
            Me._postCodeColumn = MyBase.Columns(StringTable.Lookup(-1736419475))
            Me._occupationColumn = MyBase.Columns(StringTable.Lookup(-1736419472))
            Me._genderColumn = MyBase.Columns(StringTable.Lookup(-1736419518))
            Me._heightColumn = MyBase.Columns(StringTable.Lookup(-1736419497))
            Me._goalColumn = MyBase.Columns(StringTable.Lookup(-1736419493))
            Me._notesColumn = MyBase.Columns(StringTable.Lookup(-1736419539))
            Me._dietColumn = MyBase.Columns(StringTable.Lookup(-1736419522))
            Me._injuriesColumn = MyBase.Columns(StringTable.Lookup(-1736419583))
            Me._preferencesColumn = MyBase.Columns(StringTable.Lookup(-1736419567))
            Me._commentsColumn = MyBase.Columns(StringTable.Lookup(-1736419359))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._userIdColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736412449), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._userIdColumn)
            Me._usernameColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419839), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._usernameColumn)
            Me._emailColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419610), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._emailColumn)
            Me._passwordHashColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419593), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._passwordHashColumn)
            Me._firstNameColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419641), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._firstNameColumn)
            Me._lastNameColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419638), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._lastNameColumn)
            Me._ageColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416563), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._ageColumn)
            Me._weightColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419621), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._weightColumn)
            Me._phoneColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419666), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._phoneColumn)
            Me._addressColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419652), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._addressColumn)
            Me._cityColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419710), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._cityColumn)
            Me._countryColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419696), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._countryColumn)
            Me._postCodeColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419475), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._postCodeColumn)
            Me._occupationColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419472), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._occupationColumn)
            Me._genderColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419518), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._genderColumn)
            Me._heightColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419497), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._heightColumn)
            Me._goalColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419493), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._goalColumn)
            Me._notesColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419539), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._notesColumn)
            Me._dietColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419522), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._dietColumn)
            Me._injuriesColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419583), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._injuriesColumn)
            Me._preferencesColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419567), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._preferencesColumn)
            Me._commentsColumn = New Global.System.Data.DataColumn(StringTable.Lookup(-1736419359), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._commentsColumn)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.Lookup(-1736411773), New Global.System.Data.DataColumn() {Me._userIdColumn}, true))
            Me._userIdColumn.AutoIncrement = true
            Me._userIdColumn.AutoIncrementSeed = 1
            Me._userIdColumn.AllowDBNull = false
            Me._userIdColumn.Unique = true
            Me._emailColumn.MaxLength = 50
            Me._passwordHashColumn.MaxLength = 50
            Me._firstNameColumn.MaxLength = 50
            Me._lastNameColumn.MaxLength = 50
            Me._phoneColumn.MaxLength = 50
            Me._addressColumn.MaxLength = 50
            Me._cityColumn.MaxLength = 50
            Me._countryColumn.MaxLength = 50
            Me._postCodeColumn.MaxLength = 50
            Me._occupationColumn.MaxLength = 50
            Me._genderColumn.MaxLength = 50
            Me._heightColumn.MaxLength = 50
            Me._goalColumn.MaxLength = 50
            Me._notesColumn.MaxLength = 50
            Me._dietColumn.MaxLength = 50
            Me._injuriesColumn.MaxLength = 50
            Me._preferencesColumn.MaxLength = 50
            Me._commentsColumn.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewUsersRow() As UsersRow
            Return CType(Me.NewRow,UsersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UsersRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(UsersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._rowChangedHandler) Is Nothing) Then
                Dim handler As RowDeletingEventHandler = Me._rowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New UsersRowChangeEvent(CType(e.Row,UsersRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._rowChangingHandler) Is Nothing) Then
                Dim handler As RowDeletingEventHandler = Me._rowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New UsersRowChangeEvent(CType(e.Row,UsersRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._rowDeletedHandler) Is Nothing) Then
                Dim handler As RowDeletingEventHandler = Me._rowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New UsersRowChangeEvent(CType(e.Row,UsersRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._rowDeletingHandler) Is Nothing) Then
                Dim handler As RowDeletingEventHandler = Me._rowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New UsersRowChangeEvent(CType(e.Row,UsersRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveUsersRow(ByVal row As UsersRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
