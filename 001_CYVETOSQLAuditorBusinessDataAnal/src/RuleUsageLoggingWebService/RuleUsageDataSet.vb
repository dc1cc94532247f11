' Defines a strongly typed DataSet that holds one table, RuleUsage, with thirteen columns, along
' with its typed table, typed row and row-event-argument classes. A fresh DataSet builds its
' schema in InitClass. When it is deserialized or read from XML, it instead rebuilds the schema
' from the incoming schema text or stream and merges it in. InitVars then re-binds the cached
' table field, and each table's cached column fields, to whatever the base collections actually
' contain. Each row reads and writes its values through the column objects cached on the table it
' captured when it was built. The table re-raises the base row events as typed events that carry
' RuleUsageRow arguments.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RuleUsageLoggingWebService
	
    ''' <summary>
    ''' Typed container whose RuleUsage property exposes the one table. The XmlSchemaProvider
    ''' attribute makes XML serialization call GetTypedDataSetSchema for its schema instead of
    ''' reflecting over members. Any code path that adds, removes or replaces tables must end with
    ''' InitVars, or the cached table field goes stale.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
     System.Xml.Serialization.XmlRootAttribute("RuleUsageDataSet"),  _
     System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
     System.ComponentModel.ToolboxItem(true)>  _
    Public Class RuleUsageDataSet
        Inherits DataSet
        
        ''' <summary>
        ''' Cached reference to the RuleUsage table, reassigned by InitClass and InitVars. It
        ''' becomes Nothing when InitVars finds no table of that name in the base collection.
        ''' </summary>
        Private tableRuleUsage As RuleUsageDataTable
        
        ''' <summary>
        ''' Backing store for the overridden SchemaSerializationMode. It lives in this class rather
        ''' than the base, which is why Clone copies it by hand.
        ''' </summary>
        Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.BeginInit
            Me.InitClass
            ' The handler is attached only after InitClass has added the table, so building the
            ' schema does not trigger it. It is attached to both Tables and Relations so that
            ' removing either kind of object re-binds the cached fields.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Deserialization constructor. It passes False to the base so the base does not construct
        ''' the schema itself; the branches below decide how the schema is restored.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context, false)
            ' In the binary format the base has already restored the tables, so the only step left
            ' is to point the cached field at the restored RuleUsage table. False skips re-binding
            ' that table's column fields here.
            If (Me.IsBinarySerialized(info, context) = true) Then
                Me.InitVars(false)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
                Return
            End If
            ' The XML path stores the schema as a string under the "XmlSchema" entry, and the
            ' schema must exist before any row data can be loaded.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
            ' With IncludeSchema, the schema is first parsed into a plain DataSet. The typed table
            ' copy made from it carries only table-level settings, and Merge with
            ' MissingSchemaAction.Add then brings in the columns and constraints. InitVars must
            ' follow the Merge so the cached column fields point at the merged columns.
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet
                ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                ' A schema with no table named RuleUsage adds no typed table, and the cached field
                ' then stays Nothing after InitVars.
                If (Not (ds.Tables("RuleUsage")) Is Nothing) Then
                    MyBase.Tables.Add(New RuleUsageDataTable(ds.Tables("RuleUsage")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                Me.InitVars
            Else
                ' For any other mode, the schema text is read straight into this instance.
                Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Row data is loaded only after one of the two branches has built the schema it has to
            ' fit.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            ' The handlers are attached last so that the table and relation changes made during
            ' restoration do not call SchemaChanged.
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End Sub
        
        ''' <summary>
        ''' Returns the cached table rather than looking it up by name. After the table is removed
        ''' this is Nothing until a table named RuleUsage is added and InitVars runs again.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property RuleUsage() As RuleUsageDataTable
            Get
                Return Me.tableRuleUsage
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.BrowsableAttribute(true),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
        Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
            Get
                Return Me._schemaSerializationMode
            End Get
            Set
                Me._schemaSerializationMode = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden from designer serialization, while still returning the live base collection. The
        ''' Relations property below does the same.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Tables() As DataTableCollection
            Get
                Return MyBase.Tables
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Relations() As DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property
        
        ''' <summary>
        ''' Hook the base DataSet calls when it needs the typed schema built. It runs the same
        ''' InitClass as the public constructor but attaches no schema-change handlers.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' InitVars points the clone's cached fields at the tables inside the clone rather than
        ''' leaving them on this instance. The serialization mode is copied explicitly because it is
        ''' held in this class's own field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataSet
            Dim cln As RuleUsageDataSet = CType(MyBase.Clone,RuleUsageDataSet)
            cln.InitVars
            cln.SchemaSerializationMode = Me.SchemaSerializationMode
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeTables() As Boolean
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Called when this DataSet is read from XML through XML serialization. With IncludeSchema,
        ''' Reset discards the current schema, including the table InitClass created, so the table
        ''' built from the incoming document does not collide with an existing one. The rebuild then
        ''' follows the same steps as the deserialization constructor.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
            If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Me.Reset
                Dim ds As DataSet = New DataSet
                ds.ReadXml(reader)
                If (Not (ds.Tables("RuleUsage")) Is Nothing) Then
                    MyBase.Tables.Add(New RuleUsageDataTable(ds.Tables("RuleUsage")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                Me.InitVars
            Else
                ' Without an inline schema, the XML is read into the existing typed schema, and
                ' InitVars refreshes the cached fields afterwards.
                Me.ReadXml(reader)
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Writes this instance's schema to memory and parses it back as an XmlSchema object.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
            Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
            ' The writer leaves the stream positioned at its end, so it is rewound; otherwise the
            ' reader would start at the end and find no schema.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars()
            Me.InitVars(true)
        End Sub
        
        ''' <summary>
        ''' Looks the table up by name. If it is absent, the indexer returns Nothing and the field
        ''' is cleared. A table with that name that is not a RuleUsageDataTable makes the CType
        ''' throw InvalidCastException. When initTable is True, the table's own column fields are
        ''' re-bound as well.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars(ByVal initTable As Boolean)
            Me.tableRuleUsage = CType(MyBase.Tables("RuleUsage"),RuleUsageDataTable)
            If (initTable = true) Then
                If (Not (Me.tableRuleUsage) Is Nothing) Then
                    Me.tableRuleUsage.InitVars
                End If
            End If
        End Sub
        
        ''' <summary>
        ''' Builds the schema of a fresh instance. Calling it on an instance that already holds a
        ''' RuleUsage table would fail, because the table collection rejects a duplicate name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.DataSetName = "RuleUsageDataSet"
            Me.Prefix = ""
            Me.Namespace = "http://tempuri.org/RuleUsageDataSet.xsd"
            Me.EnforceConstraints = true
            Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
            Me.tableRuleUsage = New RuleUsageDataTable
            MyBase.Tables.Add(Me.tableRuleUsage)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function ShouldSerializeRuleUsage() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Only removals refresh the cached fields. Adding a table named RuleUsage later is not
        ''' picked up until InitVars runs by some other route.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Schema provider named by the class attribute. It adds the full schema of a fresh
        ''' instance to the schema set, then returns a complex type whose content is a single
        ''' any-element restricted to the DataSet's namespace, so the real structure is described by
        ''' the added schema.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim ds As RuleUsageDataSet = New RuleUsageDataSet
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = ds.Namespace
            sequence.Items.Add(any1)
            type.Particle = sequence
            Return type
        End Function
        
        ''' <summary>
        ''' Signature shared by the four typed row events on RuleUsageDataTable.
        ''' </summary>
        Public Delegate Sub RuleUsageRowChangeEventHandler(ByVal sender As Object, ByVal e As RuleUsageRowChangeEvent)
        
        '''<summary>
        '''Represents the strongly named DataTable class.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
         System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class RuleUsageDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Cached column objects, one per column. InitClass assigns them for a new table and
            ''' InitVars re-fetches them by name; a name missing from the table leaves the field
            ''' Nothing.
            ''' </summary>
            Private columnRuleUsageID As DataColumn
            
            Private columnProcessedDatabaseID As DataColumn
            
            Private columnIsSelected As DataColumn
            
            Private columnRuleOpinionID As DataColumn
            
            Private columnIsImplemented As DataColumn
            
            Private columnRuleOptions As DataColumn
            
            Private columnDateCreated As DataColumn
            
            Private columnDateUpdated As DataColumn
            
            Private columnRuleID As DataColumn
            
            Private columnCYVETOContactID As DataColumn
            
            Private columnCYVETOClientID As DataColumn
            
            Private columnCYVETOContactName As DataColumn
            
            Private columnFromIP As DataColumn
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New()
                MyBase.New
                Me.TableName = "RuleUsage"
                Me.BeginInit
                Me.InitClass
                Me.EndInit
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal table As DataTable)
                MyBase.New
                Me.TableName = table.TableName
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                ' Locales are compared by their name string rather than as objects.
                If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
                Me.InitVars
            End Sub
            
            ''' <summary>
            ''' This property and the column properties that follow return the cached objects. Each
            ''' is Nothing if InitVars found no column of that name.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RuleUsageIDColumn() As DataColumn
                Get
                    Return Me.columnRuleUsageID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ProcessedDatabaseIDColumn() As DataColumn
                Get
                    Return Me.columnProcessedDatabaseID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property IsSelectedColumn() As DataColumn
                Get
                    Return Me.columnIsSelected
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RuleOpinionIDColumn() As DataColumn
                Get
                    Return Me.columnRuleOpinionID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property IsImplementedColumn() As DataColumn
                Get
                    Return Me.columnIsImplemented
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RuleOptionsColumn() As DataColumn
                Get
                    Return Me.columnRuleOptions
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property DateCreatedColumn() As DataColumn
                Get
                    Return Me.columnDateCreated
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property DateUpdatedColumn() As DataColumn
                Get
                    Return Me.columnDateUpdated
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RuleIDColumn() As DataColumn
                Get
                    Return Me.columnRuleID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property CYVETOContactIDColumn() As DataColumn
                Get
                    Return Me.columnCYVETOContactID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property CYVETOClientIDColumn() As DataColumn
                Get
                    Return Me.columnCYVETOClientID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property CYVETOContactNameColumn() As DataColumn
                Get
                    Return Me.columnCYVETOContactName
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property FromIPColumn() As DataColumn
                Get
                    Return Me.columnFromIP
                End Get
            End Property
            
            ''' <summary>
            ''' Same value as Rows.Count. It is hidden from property browsers.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As RuleUsageRow
                Get
                    Return CType(Me.Rows(index),RuleUsageRow)
                End Get
            End Property
            
            ''' <summary>
            ''' These four events are raised from the On... overrides below, and only when at least
            ''' one handler is attached.
            ''' </summary>
            Public Event RuleUsageRowChanging As RuleUsageRowChangeEventHandler
            
            Public Event RuleUsageRowChanged As RuleUsageRowChangeEventHandler
            
            Public Event RuleUsageRowDeleting As RuleUsageRowChangeEventHandler
            
            Public Event RuleUsageRowDeleted As RuleUsageRowChangeEventHandler
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Sub AddRuleUsageRow(ByVal row As RuleUsageRow)
                Me.Rows.Add(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Function AddRuleUsageRow(ByVal ProcessedDatabaseID As Integer, ByVal IsSelected As Boolean, ByVal RuleOpinionID As Integer, ByVal IsImplemented As Boolean, ByVal RuleOptions As String, ByVal DateCreated As Date, ByVal DateUpdated As Date, ByVal RuleID As Integer, ByVal CYVETOContactID As Integer, ByVal CYVETOClientID As String, ByVal CYVETOContactName As String, ByVal FromIP As String) As RuleUsageRow
                Dim rowRuleUsageRow As RuleUsageRow = CType(Me.NewRow,RuleUsageRow)
                Dim columnValuesArray() As Object = New Object() {Nothing, ProcessedDatabaseID, IsSelected, RuleOpinionID, IsImplemented, RuleOptions, DateCreated, DateUpdated, RuleID, CYVETOContactID, CYVETOClientID, CYVETOContactName, FromIP}
                rowRuleUsageRow.ItemArray = columnValuesArray
                Me.Rows.Add(rowRuleUsageRow)
                Return rowRuleUsageRow
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function FindByRuleUsageID(ByVal RuleUsageID As Integer) As RuleUsageRow
                Return CType(Me.Rows.Find(New Object() {RuleUsageID}),RuleUsageRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overrides Function Clone() As DataTable
                Dim cln As RuleUsageDataTable = CType(MyBase.Clone,RuleUsageDataTable)
                cln.InitVars
                Return cln
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function CreateInstance() As DataTable
                Return New RuleUsageDataTable
            End Function
            
            ''' <summary>
            ''' Re-binds every cached column field by name after the columns were created elsewhere,
            ''' for example by Merge or deserialization.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub InitVars()
                Me.columnRuleUsageID = MyBase.Columns("RuleUsageID")
                Me.columnProcessedDatabaseID = MyBase.Columns("ProcessedDatabaseID")
                Me.columnIsSelected = MyBase.Columns("IsSelected")
                Me.columnRuleOpinionID = MyBase.Columns("RuleOpinionID")
                Me.columnIsImplemented = MyBase.Columns("IsImplemented")
                Me.columnRuleOptions = MyBase.Columns("RuleOptions")
                Me.columnDateCreated = MyBase.Columns("DateCreated")
                Me.columnDateUpdated = MyBase.Columns("DateUpdated")
                Me.columnRuleID = MyBase.Columns("RuleID")
                Me.columnCYVETOContactID = MyBase.Columns("CYVETOContactID")
                Me.columnCYVETOClientID = MyBase.Columns("CYVETOClientID")
                Me.columnCYVETOContactName = MyBase.Columns("CYVETOContactName")
                Me.columnFromIP = MyBase.Columns("FromIP")
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Private Sub InitClass()
                Me.columnRuleUsageID = New DataColumn("RuleUsageID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRuleUsageID)
                Me.columnProcessedDatabaseID = New DataColumn("ProcessedDatabaseID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnProcessedDatabaseID)
                Me.columnIsSelected = New DataColumn("IsSelected", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnIsSelected)
                Me.columnRuleOpinionID = New DataColumn("RuleOpinionID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRuleOpinionID)
                Me.columnIsImplemented = New DataColumn("IsImplemented", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnIsImplemented)
                Me.columnRuleOptions = New DataColumn("RuleOptions", GetType(System.String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRuleOptions)
                Me.columnDateCreated = New DataColumn("DateCreated", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnDateCreated)
                Me.columnDateUpdated = New DataColumn("DateUpdated", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnDateUpdated)
                Me.columnRuleID = New DataColumn("RuleID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRuleID)
                Me.columnCYVETOContactID = New DataColumn("CYVETOContactID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCYVETOContactID)
                Me.columnCYVETOClientID = New DataColumn("CYVETOClientID", GetType(System.String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCYVETOClientID)
                Me.columnCYVETOContactName = New DataColumn("CYVETOContactName", GetType(System.String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCYVETOContactName)
                Me.columnFromIP = New DataColumn("FromIP", GetType(System.String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnFromIP)
                ' The True argument makes this unique constraint the table's primary key, which
                ' FindByRuleUsageID needs.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnRuleUsageID}, true))
                ' RuleUsageID is filled by the table and cannot be edited once the row is in the
                ' table. Its ReadOnly flag makes later assignments throw.
                Me.columnRuleUsageID.AutoIncrement = true
                Me.columnRuleUsageID.AllowDBNull = false
                Me.columnRuleUsageID.ReadOnly = true
                Me.columnRuleUsageID.Unique = true
                ' ProcessedDatabaseID, IsSelected, RuleOpinionID, IsImplemented, RuleID and the
                ' contact ID column reject DBNull. The remaining columns accept it, which is why
                ' only they have Is...Null and Set...Null helpers on the row.
                Me.columnProcessedDatabaseID.AllowDBNull = false
                Me.columnIsSelected.AllowDBNull = false
                Me.columnRuleOpinionID.AllowDBNull = false
                Me.columnIsImplemented.AllowDBNull = false
                ' String lengths are enforced on assignment. For example, a 7-character value for
                ' the client ID column exceeds its limit of 6 and is rejected.
                Me.columnRuleOptions.MaxLength = 50
                Me.columnRuleID.AllowDBNull = false
                Me.columnCYVETOContactID.AllowDBNull = false
                Me.columnCYVETOClientID.MaxLength = 6
                Me.columnCYVETOContactName.MaxLength = 50
                Me.columnFromIP.MaxLength = 24
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function NewRuleUsageRow() As RuleUsageRow
                Return CType(Me.NewRow,RuleUsageRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New RuleUsageRow(builder)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(RuleUsageRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanged(e)
                If (Not (Me.RuleUsageRowChangedEvent) Is Nothing) Then
                    RaiseEvent RuleUsageRowChanged(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanging(e)
                If (Not (Me.RuleUsageRowChangingEvent) Is Nothing) Then
                    RaiseEvent RuleUsageRowChanging(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleted(e)
                If (Not (Me.RuleUsageRowDeletedEvent) Is Nothing) Then
                    RaiseEvent RuleUsageRowDeleted(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                If (Not (Me.RuleUsageRowDeletingEvent) Is Nothing) Then
                    RaiseEvent RuleUsageRowDeleting(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub RemoveRuleUsageRow(ByVal row As RuleUsageRow)
                Me.Rows.Remove(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
                Dim ds As RuleUsageDataSet = New RuleUsageDataSet
                xs.Add(ds.GetSchemaSerializable)
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute1.Name = "namespace"
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute2.Name = "tableTypeName"
                attribute2.FixedValue = "RuleUsageDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                Return type
            End Function
        End Class
        
        '''<summary>
        '''Represents strongly named DataRow class.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class RuleUsageRow
            Inherits DataRow
            
            ''' <summary>
            ''' Table captured when the row is built. Every property below reads and writes through
            ''' this table's cached column objects.
            ''' </summary>
            Private tableRuleUsage As RuleUsageDataTable
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableRuleUsage = CType(Me.Table,RuleUsageDataTable)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RuleUsageID() As Integer
                Get
                    Return CType(Me(Me.tableRuleUsage.RuleUsageIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableRuleUsage.RuleUsageIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ProcessedDatabaseID() As Integer
                Get
                    Return CType(Me(Me.tableRuleUsage.ProcessedDatabaseIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableRuleUsage.ProcessedDatabaseIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property IsSelected() As Boolean
                Get
                    Return CType(Me(Me.tableRuleUsage.IsSelectedColumn),Boolean)
                End Get
                Set
                    Me(Me.tableRuleUsage.IsSelectedColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RuleOpinionID() As Integer
                Get
                    Return CType(Me(Me.tableRuleUsage.RuleOpinionIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableRuleUsage.RuleOpinionIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property IsImplemented() As Boolean
                Get
                    Return CType(Me(Me.tableRuleUsage.IsImplementedColumn),Boolean)
                End Get
                Set
                    Me(Me.tableRuleUsage.IsImplementedColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RuleOptions() As String
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.RuleOptionsColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'RuleOptions' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.RuleOptionsColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property DateCreated() As Date
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.DateCreatedColumn),Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'DateCreated' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.DateCreatedColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property DateUpdated() As Date
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.DateUpdatedColumn),Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'DateUpdated' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.DateUpdatedColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RuleID() As Integer
                Get
                    Return CType(Me(Me.tableRuleUsage.RuleIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableRuleUsage.RuleIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property CYVETOContactID() As Integer
                Get
                    Return CType(Me(Me.tableRuleUsage.CYVETOContactIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableRuleUsage.CYVETOContactIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property CYVETOClientID() As String
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.CYVETOClientIDColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'CYVETOClientID' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.CYVETOClientIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property CYVETOContactName() As String
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.CYVETOContactNameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'CYVETOContactName' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.CYVETOContactNameColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property FromIP() As String
                Get
                    Try 
                        Return CType(Me(Me.tableRuleUsage.FromIPColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'FromIP' in table 'RuleUsage' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableRuleUsage.FromIPColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRuleOptionsNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.RuleOptionsColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRuleOptionsNull()
                Me(Me.tableRuleUsage.RuleOptionsColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsDateCreatedNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.DateCreatedColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetDateCreatedNull()
                Me(Me.tableRuleUsage.DateCreatedColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsDateUpdatedNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.DateUpdatedColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetDateUpdatedNull()
                Me(Me.tableRuleUsage.DateUpdatedColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsCYVETOClientIDNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.CYVETOClientIDColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetCYVETOClientIDNull()
                Me(Me.tableRuleUsage.CYVETOClientIDColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsCYVETOContactNameNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.CYVETOContactNameColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetCYVETOContactNameNull()
                Me(Me.tableRuleUsage.CYVETOContactNameColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsFromIPNull() As Boolean
                Return Me.IsNull(Me.tableRuleUsage.FromIPColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetFromIPNull()
                Me(Me.tableRuleUsage.FromIPColumn) = System.Convert.DBNull
            End Sub
        End Class
        
        '''<summary>
        '''Row event argument class
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class RuleUsageRowChangeEvent
            Inherits EventArgs
            
            ''' <summary>
            ''' Row that raised the event. It is the same object as the row in the base event
            ''' arguments, cast to the typed class.
            ''' </summary>
            Private eventRow As RuleUsageRow
            
            ''' <summary>
            ''' Action copied unchanged from the base event arguments, telling handlers what kind of
            ''' change occurred.
            ''' </summary>
            Private eventAction As DataRowAction
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New(ByVal row As RuleUsageRow, ByVal action As DataRowAction)
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Row() As RuleUsageRow
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
    End Class
End Namespace
