Option Strict Off
Option Explicit On

Partial Public NotInheritable Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public NotInheritable Class UsersDataTable
        Inherits Global.System.Data.DataTable
        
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
            any2.Namespace = "http://www.w3.org/2001/XMLSchema"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = StringTable.Lookup(-1736419343)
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
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class UsersRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private _usersRow As UsersRow
        
        Private _rowAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As UsersRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._usersRow = row
            Me._rowAction = action
        End Sub
        
        Public Function GetRow() As UsersRow
            Return Me._usersRow
        End Function
        
        Public Function GetAction() As Global.System.Data.DataRowAction
            Return Me._rowAction
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public NotInheritable Class WorkoutsDataTable
        Inherits Global.System.Data.DataTable
        
        Implements Global.System.Collections.IEnumerable
        
        Private _workoutIdColumn As Global.System.Data.DataColumn
        
        Private _textColumnOne As Global.System.Data.DataColumn
        
        Private _textColumnTwo As Global.System.Data.DataColumn
        
        Private _textColumnThree As Global.System.Data.DataColumn
        
        Private _textColumnFour As Global.System.Data.DataColumn
        
        Private _textColumnFive As Global.System.Data.DataColumn
        
        Private _textColumnSix As Global.System.Data.DataColumn
        
        Private _textColumnSeven As Global.System.Data.DataColumn
        
        Private _textColumnEight As Global.System.Data.DataColumn
        
        Private _textColumnNine As Global.System.Data.DataColumn
        
        Private _textColumnTen As Global.System.Data.DataColumn
        
        Private _textColumnEleven As Global.System.Data.DataColumn
        
        Private _textColumnTwelve As Global.System.Data.DataColumn
        
        Private _textColumnThirteen As Global.System.Data.DataColumn
        
        Private _rowChangingHandlers As RowChangingEventHandler
        
        Private _rowChangedHandlers As RowChangingEventHandler
        
        Private _rowDeletingHandlers As RowChangingEventHandler
        
        Private _rowDeletedHandlers As RowChangingEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736418130)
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
        
        Public Function GetWorkoutIdColumn() As Global.System.Data.DataColumn
            Return Me._workoutIdColumn
        End Function
        
        Public Function GetTextColumnOne() As Global.System.Data.DataColumn
            Return Me._textColumnOne
        End Function
        
        Public Function GetTextColumnTwo() As Global.System.Data.DataColumn
            Return Me._textColumnTwo
        End Function
        
        Public Function GetTextColumnThree() As Global.System.Data.DataColumn
            Return Me._textColumnThree
        End Function
        
        Public Function GetTextColumnFour() As Global.System.Data.DataColumn
            Return Me._textColumnFour
        End Function
        
        Public Function GetTextColumnFive() As Global.System.Data.DataColumn
            Return Me._textColumnFive
        End Function
        
        Public Function GetTextColumnSix() As Global.System.Data.DataColumn
            Return Me._textColumnSix
        End Function
        
        Public Function GetTextColumnSeven() As Global.System.Data.DataColumn
            Return Me._textColumnSeven
        End Function
        
        Public Function GetTextColumnEight() As Global.System.Data.DataColumn
            Return Me._textColumnEight
        End Function
        
        Public Function GetTextColumnNine() As Global.System.Data.DataColumn
            Return Me._textColumnNine
        End Function
        
        Public Function GetTextColumnTen() As Global.System.Data.DataColumn
            Return Me._textColumnTen
        End Function
        
        Public Function GetTextColumnEleven() As Global.System.Data.DataColumn
            Return Me._textColumnEleven
        End Function
        
        Public Function GetTextColumnTwelve() As Global.System.Data.DataColumn
            Return Me._textColumnTwelve
        End Function
        
        Public Function GetTextColumnThirteen() As Global.System.Data.DataColumn
            Return Me._textColumnThirteen
        End Function
        
        Public Function Count() As Integer
            Return Me.Rows.Count
        End Function
        
        Public Function GetWorkoutsRow(ByVal index As Integer) As WorkoutsRow
            Return CType(Me.Rows(index),WorkoutsRow)
        End Function
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChanging(ByVal handler As RowChangingEventHandler)
            Me._rowChangingHandlers = CType(Global.System.Delegate.Combine(Me._rowChangingHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChanging(ByVal handler As RowChangingEventHandler)
            Me._rowChangingHandlers = CType(Global.System.Delegate.Remove(Me._rowChangingHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowChanged(ByVal handler As RowChangingEventHandler)
            Me._rowChangedHandlers = CType(Global.System.Delegate.Combine(Me._rowChangedHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowChanged(ByVal handler As RowChangingEventHandler)
            Me._rowChangedHandlers = CType(Global.System.Delegate.Remove(Me._rowChangedHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeleting(ByVal handler As RowChangingEventHandler)
            Me._rowDeletingHandlers = CType(Global.System.Delegate.Combine(Me._rowDeletingHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeleting(ByVal handler As RowChangingEventHandler)
            Me._rowDeletingHandlers = CType(Global.System.Delegate.Remove(Me._rowDeletingHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub AddRowDeleted(ByVal handler As RowChangingEventHandler)
            Me._rowDeletedHandlers = CType(Global.System.Delegate.Combine(Me._rowDeletedHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>  _
        Public Sub RemoveRowDeleted(ByVal handler As RowChangingEventHandler)
            Me._rowDeletedHandlers = CType(Global.System.Delegate.Remove(Me._rowDeletedHandlers, handler),RowChangingEventHandler)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddRow(ByVal row As WorkoutsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddWorkoutsRow( _
                    ByVal textOne As String,  _
                    ByVal textTwo As String,  _
                    ByVal textThree As String,  _
                    ByVal textFour As String,  _
                    ByVal textFive As String,  _
                    ByVal textSix As String,  _
                    ByVal textSeven As String,  _
                    ByVal textEight As String,  _
                    ByVal textNine As String,  _
                    ByVal textTen As String,  _
                    ByVal textEleven As String,  _
                    ByVal textTwelve As String,  _
                    ByVal textThirteen As String) As WorkoutsRow
            Dim rowWorkoutsRow As WorkoutsRow = CType(Me.NewRow,WorkoutsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, textOne, textTwo, textThree, textFour, textFive, textSix, textSeven, textEight, textNine, textTen, textEleven, textTwelve, textThirteen}
            rowWorkoutsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowWorkoutsRow)
            Return rowWorkoutsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindById(ByVal workoutId As Integer) As WorkoutsRow
            Return CType(Me.Rows.Find(New Object() {workoutId}),WorkoutsRow)
        End Function
        
        Public Function FindByWorkoutsID(ByVal workoutId As Integer) As WorkoutsRow
            Return Me.FindById(workoutId)
        End Function
        
        Public Function FindByWorkoutID(ByVal workoutId As Integer) As WorkoutsRow
            Return Me.FindById(workoutId)
        End Function
        
        Public Function GetWorkoutsRowByWorkoutsID(ByVal workoutId As Integer) As WorkoutsRow
            Return Me.FindById(workoutId)
        End Function
        
        Public Function WorkoutsByGroupID(ByVal workoutId As Integer) As WorkoutsRow
            Return Me.FindById(workoutId)
        End Function
        
        Public Sub AddWorkoutsRow(ByVal row As WorkoutsRow)
            Me.AddRow(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As WorkoutsDataTable = CType(MyBase.Clone,WorkoutsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New WorkoutsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._workoutIdColumn = MyBase.Columns("WorkoutID")
            Me._textColumnOne = MyBase.Columns(StringTable.Lookup(-1736418113))
            Me._textColumnTwo = MyBase.Columns(StringTable.Lookup(-1736418163))
            Me._textColumnThree = MyBase.Columns(StringTable.Lookup(-1736418149))
            Me._textColumnFour = MyBase.Columns(StringTable.Lookup(-1736417944))
            Me._textColumnFive = MyBase.Columns(StringTable.Lookup(-1736416560))
            Me._textColumnSix = MyBase.Columns(StringTable.Lookup(-1736416583))
            Me._textColumnSeven = MyBase.Columns(StringTable.Lookup(-1736416632))
            Me._textColumnEight = MyBase.Columns(StringTable.Lookup(-1736416412))
            Me._textColumnNine = MyBase.Columns(StringTable.Lookup(-1736416445))
            Me._textColumnTen = MyBase.Columns(StringTable.Lookup(-1736416479))
            Me._textColumnEleven = MyBase.Columns(StringTable.Lookup(-1736416397))
            Me._textColumnTwelve = MyBase.Columns(StringTable.Lookup(-1736417977))
            Me._textColumnThirteen = MyBase.Columns(StringTable.Lookup(-1736416429))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._workoutIdColumn = New Global.System.Data.DataColumn("WorkoutID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._workoutIdColumn)
            Me._textColumnOne = New Global.System.Data.DataColumn(StringTable.Lookup(-1736418113), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnOne)
            Me._textColumnTwo = New Global.System.Data.DataColumn(StringTable.Lookup(-1736418163), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnTwo)
            Me._textColumnThree = New Global.System.Data.DataColumn(StringTable.Lookup(-1736418149), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnThree)
            Me._textColumnFour = New Global.System.Data.DataColumn(StringTable.Lookup(-1736417944), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnFour)
            Me._textColumnFive = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416560), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnFive)
            Me._textColumnSix = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416583), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnSix)
            Me._textColumnSeven = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416632), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnSeven)
            Me._textColumnEight = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416412), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnEight)
            Me._textColumnNine = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416445), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnNine)
            Me._textColumnTen = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416479), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnTen)
            Me._textColumnEleven = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416397), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnEleven)
            Me._textColumnTwelve = New Global.System.Data.DataColumn(StringTable.Lookup(-1736417977), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnTwelve)
            Me._textColumnThirteen = New Global.System.Data.DataColumn(StringTable.Lookup(-1736416429), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._textColumnThirteen)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me._workoutIdColumn}, true))
            Me._workoutIdColumn.AutoIncrement = true
            Me._workoutIdColumn.AutoIncrementSeed = 1
            Me._workoutIdColumn.AllowDBNull = false
            Me._workoutIdColumn.Unique = true
            Me._textColumnOne.MaxLength = 50
            Me._textColumnThree.MaxLength = 50
            Me._textColumnFour.MaxLength = 50
            Me._textColumnFive.MaxLength = 255
            Me._textColumnSix.MaxLength = 50
            Me._textColumnSeven.MaxLength = 50
            Me._textColumnEight.MaxLength = 50
            Me._textColumnNine.MaxLength = 50
            Me._textColumnTen.MaxLength = 50
            Me._textColumnEleven.MaxLength = 50
            Me._textColumnThirteen.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewWorkoutsRow() As WorkoutsRow
            Return CType(Me.NewRow,WorkoutsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WorkoutsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WorkoutsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            Dim handler As RowChangingEventHandler = Me._rowChangedHandlers
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New ItemRowChangingEvent(CType(e.Row,WorkoutsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            Dim handler As RowChangingEventHandler = Me._rowChangingHandlers
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New ItemRowChangingEvent(CType(e.Row,WorkoutsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            Dim handler As RowChangingEventHandler = Me._rowDeletedHandlers
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New ItemRowChangingEvent(CType(e.Row,WorkoutsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            Dim handler As RowChangingEventHandler = Me._rowDeletingHandlers
            If (Not (handler) Is Nothing) Then
                handler.Invoke(Me, New ItemRowChangingEvent(CType(e.Row,WorkoutsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveWorkoutsRow(ByVal row As WorkoutsRow)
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
            any2.Namespace = "http://www.w3.org/2001/XMLSchema"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "WorkoutsDataTable"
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
        
        Private Overloads Sub OnColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.GetTextColumnTwelve.ColumnName) Then
            End If
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class ItemRowChangingEvent
        Inherits Global.System.EventArgs
        
        Private _workoutsRow As WorkoutsRow
        
        Private _rowAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As WorkoutsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._workoutsRow = row
            Me._rowAction = action
        End Sub
        
        Public Function GetRow() As WorkoutsRow
            Return Me._workoutsRow
        End Function
        
        Public Function GetAction() As Global.System.Data.DataRowAction
            Return Me._rowAction
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DataResultsRow
        Inherits Global.System.Data.DataRow
        
        Private _dataResultsTable As DataResultsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._dataResultsTable = CType(Me.Table,DataResultsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataResultsID() As Long
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.DataResultsIDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataResultsID' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.DataResultsIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LoggedInUserID() As Long
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.LoggedInUserIDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LoggedInUserID' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.LoggedInUserIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.TimeColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Time' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Speed() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.SpeedColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Speed' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.SpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property METs() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.METsColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'METs' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.METsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TargetSpeed() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.TargetSpeedColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TargetSpeed' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.TargetSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HorzForce() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.HorzForceColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HorzForce' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.HorzForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VertForce() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.VertForceColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VertForce' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.VertForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Work() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.WorkColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Work' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.WorkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Power() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.PowerColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Power' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.PowerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Distance() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.DistanceColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Distance' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.DistanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pace() As Single
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.PaceColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pace' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.PaceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Brake() As Byte
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.BrakeColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Brake' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.BrakeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeartRate() As Byte
            Get
                Try 
                    Return CType(Me(Me._dataResultsTable.HeartRateColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeartRate' in table 'DataResults' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._dataResultsTable.HeartRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DumbKey() As Integer
            Get
                Return CType(Me(Me._dataResultsTable.DumbKeyColumn),Integer)
            End Get
            Set
                Me(Me._dataResultsTable.DumbKeyColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
