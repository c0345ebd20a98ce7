Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("CurveDBDataSet")>  _
Partial Public NotInheritable Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Private _refUsersProgramsTable As RefUsersProgramsDataTable
    
    Private _reportsTable As ReportsDataTable
    
    Private _resultsTable As ResultsDataTable
    
    Private _stagesTable As StagesDataTable
    
    Private _usersTable As UsersDataTable
    
    Private _programsTable As WorkoutsDataTable
    
    Private _dataResultsTable As DataResultsDataTable
    
    Private _usersRefUsersProgramsRelation As Global.System.Data.DataRelation
    
    Private _programsRefUsersProgramsRelation As Global.System.Data.DataRelation
    
    Private _usersUserGroupsRelation As Global.System.Data.DataRelation
    
    Private _programsProgramOptionsRelation As Global.System.Data.DataRelation
    
    Private _userGroupsDataResultsRelation As Global.System.Data.DataRelation
    
    Private _schemaSerializationModeValue As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClasses
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnTablesCollectionChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.RefreshTablesFromFlag(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnTablesCollectionChanged
            AddHandler Me.GetTables().CollectionChanged, schemaChangedHandler1
            AddHandler Me.GetRelations().CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue(StringTable.Lookup(-1736419196), GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            Dim schemaReader As Global.System.Xml.XmlTextReader = New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema))
            schemaReader.DtdProcessing = Global.System.Xml.DtdProcessing.Prohibit
            ds.ReadXmlSchema(schemaReader)
            If (Not (ds.Tables(StringTable.Lookup(-1736412438))) Is Nothing) Then
                Me.Tables.Add(New RefUsersProgramsDataTable(ds.Tables(StringTable.Lookup(-1736412438))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736412246))) Is Nothing) Then
                Me.Tables.Add(New ReportsDataTable(ds.Tables(StringTable.Lookup(-1736412246))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736416738))) Is Nothing) Then
                Me.Tables.Add(New ResultsDataTable(ds.Tables(StringTable.Lookup(-1736416738))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736414285))) Is Nothing) Then
                Me.Tables.Add(New StagesDataTable(ds.Tables(StringTable.Lookup(-1736414285))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736419779))) Is Nothing) Then
                Me.Tables.Add(New UsersDataTable(ds.Tables(StringTable.Lookup(-1736419779))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736418130))) Is Nothing) Then
                Me.Tables.Add(New WorkoutsDataTable(ds.Tables(StringTable.Lookup(-1736418130))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736412003))) Is Nothing) Then
                Me.Tables.Add(New DataResultsDataTable(ds.Tables(StringTable.Lookup(-1736412003))))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.RefreshTables
        Else
            Dim schemaReader As Global.System.Xml.XmlTextReader = New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema))
            schemaReader.DtdProcessing = Global.System.Xml.DtdProcessing.Prohibit
            Me.ReadXmlSchema(schemaReader)
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnTablesCollectionChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.GetRelations().CollectionChanged, schemaChangedHandler
    End Sub
    
    Public Function GetRefUsersProgramsTable() As RefUsersProgramsDataTable
        Return Me._refUsersProgramsTable
    End Function
    
    Public Function GetReportsTable() As ReportsDataTable
        Return Me._reportsTable
    End Function
    
    Public Function GetResultsTable() As ResultsDataTable
        Return Me._resultsTable
    End Function
    
    Public Function GetStagesTable() As StagesDataTable
        Return Me._stagesTable
    End Function
    
    Public Function GetUsersTable() As UsersDataTable
        Return Me._usersTable
    End Function
    
    Public Function GetProgramsTable() As WorkoutsDataTable
        Return Me._programsTable
    End Function
    
    Public Function GetDataResultsTable() As DataResultsDataTable
        Return Me._dataResultsTable
    End Function
    
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationModeValue
        End Get
        Set
            Me._schemaSerializationModeValue = value
        End Set
    End Property
    
    Public Function GetTables() As Global.System.Data.DataTableCollection
        Return Me.Tables
    End Function
    
    Public Function GetRelations() As Global.System.Data.DataRelationCollection
        Return Me.Relations
    End Function
    
    '''<summary>The table's column of that name, added with that type when the table lacks it.</summary>
    Friend Shared Function AddColumn(ByVal table As Global.System.Data.DataTable, ByVal name As String, ByVal type As Global.System.Type) As Global.System.Data.DataColumn
        Return If(table.Columns(name), table.Columns.Add(name, type))
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClasses
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As CurveDBDataSet = CType(MyBase.Clone,CurveDBDataSet)
        cln.RefreshTables
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables(StringTable.Lookup(-1736412438))) Is Nothing) Then
                Me.Tables.Add(New RefUsersProgramsDataTable(ds.Tables(StringTable.Lookup(-1736412438))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736412246))) Is Nothing) Then
                Me.Tables.Add(New ReportsDataTable(ds.Tables(StringTable.Lookup(-1736412246))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736416738))) Is Nothing) Then
                Me.Tables.Add(New ResultsDataTable(ds.Tables(StringTable.Lookup(-1736416738))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736414285))) Is Nothing) Then
                Me.Tables.Add(New StagesDataTable(ds.Tables(StringTable.Lookup(-1736414285))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736419779))) Is Nothing) Then
                Me.Tables.Add(New UsersDataTable(ds.Tables(StringTable.Lookup(-1736419779))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736418130))) Is Nothing) Then
                Me.Tables.Add(New WorkoutsDataTable(ds.Tables(StringTable.Lookup(-1736418130))))
            End If
            If (Not (ds.Tables(StringTable.Lookup(-1736412003))) Is Nothing) Then
                Me.Tables.Add(New DataResultsDataTable(ds.Tables(StringTable.Lookup(-1736412003))))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.RefreshTables
        Else
            Me.ReadXml(reader)
            Me.RefreshTables
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub RefreshTables()
        Me.RefreshTablesFromFlag(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub RefreshTablesFromFlag(ByVal initTable As Boolean)
        Me._refUsersProgramsTable = CType(MyBase.Tables(StringTable.Lookup(-1736412438)),RefUsersProgramsDataTable)
        If (initTable = true) Then
            If (Not (Me._refUsersProgramsTable) Is Nothing) Then
                Me._refUsersProgramsTable.InitVars
            End If
        End If
        Me._reportsTable = CType(MyBase.Tables(StringTable.Lookup(-1736412246)),ReportsDataTable)
        If (initTable = true) Then
            If (Not (Me._reportsTable) Is Nothing) Then
                Me._reportsTable.InitVars
            End If
        End If
        Me._resultsTable = CType(MyBase.Tables(StringTable.Lookup(-1736416738)),ResultsDataTable)
        If (initTable = true) Then
            If (Not (Me._resultsTable) Is Nothing) Then
                Me._resultsTable.BindColumns
            End If
        End If
        Me._stagesTable = CType(MyBase.Tables(StringTable.Lookup(-1736414285)),StagesDataTable)
        If (initTable = true) Then
            If (Not (Me._stagesTable) Is Nothing) Then
                Me._stagesTable.InitVars
            End If
        End If
        Me._usersTable = CType(MyBase.Tables(StringTable.Lookup(-1736419779)),UsersDataTable)
        If (initTable = true) Then
            If (Not (Me._usersTable) Is Nothing) Then
                Me._usersTable.InitVars
            End If
        End If
        Me._programsTable = CType(MyBase.Tables(StringTable.Lookup(-1736418130)),WorkoutsDataTable)
        If (initTable = true) Then
            If (Not (Me._programsTable) Is Nothing) Then
                Me._programsTable.InitVars
            End If
        End If
        Me._dataResultsTable = CType(MyBase.Tables(StringTable.Lookup(-1736412003)),DataResultsDataTable)
        If (initTable = true) Then
            If (Not (Me._dataResultsTable) Is Nothing) Then
                Me._dataResultsTable.InitVars
            End If
        End If
        Me._usersRefUsersProgramsRelation = Me.GetRelations()(StringTable.Lookup(-1736412171))
        Me._programsRefUsersProgramsRelation = Me.GetRelations()(StringTable.Lookup(-1736412215))
        Me._usersUserGroupsRelation = Me.GetRelations()(StringTable.Lookup(-1736414298))
        Me._programsProgramOptionsRelation = Me.GetRelations()(StringTable.Lookup(-1736419806))
        Me._userGroupsDataResultsRelation = Me.GetRelations()(StringTable.Lookup(-1736412653))
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClasses()
        Me.DataSetName = StringTable.Lookup(-1736419180)
        Me.Prefix = ""
        Me.Namespace = StringTable.Lookup(-1736418961)
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me._refUsersProgramsTable = New RefUsersProgramsDataTable()
        MyBase.Tables.Add(Me._refUsersProgramsTable)
        Me._reportsTable = New ReportsDataTable()
        MyBase.Tables.Add(Me._reportsTable)
        Me._resultsTable = New ResultsDataTable()
        MyBase.Tables.Add(Me._resultsTable)
        Me._stagesTable = New StagesDataTable()
        MyBase.Tables.Add(Me._stagesTable)
        Me._usersTable = New UsersDataTable()
        MyBase.Tables.Add(Me._usersTable)
        Me._programsTable = New WorkoutsDataTable()
        MyBase.Tables.Add(Me._programsTable)
        Me._dataResultsTable = New DataResultsDataTable()
        MyBase.Tables.Add(Me._dataResultsTable)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint(StringTable.Lookup(-1736412171), New Global.System.Data.DataColumn() {Me._usersTable.GetUserIdColumn()}, New Global.System.Data.DataColumn() {Me._refUsersProgramsTable.GetUserIdColumn()})
        Me._refUsersProgramsTable.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.None
        fkc = New Global.System.Data.ForeignKeyConstraint(StringTable.Lookup(-1736412215), New Global.System.Data.DataColumn() {Me._programsTable.GetWorkoutIdColumn()}, New Global.System.Data.DataColumn() {Me._refUsersProgramsTable.GetProgramIdColumn()})
        Me._refUsersProgramsTable.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.None
        fkc = New Global.System.Data.ForeignKeyConstraint(StringTable.Lookup(-1736414298), New Global.System.Data.DataColumn() {Me._usersTable.GetUserIdColumn()}, New Global.System.Data.DataColumn() {Me._resultsTable.ResultColumn1()})
        Me._resultsTable.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.None
        fkc = New Global.System.Data.ForeignKeyConstraint(StringTable.Lookup(-1736419806), New Global.System.Data.DataColumn() {Me._programsTable.GetWorkoutIdColumn()}, New Global.System.Data.DataColumn() {Me._stagesTable.GetWorkoutIdColumn()})
        Me._stagesTable.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.None
        fkc = New Global.System.Data.ForeignKeyConstraint(StringTable.Lookup(-1736412653), New Global.System.Data.DataColumn() {Me._resultsTable.ResultColumn2()}, New Global.System.Data.DataColumn() {Me._dataResultsTable.GetUserGroupIdColumn()})
        Me._dataResultsTable.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.None
        Me._usersRefUsersProgramsRelation = New Global.System.Data.DataRelation(StringTable.Lookup(-1736412171), New Global.System.Data.DataColumn() {Me._usersTable.GetUserIdColumn()}, New Global.System.Data.DataColumn() {Me._refUsersProgramsTable.GetUserIdColumn()}, false)
        Me.GetRelations().Add(Me._usersRefUsersProgramsRelation)
        Me._programsRefUsersProgramsRelation = New Global.System.Data.DataRelation(StringTable.Lookup(-1736412215), New Global.System.Data.DataColumn() {Me._programsTable.GetWorkoutIdColumn()}, New Global.System.Data.DataColumn() {Me._refUsersProgramsTable.GetProgramIdColumn()}, false)
        Me.GetRelations().Add(Me._programsRefUsersProgramsRelation)
        Me._usersUserGroupsRelation = New Global.System.Data.DataRelation(StringTable.Lookup(-1736414298), New Global.System.Data.DataColumn() {Me._usersTable.GetUserIdColumn()}, New Global.System.Data.DataColumn() {Me._resultsTable.ResultColumn1()}, false)
        Me.GetRelations().Add(Me._usersUserGroupsRelation)
        Me._programsProgramOptionsRelation = New Global.System.Data.DataRelation(StringTable.Lookup(-1736419806), New Global.System.Data.DataColumn() {Me._programsTable.GetWorkoutIdColumn()}, New Global.System.Data.DataColumn() {Me._stagesTable.GetWorkoutIdColumn()}, false)
        Me.GetRelations().Add(Me._programsProgramOptionsRelation)
        Me._userGroupsDataResultsRelation = New Global.System.Data.DataRelation(StringTable.Lookup(-1736412653), New Global.System.Data.DataColumn() {Me._resultsTable.ResultColumn2()}, New Global.System.Data.DataColumn() {Me._dataResultsTable.GetUserGroupIdColumn()}, false)
        Me.GetRelations().Add(Me._userGroupsDataResultsRelation)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag4() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag5() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag6() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function IsFlag7() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub OnTablesCollectionChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.RefreshTables
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As CurveDBDataSet = New CurveDBDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.Reflection.DefaultMemberAttribute("Item"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public NotInheritable Class DataResultsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public ReadOnly Property DataResultsIDColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property LoggedInUserIDColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property TimeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property SpeedColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property METsColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property TargetSpeedColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property HorzForceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property VertForceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property WorkColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PowerColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property DistanceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property PaceColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property BrakeColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property HeartRateColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property DumbKeyColumn As Global.System.Data.DataColumn
        
        Private _rowChangingHandler As DataResultsRowChangeHandler
        
        Private _rowChangedHandler As DataResultsRowChangeHandler
        
        Private _rowDeletingHandler As DataResultsRowChangeHandler
        
        Private _rowDeletedHandler As DataResultsRowChangeHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736412003)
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
            Dim cln As DataResultsDataTable = CType(MyBase.Clone,DataResultsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        '''<summary>Binds the column accessors; on a new table it first adds the columns.</summary>
        Friend Sub InitVars()
            Me._DataResultsIDColumn = CurveDBDataSet.AddColumn(Me, "DataResultsID", GetType(Long))
            Me._LoggedInUserIDColumn = CurveDBDataSet.AddColumn(Me, "LoggedInUserID", GetType(Long))
            Me._TimeColumn = CurveDBDataSet.AddColumn(Me, "Time", GetType(Single))
            Me._SpeedColumn = CurveDBDataSet.AddColumn(Me, "Speed", GetType(Single))
            Me._METsColumn = CurveDBDataSet.AddColumn(Me, "METs", GetType(Single))
            Me._TargetSpeedColumn = CurveDBDataSet.AddColumn(Me, "TargetSpeed", GetType(Single))
            Me._HorzForceColumn = CurveDBDataSet.AddColumn(Me, "HorzForce", GetType(Single))
            Me._VertForceColumn = CurveDBDataSet.AddColumn(Me, "VertForce", GetType(Single))
            Me._WorkColumn = CurveDBDataSet.AddColumn(Me, "Work", GetType(Single))
            Me._PowerColumn = CurveDBDataSet.AddColumn(Me, "Power", GetType(Single))
            Me._DistanceColumn = CurveDBDataSet.AddColumn(Me, "Distance", GetType(Single))
            Me._PaceColumn = CurveDBDataSet.AddColumn(Me, "Pace", GetType(Single))
            Me._BrakeColumn = CurveDBDataSet.AddColumn(Me, "Brake", GetType(Byte))
            Me._HeartRateColumn = CurveDBDataSet.AddColumn(Me, "HeartRate", GetType(Byte))
            Me._DumbKeyColumn = CurveDBDataSet.AddColumn(Me, "DumbKey", GetType(Integer))
        End Sub
        
        Private Sub InitClass()
            Me.InitVars
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me._DumbKeyColumn}
            Me._DumbKeyColumn.AutoIncrement = true
            Me._DumbKeyColumn.AutoIncrementSeed = 1
        End Sub
        
        Public Function GetUserGroupIdColumn() As Global.System.Data.DataColumn
            Return Me._DataResultsIDColumn
        End Function
        
        Public Function NewDataResultsRow() As DataResultsRow
            Return CType(Me.NewRow,DataResultsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataResultsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataResultsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataResultsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._rowChangedHandler) Is Nothing) Then
                Dim handler As DataResultsRowChangeHandler = Me._rowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New DataResultsRowChangeEvent(CType(e.Row,DataResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._rowChangingHandler) Is Nothing) Then
                Dim handler As DataResultsRowChangeHandler = Me._rowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New DataResultsRowChangeEvent(CType(e.Row,DataResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._rowDeletedHandler) Is Nothing) Then
                Dim handler As DataResultsRowChangeHandler = Me._rowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New DataResultsRowChangeEvent(CType(e.Row,DataResultsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._rowDeletingHandler) Is Nothing) Then
                Dim handler As DataResultsRowChangeHandler = Me._rowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New DataResultsRowChangeEvent(CType(e.Row,DataResultsRow), e.Action))
                End If
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class DataResultsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private _row As DataResultsRow
        
        Private _action As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As DataResultsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._row = row
            Me._action = action
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public NotInheritable Class RefUsersProgramsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private _row As RefUsersProgramsRow
        
        Private _action As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RefUsersProgramsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me._row = row
            Me._action = action
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Reflection.DefaultMemberAttribute("Item")>  _
    Partial Public NotInheritable Class RefUsersProgramsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public ReadOnly Property RefProgramsIDColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property UsersIDColumn As Global.System.Data.DataColumn
        
        Public ReadOnly Property WorkoutsIDColumn As Global.System.Data.DataColumn
        
        Private _rowChangingHandler As RefUsersProgramsRowChangeHandler
        
        Private _rowChangedHandler As RefUsersProgramsRowChangeHandler
        
        Private _rowDeletingHandler As RefUsersProgramsRowChangeHandler
        
        Private _rowDeletedHandler As RefUsersProgramsRowChangeHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.Lookup(-1736412438)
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
            Dim cln As RefUsersProgramsDataTable = CType(MyBase.Clone,RefUsersProgramsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        '''<summary>Binds the column accessors; on a new table it first adds the columns.</summary>
        Friend Sub InitVars()
            Me._RefProgramsIDColumn = CurveDBDataSet.AddColumn(Me, "RefProgramsID", GetType(Integer))
            Me._UsersIDColumn = CurveDBDataSet.AddColumn(Me, "UsersID", GetType(Integer))
            Me._WorkoutsIDColumn = CurveDBDataSet.AddColumn(Me, "WorkoutsID", GetType(Integer))
        End Sub
        
        Private Sub InitClass()
            Me.InitVars
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me._RefProgramsIDColumn}
            Me._RefProgramsIDColumn.AutoIncrement = true
            Me._RefProgramsIDColumn.AutoIncrementSeed = 1
        End Sub
        
        Public Function GetUserIdColumn() As Global.System.Data.DataColumn
            Return Me._UsersIDColumn
        End Function
        
        Public Function GetProgramIdColumn() As Global.System.Data.DataColumn
            Return Me._WorkoutsIDColumn
        End Function
        
        Public Function NewRefUsersProgramsRow() As RefUsersProgramsRow
            Return CType(Me.NewRow,RefUsersProgramsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RefUsersProgramsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RefUsersProgramsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RefUsersProgramsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._rowChangedHandler) Is Nothing) Then
                Dim handler As RefUsersProgramsRowChangeHandler = Me._rowChangedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New RefUsersProgramsRowChangeEvent(CType(e.Row,RefUsersProgramsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._rowChangingHandler) Is Nothing) Then
                Dim handler As RefUsersProgramsRowChangeHandler = Me._rowChangingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New RefUsersProgramsRowChangeEvent(CType(e.Row,RefUsersProgramsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._rowDeletedHandler) Is Nothing) Then
                Dim handler As RefUsersProgramsRowChangeHandler = Me._rowDeletedHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New RefUsersProgramsRowChangeEvent(CType(e.Row,RefUsersProgramsRow), e.Action))
                End If
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._rowDeletingHandler) Is Nothing) Then
                Dim handler As RefUsersProgramsRowChangeHandler = Me._rowDeletingHandler
                If (Not (handler) Is Nothing) Then
                    handler.Invoke(Me, New RefUsersProgramsRowChangeEvent(CType(e.Row,RefUsersProgramsRow), e.Action))
                End If
            End If
        End Sub
        
    End Class
    
End Class
