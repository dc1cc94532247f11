Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ProcessedDatabaseStatsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class ProcessedDatabaseStatsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableProcessedDatabaseStats As ProcessedDatabaseStatsDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("ProcessedDatabaseStats")) Is Nothing) Then
                MyBase.Tables.Add(New ProcessedDatabaseStatsDataTable(ds.Tables("ProcessedDatabaseStats")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProcessedDatabaseStats() As ProcessedDatabaseStatsDataTable
        Get
            Return Me.tableProcessedDatabaseStats
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ProcessedDatabaseStatsDataSet = CType(MyBase.Clone,ProcessedDatabaseStatsDataSet)
        cln.InitVars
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("ProcessedDatabaseStats")) Is Nothing) Then
                MyBase.Tables.Add(New ProcessedDatabaseStatsDataTable(ds.Tables("ProcessedDatabaseStats")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableProcessedDatabaseStats = CType(MyBase.Tables("ProcessedDatabaseStats"),ProcessedDatabaseStatsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProcessedDatabaseStats) Is Nothing) Then
                Me.tableProcessedDatabaseStats.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "ProcessedDatabaseStatsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ProcessedDatabaseStatsDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableProcessedDatabaseStats = New ProcessedDatabaseStatsDataTable
        MyBase.Tables.Add(Me.tableProcessedDatabaseStats)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeProcessedDatabaseStats() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ProcessedDatabaseStatsDataSet = New ProcessedDatabaseStatsDataSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub ProcessedDatabaseStatsRowChangeEventHandler(ByVal sender As Object, ByVal e As ProcessedDatabaseStatsRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ProcessedDatabaseStatsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnProcessedDatabaseStatsID As Global.System.Data.DataColumn
        
        Private columnProcessedDatabaseID As Global.System.Data.DataColumn
        
        Private columnTables As Global.System.Data.DataColumn
        
        Private columnColumns As Global.System.Data.DataColumn
        
        Private columnTriggers As Global.System.Data.DataColumn
        
        Private columnViews As Global.System.Data.DataColumn
        
        Private columnUserDefinedDataTypes As Global.System.Data.DataColumn
        
        Private columnUserDefinedFunctions As Global.System.Data.DataColumn
        
        Private columnIndexes As Global.System.Data.DataColumn
        
        Private columnConstraints As Global.System.Data.DataColumn
        
        Private columnStoredProcedures As Global.System.Data.DataColumn
        
        Private columnStoredProceduresParameters As Global.System.Data.DataColumn
        
        Private columnWordsOfProcs As Global.System.Data.DataColumn
        
        Private columnWordsOfTriggers As Global.System.Data.DataColumn
        
        Private columnWordsOfViews As Global.System.Data.DataColumn
        
        Private columnWordsOfFunctions As Global.System.Data.DataColumn
        
        Private columnCalcComplexity As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProcessedDatabaseStats"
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
        Public ReadOnly Property ProcessedDatabaseStatsIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcessedDatabaseStatsID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcessedDatabaseIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcessedDatabaseID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TablesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTables
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumns
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TriggersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTriggers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ViewsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnViews
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserDefinedDataTypesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserDefinedDataTypes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserDefinedFunctionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserDefinedFunctions
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IndexesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndexes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConstraintsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConstraints
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StoredProceduresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStoredProcedures
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StoredProceduresParametersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStoredProceduresParameters
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WordsOfProcsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordsOfProcs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WordsOfTriggersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordsOfTriggers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WordsOfViewsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordsOfViews
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WordsOfFunctionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordsOfFunctions
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CalcComplexityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalcComplexity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProcessedDatabaseStatsRow
            Get
                Return CType(Me.Rows(index),ProcessedDatabaseStatsRow)
            End Get
        End Property
        
        Public Event ProcessedDatabaseStatsRowChanging As ProcessedDatabaseStatsRowChangeEventHandler
        
        Public Event ProcessedDatabaseStatsRowChanged As ProcessedDatabaseStatsRowChangeEventHandler
        
        Public Event ProcessedDatabaseStatsRowDeleting As ProcessedDatabaseStatsRowChangeEventHandler
        
        Public Event ProcessedDatabaseStatsRowDeleted As ProcessedDatabaseStatsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddProcessedDatabaseStatsRow(ByVal row As ProcessedDatabaseStatsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddProcessedDatabaseStatsRow( _
                    ByVal ProcessedDatabaseID As Integer,  _
                    ByVal Tables As Integer,  _
                    ByVal Columns As Integer,  _
                    ByVal Triggers As Integer,  _
                    ByVal Views As Integer,  _
                    ByVal UserDefinedDataTypes As Integer,  _
                    ByVal UserDefinedFunctions As Integer,  _
                    ByVal Indexes As Integer,  _
                    ByVal Constraints As Integer,  _
                    ByVal StoredProcedures As Integer,  _
                    ByVal StoredProceduresParameters As Integer,  _
                    ByVal WordsOfProcs As Integer,  _
                    ByVal WordsOfTriggers As Integer,  _
                    ByVal WordsOfViews As Integer,  _
                    ByVal WordsOfFunctions As Integer,  _
                    ByVal CalcComplexity As Integer) As ProcessedDatabaseStatsRow
            Dim rowProcessedDatabaseStatsRow As ProcessedDatabaseStatsRow = CType(Me.NewRow,ProcessedDatabaseStatsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, ProcessedDatabaseID, Tables, Columns, Triggers, Views, UserDefinedDataTypes, UserDefinedFunctions, Indexes, Constraints, StoredProcedures, StoredProceduresParameters, WordsOfProcs, WordsOfTriggers, WordsOfViews, WordsOfFunctions, CalcComplexity}
            rowProcessedDatabaseStatsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProcessedDatabaseStatsRow)
            Return rowProcessedDatabaseStatsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByProcessedDatabaseStatsID(ByVal ProcessedDatabaseStatsID As Integer) As ProcessedDatabaseStatsRow
            Return CType(Me.Rows.Find(New Object() {ProcessedDatabaseStatsID}),ProcessedDatabaseStatsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProcessedDatabaseStatsDataTable = CType(MyBase.Clone,ProcessedDatabaseStatsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProcessedDatabaseStatsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnProcessedDatabaseStatsID = MyBase.Columns("ProcessedDatabaseStatsID")
            Me.columnProcessedDatabaseID = MyBase.Columns("ProcessedDatabaseID")
            Me.columnTables = MyBase.Columns("Tables")
            Me.columnColumns = MyBase.Columns("Columns")
            Me.columnTriggers = MyBase.Columns("Triggers")
            Me.columnViews = MyBase.Columns("Views")
            Me.columnUserDefinedDataTypes = MyBase.Columns("UserDefinedDataTypes")
            Me.columnUserDefinedFunctions = MyBase.Columns("UserDefinedFunctions")
            Me.columnIndexes = MyBase.Columns("Indexes")
            Me.columnConstraints = MyBase.Columns("Constraints")
            Me.columnStoredProcedures = MyBase.Columns("StoredProcedures")
            Me.columnStoredProceduresParameters = MyBase.Columns("StoredProceduresParameters")
            Me.columnWordsOfProcs = MyBase.Columns("WordsOfProcs")
            Me.columnWordsOfTriggers = MyBase.Columns("WordsOfTriggers")
            Me.columnWordsOfViews = MyBase.Columns("WordsOfViews")
            Me.columnWordsOfFunctions = MyBase.Columns("WordsOfFunctions")
            Me.columnCalcComplexity = MyBase.Columns("CalcComplexity")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnProcessedDatabaseStatsID = New Global.System.Data.DataColumn("ProcessedDatabaseStatsID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcessedDatabaseStatsID)
            Me.columnProcessedDatabaseID = New Global.System.Data.DataColumn("ProcessedDatabaseID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcessedDatabaseID)
            Me.columnTables = New Global.System.Data.DataColumn("Tables", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTables)
            Me.columnColumns = New Global.System.Data.DataColumn("Columns", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumns)
            Me.columnTriggers = New Global.System.Data.DataColumn("Triggers", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTriggers)
            Me.columnViews = New Global.System.Data.DataColumn("Views", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnViews)
            Me.columnUserDefinedDataTypes = New Global.System.Data.DataColumn("UserDefinedDataTypes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserDefinedDataTypes)
            Me.columnUserDefinedFunctions = New Global.System.Data.DataColumn("UserDefinedFunctions", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserDefinedFunctions)
            Me.columnIndexes = New Global.System.Data.DataColumn("Indexes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexes)
            Me.columnConstraints = New Global.System.Data.DataColumn("Constraints", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConstraints)
            Me.columnStoredProcedures = New Global.System.Data.DataColumn("StoredProcedures", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoredProcedures)
            Me.columnStoredProceduresParameters = New Global.System.Data.DataColumn("StoredProceduresParameters", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStoredProceduresParameters)
            Me.columnWordsOfProcs = New Global.System.Data.DataColumn("WordsOfProcs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWordsOfProcs)
            Me.columnWordsOfTriggers = New Global.System.Data.DataColumn("WordsOfTriggers", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWordsOfTriggers)
            Me.columnWordsOfViews = New Global.System.Data.DataColumn("WordsOfViews", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWordsOfViews)
            Me.columnWordsOfFunctions = New Global.System.Data.DataColumn("WordsOfFunctions", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWordsOfFunctions)
            Me.columnCalcComplexity = New Global.System.Data.DataColumn("CalcComplexity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalcComplexity)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnProcessedDatabaseStatsID}, true))
            Me.columnProcessedDatabaseStatsID.AutoIncrement = true
            Me.columnProcessedDatabaseStatsID.AllowDBNull = false
            Me.columnProcessedDatabaseStatsID.ReadOnly = true
            Me.columnProcessedDatabaseStatsID.Unique = true
            Me.columnProcessedDatabaseID.AllowDBNull = false
            Me.columnTables.AllowDBNull = false
            Me.columnColumns.AllowDBNull = false
            Me.columnTriggers.AllowDBNull = false
            Me.columnViews.AllowDBNull = false
            Me.columnUserDefinedDataTypes.AllowDBNull = false
            Me.columnUserDefinedFunctions.AllowDBNull = false
            Me.columnIndexes.AllowDBNull = false
            Me.columnConstraints.AllowDBNull = false
            Me.columnStoredProcedures.AllowDBNull = false
            Me.columnStoredProceduresParameters.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewProcessedDatabaseStatsRow() As ProcessedDatabaseStatsRow
            Return CType(Me.NewRow,ProcessedDatabaseStatsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ProcessedDatabaseStatsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProcessedDatabaseStatsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ProcessedDatabaseStatsRowChangedEvent) Is Nothing) Then
                RaiseEvent ProcessedDatabaseStatsRowChanged(Me, New ProcessedDatabaseStatsRowChangeEvent(CType(e.Row,ProcessedDatabaseStatsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ProcessedDatabaseStatsRowChangingEvent) Is Nothing) Then
                RaiseEvent ProcessedDatabaseStatsRowChanging(Me, New ProcessedDatabaseStatsRowChangeEvent(CType(e.Row,ProcessedDatabaseStatsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ProcessedDatabaseStatsRowDeletedEvent) Is Nothing) Then
                RaiseEvent ProcessedDatabaseStatsRowDeleted(Me, New ProcessedDatabaseStatsRowChangeEvent(CType(e.Row,ProcessedDatabaseStatsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ProcessedDatabaseStatsRowDeletingEvent) Is Nothing) Then
                RaiseEvent ProcessedDatabaseStatsRowDeleting(Me, New ProcessedDatabaseStatsRowChangeEvent(CType(e.Row,ProcessedDatabaseStatsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveProcessedDatabaseStatsRow(ByVal row As ProcessedDatabaseStatsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ProcessedDatabaseStatsDataSet = New ProcessedDatabaseStatsDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ProcessedDatabaseStatsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ProcessedDatabaseStatsRow
        Inherits Global.System.Data.DataRow
        
        Private tableProcessedDatabaseStats As ProcessedDatabaseStatsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProcessedDatabaseStats = CType(Me.Table,ProcessedDatabaseStatsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcessedDatabaseStatsID() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.ProcessedDatabaseStatsIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.ProcessedDatabaseStatsIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcessedDatabaseID() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.ProcessedDatabaseIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.ProcessedDatabaseIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tables() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.TablesColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.TablesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Columns() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.ColumnsColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.ColumnsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Triggers() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.TriggersColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.TriggersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Views() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.ViewsColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.ViewsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserDefinedDataTypes() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.UserDefinedDataTypesColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.UserDefinedDataTypesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserDefinedFunctions() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.UserDefinedFunctionsColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.UserDefinedFunctionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Indexes() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.IndexesColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.IndexesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Constraints() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.ConstraintsColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.ConstraintsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StoredProcedures() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.StoredProceduresColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.StoredProceduresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StoredProceduresParameters() As Integer
            Get
                Return CType(Me(Me.tableProcessedDatabaseStats.StoredProceduresParametersColumn),Integer)
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.StoredProceduresParametersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WordsOfProcs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProcessedDatabaseStats.WordsOfProcsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WordsOfProcs' in table 'ProcessedDatabaseStats' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.WordsOfProcsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WordsOfTriggers() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProcessedDatabaseStats.WordsOfTriggersColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WordsOfTriggers' in table 'ProcessedDatabaseStats' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.WordsOfTriggersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WordsOfViews() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProcessedDatabaseStats.WordsOfViewsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WordsOfViews' in table 'ProcessedDatabaseStats' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.WordsOfViewsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WordsOfFunctions() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProcessedDatabaseStats.WordsOfFunctionsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WordsOfFunctions' in table 'ProcessedDatabaseStats' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.WordsOfFunctionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CalcComplexity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProcessedDatabaseStats.CalcComplexityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalcComplexity' in table 'ProcessedDatabaseStats' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcessedDatabaseStats.CalcComplexityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWordsOfProcsNull() As Boolean
            Return Me.IsNull(Me.tableProcessedDatabaseStats.WordsOfProcsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWordsOfProcsNull()
            Me(Me.tableProcessedDatabaseStats.WordsOfProcsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWordsOfTriggersNull() As Boolean
            Return Me.IsNull(Me.tableProcessedDatabaseStats.WordsOfTriggersColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWordsOfTriggersNull()
            Me(Me.tableProcessedDatabaseStats.WordsOfTriggersColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWordsOfViewsNull() As Boolean
            Return Me.IsNull(Me.tableProcessedDatabaseStats.WordsOfViewsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWordsOfViewsNull()
            Me(Me.tableProcessedDatabaseStats.WordsOfViewsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWordsOfFunctionsNull() As Boolean
            Return Me.IsNull(Me.tableProcessedDatabaseStats.WordsOfFunctionsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWordsOfFunctionsNull()
            Me(Me.tableProcessedDatabaseStats.WordsOfFunctionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCalcComplexityNull() As Boolean
            Return Me.IsNull(Me.tableProcessedDatabaseStats.CalcComplexityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCalcComplexityNull()
            Me(Me.tableProcessedDatabaseStats.CalcComplexityColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProcessedDatabaseStatsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ProcessedDatabaseStatsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ProcessedDatabaseStatsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ProcessedDatabaseStatsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
