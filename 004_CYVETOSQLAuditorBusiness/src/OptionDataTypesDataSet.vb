' Keeps an in-memory table of option data types. Each row has an auto-numbered integer key, a name
' of up to 32 characters, a Short length, a changeable flag and a default value of up to 50
' characters. The dataset owns one typed table. The table caches its five DataColumn objects so
' the row class can read and write typed values through them. The table also raises the base row
' events again as typed events that carry the typed row. Construction, cloning, deserialization,
' XML reading and table removal all rebuild or replace the Tables and Columns collections, so most
' of those paths end in InitVars to point the cached fields at the current objects. Option Compare
' Text makes the plain string comparisons in this file ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("OptionDataTypesDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class OptionDataTypesDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the single typed table. InitClass sets it when the dataset is built, and
    ''' InitVars sets it again whenever the Tables collection may have changed. If no table with the
    ''' expected name exists it becomes Nothing.
    ''' </summary>
    Private tabletblOptionsDataType As tblOptionsDataTypeDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema and is kept here instead of in the base class. For that reason Clone
    ''' has to copy it across by hand.
    ''' </summary>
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
        ' Binary payload: the base has already restored the tables, so InitVars(False) only binds
        ' the table field. It does not refresh that table's column fields.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The serialized schema is stored under the key "XmlSchema". It is read before any data,
        ' because rows cannot be loaded into columns that do not yet exist.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema goes into a scratch DataSet first. The matching table is
        ' then re-created as the typed table, and Merge with MissingSchemaAction.Add fills in its
        ' columns from the scratch schema. Other settings are copied one by one.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblOptionsDataType")) Is Nothing) Then
                ' The typed copy constructor copies only the table's name and settings, not its
                ' columns. The Merge below is what supplies the columns.
                MyBase.Tables.Add(New tblOptionsDataTypeDataTable(ds.Tables("tblOptionsDataType")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' InitVars must come after Merge, because before the merge the typed table has no
            ' columns to bind.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Any other mode reads the schema straight into this dataset. No InitVars call follows
            ' on this branch.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data. It has to run after the schema steps above have created the columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached table and does no lookup of its own. It reflects whatever InitVars last
    ''' found.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblOptionsDataType() As tblOptionsDataTypeDataTable
        Get
            Return Me.tabletblOptionsDataType
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the mode is stored in the local field. Clone and InitClass read and write the
    ''' mode through this property.
    ''' </summary>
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
    ''' Shadowed only to hide the raw collection from designer serialization. It still returns the
    ''' base collection unchanged.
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
        Dim cln As OptionDataTypesDataSet = CType(MyBase.Clone,OptionDataTypesDataSet)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The whole document, schema and data, is read into a scratch DataSet. It is then
            ' moved in by the same copy-and-Merge steps the deserialization constructor uses.
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblOptionsDataType")) Is Nothing) Then
                MyBase.Tables.Add(New tblOptionsDataTypeDataTable(ds.Tables("tblOptionsDataType")))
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
            ' Other modes read into the existing typed schema directly and then rebind the cached
            ' fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes the schema to a memory stream and then parses it back as an XmlSchema object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required: after writing, the position is at the end, and the reader would
        ' see an empty document.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. A missing table gives Nothing, and the column refresh is
        ' skipped. A table with that name that is not the typed class makes the cast throw
        ' InvalidCastException.
        Me.tabletblOptionsDataType = CType(MyBase.Tables("tblOptionsDataType"),tblOptionsDataTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblOptionsDataType) Is Nothing) Then
                Me.tabletblOptionsDataType.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Sets the dataset identity and constraint mode. It then creates the typed table and adds
        ' it to the collection.
        Me.DataSetName = "OptionDataTypesDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/OptionDataTypesDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The field is assigned before Tables.Add, so it already points at the new table when the
        ' collection reports the change.
        Me.tabletblOptionsDataType = New tblOptionsDataTypeDataTable()
        MyBase.Tables.Add(Me.tabletblOptionsDataType)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblOptionsDataType() As Boolean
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
        Dim ds As OptionDataTypesDataSet = New OptionDataTypesDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events on the table.
    ''' </summary>
    Public Delegate Sub tblOptionsDataTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As tblOptionsDataTypeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tblOptionsDataTypeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields are cached so the row properties skip a name lookup on every access.
        ''' InitClass sets them when the table is first built, and InitVars finds them again after
        ''' cloning or deserialization.
        ''' </summary>
        Private columnDataTypeID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnDataLength As Global.System.Data.DataColumn
        
        Private columnChangeable As Global.System.Data.DataColumn
        
        Private columnDefaultValue As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblOptionsDataType"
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
            ' Under Option Compare Text this test ignores case. For example, two namespaces that
            ' differ only in letter case count as equal and are not copied.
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
        Public ReadOnly Property DataTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataTypeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChangeableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChangeable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DefaultValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefaultValue
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in Rows, including rows in the Deleted state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblOptionsDataTypeRow
            Get
                Return CType(Me.Rows(index),tblOptionsDataTypeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from the OnRow overrides below, after the base handling, and only when a handler
        ''' is attached. The event argument carries the typed row.
        ''' </summary>
        Public Event tblOptionsDataTypeRowChanging As tblOptionsDataTypeRowChangeEventHandler
        
        Public Event tblOptionsDataTypeRowChanged As tblOptionsDataTypeRowChangeEventHandler
        
        Public Event tblOptionsDataTypeRowDeleting As tblOptionsDataTypeRowChangeEventHandler
        
        Public Event tblOptionsDataTypeRowDeleted As tblOptionsDataTypeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblOptionsDataTypeRow(ByVal row As tblOptionsDataTypeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblOptionsDataTypeRow(ByVal Name As String, ByVal DataLength As Short, ByVal Changeable As Boolean, ByVal DefaultValue As String) As tblOptionsDataTypeRow
            Dim rowtblOptionsDataTypeRow As tblOptionsDataTypeRow = CType(Me.NewRow,tblOptionsDataTypeRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, DataLength, Changeable, DefaultValue}
            rowtblOptionsDataTypeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblOptionsDataTypeRow)
            Return rowtblOptionsDataTypeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByDataTypeID(ByVal DataTypeID As Integer) As tblOptionsDataTypeRow
            Return CType(Me.Rows.Find(New Object() {DataTypeID}),tblOptionsDataTypeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblOptionsDataTypeDataTable = CType(MyBase.Clone,tblOptionsDataTypeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblOptionsDataTypeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDataTypeID = MyBase.Columns("DataTypeID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnDataLength = MyBase.Columns("DataLength")
            Me.columnChangeable = MyBase.Columns("Changeable")
            Me.columnDefaultValue = MyBase.Columns("DefaultValue")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order of the columns added here decides the order of ItemArray slots used by
            ' AddtblOptionsDataTypeRow.
            Me.columnDataTypeID = New Global.System.Data.DataColumn("DataTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataTypeID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnDataLength = New Global.System.Data.DataColumn("DataLength", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataLength)
            Me.columnChangeable = New Global.System.Data.DataColumn("Changeable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChangeable)
            Me.columnDefaultValue = New Global.System.Data.DataColumn("DefaultValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultValue)
            ' The True argument makes this unique constraint the primary key, which
            ' FindByDataTypeID relies on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnDataTypeID}, true))
            ' DataTypeID is numbered automatically, must not be null and must be unique. Name is
            ' limited to 32 characters and DefaultValue to 50; longer values are rejected when
            ' set.
            Me.columnDataTypeID.AutoIncrement = true
            Me.columnDataTypeID.AllowDBNull = false
            Me.columnDataTypeID.Unique = true
            Me.columnName.MaxLength = 32
            Me.columnDefaultValue.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblOptionsDataTypeRow() As tblOptionsDataTypeRow
            Return CType(Me.NewRow,tblOptionsDataTypeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblOptionsDataTypeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblOptionsDataTypeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblOptionsDataTypeRowChangedEvent) Is Nothing) Then
                RaiseEvent tblOptionsDataTypeRowChanged(Me, New tblOptionsDataTypeRowChangeEvent(CType(e.Row,tblOptionsDataTypeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblOptionsDataTypeRowChangingEvent) Is Nothing) Then
                RaiseEvent tblOptionsDataTypeRowChanging(Me, New tblOptionsDataTypeRowChangeEvent(CType(e.Row,tblOptionsDataTypeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblOptionsDataTypeRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblOptionsDataTypeRowDeleted(Me, New tblOptionsDataTypeRowChangeEvent(CType(e.Row,tblOptionsDataTypeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblOptionsDataTypeRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblOptionsDataTypeRowDeleting(Me, New tblOptionsDataTypeRowChangeEvent(CType(e.Row,tblOptionsDataTypeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblOptionsDataTypeRow(ByVal row As tblOptionsDataTypeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As OptionDataTypesDataSet = New OptionDataTypesDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblOptionsDataTypeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblOptionsDataTypeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning typed table, cached once so each property can reach the column objects.
        ''' </summary>
        Private tabletblOptionsDataType As tblOptionsDataTypeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblOptionsDataType = CType(Me.Table,tblOptionsDataTypeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataTypeID() As Integer
            Get
                ' No DBNull handling here, unlike the other getters. The column does not allow
                ' nulls, and a cast failure would surface as InvalidCastException.
                Return CType(Me(Me.tabletblOptionsDataType.DataTypeIDColumn),Integer)
            End Get
            Set
                Me(Me.tabletblOptionsDataType.DataTypeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                ' Casting DBNull to String throws InvalidCastException, which is raised again as
                ' StrongTypingException. Call IsNameNull first when the value may be missing.
                Try 
                    Return CType(Me(Me.tabletblOptionsDataType.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'tblOptionsDataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblOptionsDataType.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataLength() As Short
            Get
                ' Same DBNull handling as Name. Values are stored as Short, so they range from
                ' -32768 to 32767.
                Try 
                    Return CType(Me(Me.tabletblOptionsDataType.DataLengthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataLength' in table 'tblOptionsDataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblOptionsDataType.DataLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Changeable() As Boolean
            Get
                ' Same DBNull handling as Name. A row added without setting Changeable holds
                ' DBNull, not False.
                Try 
                    Return CType(Me(Me.tabletblOptionsDataType.ChangeableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Changeable' in table 'tblOptionsDataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblOptionsDataType.ChangeableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DefaultValue() As String
            Get
                ' Same DBNull handling as Name. The stored value is limited to 50 characters by
                ' the column.
                Try 
                    Return CType(Me(Me.tabletblOptionsDataType.DefaultValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DefaultValue' in table 'tblOptionsDataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblOptionsDataType.DefaultValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNameNull() As Boolean
            ' True when the stored value is DBNull. This is the safe check before reading Name.
            Return Me.IsNull(Me.tabletblOptionsDataType.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNameNull()
            ' Writes DBNull, which is how a value is cleared. Afterwards the Name getter throws
            ' until a value is set again.
            Me(Me.tabletblOptionsDataType.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataLengthNull() As Boolean
            ' Lets callers test for a missing length before reading DataLength.
            Return Me.IsNull(Me.tabletblOptionsDataType.DataLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataLengthNull()
            ' Clears DataLength to DBNull.
            Me(Me.tabletblOptionsDataType.DataLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChangeableNull() As Boolean
            ' Lets callers test for a missing flag before reading Changeable.
            Return Me.IsNull(Me.tabletblOptionsDataType.ChangeableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChangeableNull()
            ' Clears Changeable to DBNull. This is different from setting it to False.
            Me(Me.tabletblOptionsDataType.ChangeableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDefaultValueNull() As Boolean
            ' Lets callers test for a missing default before reading DefaultValue.
            Return Me.IsNull(Me.tabletblOptionsDataType.DefaultValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDefaultValueNull()
            ' Clears DefaultValue to DBNull.
            Me(Me.tabletblOptionsDataType.DefaultValueColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblOptionsDataTypeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed event argument. It holds the affected row and the action reported by the base
        ''' event, both fixed at construction and exposed read-only.
        ''' </summary>
        Private eventRow As tblOptionsDataTypeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblOptionsDataTypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblOptionsDataTypeRow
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
