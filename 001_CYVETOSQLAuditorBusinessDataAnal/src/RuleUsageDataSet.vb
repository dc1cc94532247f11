'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("RuleUsageDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class RuleUsageDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle to the RuleUsage table. InitClass sets it, and InitVars re-binds it by name, so
    ''' it becomes Nothing whenever the Tables collection holds no table named "RuleUsage".
    ''' </summary>
    Private tableRuleUsage As RuleUsageDataTable
    
    ''' <summary>
    ''' Held here rather than in the base class, so Clone must copy it over by hand. It starts at
    ''' IncludeSchema, and InitClass sets the same value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The same handler watches both collections. When a table or a relation is removed,
        ' InitVars re-binds the typed fields, so the RuleUsage property never points at a detached
        ' table.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' For a binary payload the base class has already restored the tables. InitVars(false)
        ' only re-binds the table field and skips the column fields.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The serialized schema arrives as XML text under the "XmlSchema" key. Both branches below
        ' parse it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is read into a scratch DataSet first. Its RuleUsage table
        ' is then swapped for a typed RuleUsageDataTable, and the DataSet-level settings are
        ' copied across.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RuleUsage")) Is Nothing) Then
                ' The Friend constructor copies only table-level settings and creates no columns.
                ' The Merge call below, with MissingSchemaAction.Add, brings in the columns and
                ' constraints.
                MyBase.Tables.Add(New RuleUsageDataTable(ds.Tables("RuleUsage")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge must come before InitVars. Run the other way round, InitVars would look up
            ' columns that do not exist yet and leave every typed column field Nothing.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' In the other mode the schema is read straight into this instance, and no typed table
            ' is swapped in.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists. Loading it earlier would leave the
        ' values with no columns to go into.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RuleUsage() As RuleUsageDataTable
        Get
            ' Can return Nothing after the RuleUsage table has been removed from Tables, because
            ' SchemaChanged re-binds this field.
            Return Me.tableRuleUsage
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
    
    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization. It returns the very
    ''' same collection.
    ''' </summary>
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
        ' After the base copy, InitVars binds the clone's typed fields to the clone's own tables.
        ' SchemaSerializationMode is copied separately because it lives in a private field.
        Dim cln As RuleUsageDataSet = CType(MyBase.Clone,RuleUsageDataSet)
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
            If (Not (ds.Tables("RuleUsage")) Is Nothing) Then
                MyBase.Tables.Add(New RuleUsageDataTable(ds.Tables("RuleUsage")))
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
            ' When the schema is not included, the XML is read into the existing typed schema.
            ' InitVars then re-binds the fields in case the read changed the table collection.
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
        Me.tableRuleUsage = CType(MyBase.Tables("RuleUsage"),RuleUsageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRuleUsage) Is Nothing) Then
                Me.tableRuleUsage.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "RuleUsageDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RuleUsageDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRuleUsage = New RuleUsageDataTable
        MyBase.Tables.Add(Me.tableRuleUsage)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRuleUsage() As Boolean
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
        Dim ds As RuleUsageDataSet = New RuleUsageDataSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class RuleUsageDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The eight column fields are filled by InitClass for a freshly built table, or by
        ''' InitVars through name lookup. They stay Nothing until one of those runs.
        ''' </summary>
        Private columnRuleUsageID As Global.System.Data.DataColumn
        
        Private columnProcessedDatabaseID As Global.System.Data.DataColumn
        
        Private columnRuleID As Global.System.Data.DataColumn
        
        Private columnIsSelected As Global.System.Data.DataColumn
        
        Private columnRuleOpinionID As Global.System.Data.DataColumn
        
        Private columnIsImplemented As Global.System.Data.DataColumn
        
        Private columnRuleOptions As Global.System.Data.DataColumn
        
        Private columnCYVETOContactID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RuleUsage"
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
        Public ReadOnly Property RuleUsageIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleUsageID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcessedDatabaseIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcessedDatabaseID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsSelectedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsSelected
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleOpinionIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleOpinionID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsImplementedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsImplemented
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleOptionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleOptions
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CYVETOContactIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCYVETOContactID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same value as Rows.Count, exposed directly on the typed table.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RuleUsageRow
            Get
                ' Indexes by position in Rows, so an index outside 0 to Count-1 throws from the
                ' row collection. The cast works because NewRowFromBuilder makes every row a
                ' RuleUsageRow.
                Return CType(Me.Rows(index),RuleUsageRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the On* overrides below. They fire after the base
        ''' handlers, and only when something has subscribed.
        ''' </summary>
        Public Event RuleUsageRowChanging As RuleUsageRowChangeEventHandler
        
        Public Event RuleUsageRowChanged As RuleUsageRowChangeEventHandler
        
        Public Event RuleUsageRowDeleting As RuleUsageRowChangeEventHandler
        
        Public Event RuleUsageRowDeleted As RuleUsageRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRuleUsageRow(ByVal row As RuleUsageRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRuleUsageRow(ByVal ProcessedDatabaseID As Integer, ByVal RuleID As Integer, ByVal IsSelected As Boolean, ByVal RuleOpinionID As Integer, ByVal IsImplemented As Boolean, ByVal RuleOptions As String, ByVal CYVETOContactID As Integer) As RuleUsageRow
            Dim rowRuleUsageRow As RuleUsageRow = CType(Me.NewRow,RuleUsageRow)
            rowRuleUsageRow.ItemArray = New Object() {Nothing, ProcessedDatabaseID, RuleID, IsSelected, RuleOpinionID, IsImplemented, RuleOptions, CYVETOContactID}
            Me.Rows.Add(rowRuleUsageRow)
            Return rowRuleUsageRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRuleUsageID(ByVal RuleUsageID As Integer) As RuleUsageRow
            ' Works because Constraint1 is created as the primary key on RuleUsageID. Returns
            ' Nothing when no row has that id.
            Return CType(Me.Rows.Find(New Object() {RuleUsageID}),RuleUsageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Items come back typed as Object, so a For Each over this table casts each one to
            ' RuleUsageRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone creates the new table through CreateInstance and copies the schema.
            ' InitVars then points the clone's column fields at the clone's own columns.
            Dim cln As RuleUsageDataTable = CType(MyBase.Clone,RuleUsageDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Builds a complete table with all columns through the public constructor, which is
            ' the instance the base Clone fills.
            Return New RuleUsageDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Name-based re-binding. Any column that is missing by name leaves its field Nothing,
            ' and the typed row properties would then fail when used.
            Me.columnRuleUsageID = MyBase.Columns("RuleUsageID")
            Me.columnProcessedDatabaseID = MyBase.Columns("ProcessedDatabaseID")
            Me.columnRuleID = MyBase.Columns("RuleID")
            Me.columnIsSelected = MyBase.Columns("IsSelected")
            Me.columnRuleOpinionID = MyBase.Columns("RuleOpinionID")
            Me.columnIsImplemented = MyBase.Columns("IsImplemented")
            Me.columnRuleOptions = MyBase.Columns("RuleOptions")
            Me.columnCYVETOContactID = MyBase.Columns("CYVETOContactID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRuleUsageID = New Global.System.Data.DataColumn("RuleUsageID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleUsageID)
            Me.columnProcessedDatabaseID = New Global.System.Data.DataColumn("ProcessedDatabaseID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcessedDatabaseID)
            Me.columnRuleID = New Global.System.Data.DataColumn("RuleID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleID)
            Me.columnIsSelected = New Global.System.Data.DataColumn("IsSelected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsSelected)
            Me.columnRuleOpinionID = New Global.System.Data.DataColumn("RuleOpinionID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleOpinionID)
            Me.columnIsImplemented = New Global.System.Data.DataColumn("IsImplemented", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsImplemented)
            Me.columnRuleOptions = New Global.System.Data.DataColumn("RuleOptions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleOptions)
            Me.columnCYVETOContactID = New Global.System.Data.DataColumn("CYVETOContactID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCYVETOContactID)
            ' The final argument, true, makes Constraint1 the primary key on RuleUsageID, which is
            ' what Rows.Find in FindByRuleUsageID needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRuleUsageID}, true))
            ' With the default seed of 0 and step of 1, the first new row gets 0, the next gets 1,
            ' and so on. ReadOnly refuses later edits to RuleUsageID on rows that are already in
            ' the table.
            Me.columnRuleUsageID.AutoIncrement = true
            Me.columnRuleUsageID.AllowDBNull = false
            Me.columnRuleUsageID.ReadOnly = true
            Me.columnRuleUsageID.Unique = true
            ' Every column but CYVETOContactID rejects DBNull. A new row therefore has to have
            ' each of these set before it can be added.
            Me.columnProcessedDatabaseID.AllowDBNull = false
            Me.columnRuleID.AllowDBNull = false
            Me.columnIsSelected.AllowDBNull = false
            Me.columnRuleOpinionID.AllowDBNull = false
            Me.columnIsImplemented.AllowDBNull = false
            Me.columnRuleOptions.AllowDBNull = false
            ' A RuleOptions string longer than 50 characters is rejected when it is assigned. For
            ' example, 51 characters fails and 50 is accepted.
            Me.columnRuleOptions.MaxLength = 50
            ' This is the only column that accepts DBNull. A new row starts at 0 rather than
            ' DBNull, so a null contact exists only after SetCYVETOContactIDNull or a load that
            ' supplies one.
            Me.columnCYVETOContactID.DefaultValue = CType(0,Global.System.Int32)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRuleUsageRow() As RuleUsageRow
            Return CType(Me.NewRow,RuleUsageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RuleUsageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RuleUsageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RuleUsageRowChangedEvent) Is Nothing) Then
                RaiseEvent RuleUsageRowChanged(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RuleUsageRowChangingEvent) Is Nothing) Then
                RaiseEvent RuleUsageRowChanging(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RuleUsageRowDeletedEvent) Is Nothing) Then
                RaiseEvent RuleUsageRowDeleted(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RuleUsageRowDeletingEvent) Is Nothing) Then
                RaiseEvent RuleUsageRowDeleting(Me, New RuleUsageRowChangeEvent(CType(e.Row,RuleUsageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRuleUsageRow(ByVal row As RuleUsageRow)
            ' Rows.Remove takes the row out of the collection at once, rather than only marking it
            ' Deleted. No pending deletion remains afterwards for a later save.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As RuleUsageDataSet = New RuleUsageDataSet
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
            attribute2.FixedValue = "RuleUsageDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RuleUsageRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table, so the properties can reach the column fields without casting Table
        ''' each time.
        ''' </summary>
        Private tableRuleUsage As RuleUsageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRuleUsage = CType(Me.Table,RuleUsageDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleUsageID() As Integer
            Get
                ' A plain cast with no DBNull handling. The auto-increment column always has a
                ' value, so this is safe to read from a new row.
                Return CType(Me(Me.tableRuleUsage.RuleUsageIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRuleUsage.RuleUsageIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcessedDatabaseID() As Integer
            Get
                ' On a new row where this column has not been set yet, the value is DBNull and the
                ' cast throws InvalidCastException. The same holds for RuleID, IsSelected,
                ' RuleOpinionID, IsImplemented and RuleOptions.
                Return CType(Me(Me.tableRuleUsage.ProcessedDatabaseIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRuleUsage.ProcessedDatabaseIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleID() As Integer
            Get
                Return CType(Me(Me.tableRuleUsage.RuleIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRuleUsage.RuleIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsSelected() As Boolean
            Get
                Return CType(Me(Me.tableRuleUsage.IsSelectedColumn),Boolean)
            End Get
            Set
                Me(Me.tableRuleUsage.IsSelectedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleOpinionID() As Integer
            Get
                Return CType(Me(Me.tableRuleUsage.RuleOpinionIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRuleUsage.RuleOpinionIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsImplemented() As Boolean
            Get
                Return CType(Me(Me.tableRuleUsage.IsImplementedColumn),Boolean)
            End Get
            Set
                Me(Me.tableRuleUsage.IsImplementedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleOptions() As String
            Get
                Return CType(Me(Me.tableRuleUsage.RuleOptionsColumn),String)
            End Get
            Set
                ' Assigning a string longer than 50 characters throws here, because of the
                ' column's MaxLength.
                Me(Me.tableRuleUsage.RuleOptionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CYVETOContactID() As Integer
            Get
                ' When the column holds DBNull, the cast fails and is rethrown as
                ' StrongTypingException. Check IsCYVETOContactIDNull before reading when nulls
                ' are possible.
                Try 
                    Return CType(Me(Me.tableRuleUsage.CYVETOContactIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CYVETOContactID' in table 'RuleUsage' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is stored as a boxed Integer. Assigning any value replaces a DBNull
                ' set earlier by SetCYVETOContactIDNull.
                Me(Me.tableRuleUsage.CYVETOContactIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCYVETOContactIDNull() As Boolean
            ' Reports whether the column currently holds DBNull. Check it before reading
            ' CYVETOContactID, because that getter throws on DBNull.
            Return Me.IsNull(Me.tableRuleUsage.CYVETOContactIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCYVETOContactIDNull()
            ' Stores DBNull, which only this column accepts. After this call the CYVETOContactID
            ' getter throws until a value is assigned again.
            Me(Me.tableRuleUsage.CYVETOContactIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RuleUsageRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set once in the constructor and only exposed through read-only
        ''' properties.
        ''' </summary>
        Private eventRow As RuleUsageRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RuleUsageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RuleUsageRow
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
