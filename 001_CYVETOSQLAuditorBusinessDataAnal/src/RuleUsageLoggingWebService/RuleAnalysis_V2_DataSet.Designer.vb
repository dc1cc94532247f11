Option Strict Off
Option Explicit On

Namespace RuleUsageLoggingWebService
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("RuleAnalysis_V2_DataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class RuleAnalysis_V2_DataSet
    Inherits Global.System.Data.DataSet
    
    Private tableviewRuleAnalysis As viewRuleAnalysisDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("viewRuleAnalysis")) Is Nothing) Then
                MyBase.Tables.Add(New viewRuleAnalysisDataTable(ds.Tables("viewRuleAnalysis")))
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
    Public ReadOnly Property viewRuleAnalysis() As viewRuleAnalysisDataTable
        Get
            Return Me.tableviewRuleAnalysis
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
        Dim cln As RuleAnalysis_V2_DataSet = CType(MyBase.Clone,RuleAnalysis_V2_DataSet)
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
            ds.ReadXml(reader)
            If (Not (ds.Tables("viewRuleAnalysis")) Is Nothing) Then
                MyBase.Tables.Add(New viewRuleAnalysisDataTable(ds.Tables("viewRuleAnalysis")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
        Me.tableviewRuleAnalysis = CType(MyBase.Tables("viewRuleAnalysis"),viewRuleAnalysisDataTable)
        If (initTable = true) Then
            If (Not (Me.tableviewRuleAnalysis) Is Nothing) Then
                Me.tableviewRuleAnalysis.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "RuleAnalysis_V2_DataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RuleAnalysis_V2_DataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableviewRuleAnalysis = New viewRuleAnalysisDataTable()
        MyBase.Tables.Add(Me.tableviewRuleAnalysis)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeviewRuleAnalysis() As Boolean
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
        Dim ds As RuleAnalysis_V2_DataSet = New RuleAnalysis_V2_DataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub viewRuleAnalysisRowChangeEventHandler(ByVal sender As Object, ByVal e As viewRuleAnalysisRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class viewRuleAnalysisDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSQLAuditorRuleID As Global.System.Data.DataColumn
        
        Private columnSelectedTimes As Global.System.Data.DataColumn
        
        Private columnTotalTimes As Global.System.Data.DataColumn
        
        Private columnAgreeTimes As Global.System.Data.DataColumn
        
        Private columnDisagreeTimes As Global.System.Data.DataColumn
        
        Private columnTooHardToImplementTimes As Global.System.Data.DataColumn
        
        Private columnIgnoreTimes As Global.System.Data.DataColumn
        
        Private columnDontUnderstandTimes As Global.System.Data.DataColumn
        
        Private columnRuleID As Global.System.Data.DataColumn
        
        Private columnImplementedTimes As Global.System.Data.DataColumn
        
        Private columnRuleOpinionID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "viewRuleAnalysis"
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
        Public ReadOnly Property SQLAuditorRuleIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLAuditorRuleID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SelectedTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelectedTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgreeTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgreeTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisagreeTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisagreeTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TooHardToImplementTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTooHardToImplementTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IgnoreTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIgnoreTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DontUnderstandTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDontUnderstandTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImplementedTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImplementedTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleOpinionIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleOpinionID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As viewRuleAnalysisRow
            Get
                Return CType(Me.Rows(index),viewRuleAnalysisRow)
            End Get
        End Property
        
        Public Event viewRuleAnalysisRowChanging As viewRuleAnalysisRowChangeEventHandler
        
        Public Event viewRuleAnalysisRowChanged As viewRuleAnalysisRowChangeEventHandler
        
        Public Event viewRuleAnalysisRowDeleting As viewRuleAnalysisRowChangeEventHandler
        
        Public Event viewRuleAnalysisRowDeleted As viewRuleAnalysisRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddviewRuleAnalysisRow(ByVal row As viewRuleAnalysisRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddviewRuleAnalysisRow(ByVal SQLAuditorRuleID As Integer, ByVal SelectedTimes As Integer, ByVal TotalTimes As Integer, ByVal AgreeTimes As Integer, ByVal DisagreeTimes As Integer, ByVal TooHardToImplementTimes As Integer, ByVal IgnoreTimes As Integer, ByVal DontUnderstandTimes As Integer, ByVal RuleID As Integer, ByVal ImplementedTimes As Integer, ByVal RuleOpinionID As Integer) As viewRuleAnalysisRow
            Dim rowviewRuleAnalysisRow As viewRuleAnalysisRow = CType(Me.NewRow,viewRuleAnalysisRow)
            Dim columnValuesArray() As Object = New Object() {SQLAuditorRuleID, SelectedTimes, TotalTimes, AgreeTimes, DisagreeTimes, TooHardToImplementTimes, IgnoreTimes, DontUnderstandTimes, RuleID, ImplementedTimes, RuleOpinionID}
            rowviewRuleAnalysisRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowviewRuleAnalysisRow)
            Return rowviewRuleAnalysisRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRuleID(ByVal RuleID As Integer) As viewRuleAnalysisRow
            Return CType(Me.Rows.Find(New Object() {RuleID}),viewRuleAnalysisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As viewRuleAnalysisDataTable = CType(MyBase.Clone,viewRuleAnalysisDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New viewRuleAnalysisDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSQLAuditorRuleID = MyBase.Columns("SQLAuditorRuleID")
            Me.columnSelectedTimes = MyBase.Columns("SelectedTimes")
            Me.columnTotalTimes = MyBase.Columns("TotalTimes")
            Me.columnAgreeTimes = MyBase.Columns("AgreeTimes")
            Me.columnDisagreeTimes = MyBase.Columns("DisagreeTimes")
            Me.columnTooHardToImplementTimes = MyBase.Columns("TooHardToImplementTimes")
            Me.columnIgnoreTimes = MyBase.Columns("IgnoreTimes")
            Me.columnDontUnderstandTimes = MyBase.Columns("DontUnderstandTimes")
            Me.columnRuleID = MyBase.Columns("RuleID")
            Me.columnImplementedTimes = MyBase.Columns("ImplementedTimes")
            Me.columnRuleOpinionID = MyBase.Columns("RuleOpinionID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSQLAuditorRuleID = New Global.System.Data.DataColumn("SQLAuditorRuleID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSQLAuditorRuleID)
            Me.columnSelectedTimes = New Global.System.Data.DataColumn("SelectedTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelectedTimes)
            Me.columnTotalTimes = New Global.System.Data.DataColumn("TotalTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTimes)
            Me.columnAgreeTimes = New Global.System.Data.DataColumn("AgreeTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgreeTimes)
            Me.columnDisagreeTimes = New Global.System.Data.DataColumn("DisagreeTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisagreeTimes)
            Me.columnTooHardToImplementTimes = New Global.System.Data.DataColumn("TooHardToImplementTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTooHardToImplementTimes)
            Me.columnIgnoreTimes = New Global.System.Data.DataColumn("IgnoreTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIgnoreTimes)
            Me.columnDontUnderstandTimes = New Global.System.Data.DataColumn("DontUnderstandTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDontUnderstandTimes)
            Me.columnRuleID = New Global.System.Data.DataColumn("RuleID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleID)
            Me.columnImplementedTimes = New Global.System.Data.DataColumn("ImplementedTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImplementedTimes)
            Me.columnRuleOpinionID = New Global.System.Data.DataColumn("RuleOpinionID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleOpinionID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRuleID}, true))
            Me.columnSQLAuditorRuleID.DefaultValue = CType(0,Integer)
            Me.columnAgreeTimes.DefaultValue = CType(0,Integer)
            Me.columnDisagreeTimes.DefaultValue = CType(0,Integer)
            Me.columnTooHardToImplementTimes.DefaultValue = CType(0,Integer)
            Me.columnIgnoreTimes.DefaultValue = CType(0,Integer)
            Me.columnDontUnderstandTimes.DefaultValue = CType(0,Integer)
            Me.columnRuleID.AllowDBNull = false
            Me.columnRuleID.Unique = true
            Me.columnRuleID.DefaultValue = CType(0,Integer)
            Me.columnImplementedTimes.DefaultValue = CType(0,Integer)
            Me.columnRuleOpinionID.DefaultValue = CType(-1,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewviewRuleAnalysisRow() As viewRuleAnalysisRow
            Return CType(Me.NewRow,viewRuleAnalysisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New viewRuleAnalysisRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(viewRuleAnalysisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.viewRuleAnalysisRowChangedEvent) Is Nothing) Then
                RaiseEvent viewRuleAnalysisRowChanged(Me, New viewRuleAnalysisRowChangeEvent(CType(e.Row,viewRuleAnalysisRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.viewRuleAnalysisRowChangingEvent) Is Nothing) Then
                RaiseEvent viewRuleAnalysisRowChanging(Me, New viewRuleAnalysisRowChangeEvent(CType(e.Row,viewRuleAnalysisRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.viewRuleAnalysisRowDeletedEvent) Is Nothing) Then
                RaiseEvent viewRuleAnalysisRowDeleted(Me, New viewRuleAnalysisRowChangeEvent(CType(e.Row,viewRuleAnalysisRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.viewRuleAnalysisRowDeletingEvent) Is Nothing) Then
                RaiseEvent viewRuleAnalysisRowDeleting(Me, New viewRuleAnalysisRowChangeEvent(CType(e.Row,viewRuleAnalysisRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveviewRuleAnalysisRow(ByVal row As viewRuleAnalysisRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As RuleAnalysis_V2_DataSet = New RuleAnalysis_V2_DataSet()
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
            attribute2.FixedValue = "viewRuleAnalysisDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class viewRuleAnalysisRow
        Inherits Global.System.Data.DataRow
        
        Private tableviewRuleAnalysis As viewRuleAnalysisDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableviewRuleAnalysis = CType(Me.Table,viewRuleAnalysisDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SQLAuditorRuleID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.SQLAuditorRuleIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SQLAuditorRuleID' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.SQLAuditorRuleIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SelectedTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.SelectedTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SelectedTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.SelectedTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.TotalTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.TotalTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgreeTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.AgreeTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AgreeTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.AgreeTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisagreeTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.DisagreeTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DisagreeTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.DisagreeTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TooHardToImplementTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.TooHardToImplementTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TooHardToImplementTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.TooHardToImplementTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IgnoreTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.IgnoreTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IgnoreTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.IgnoreTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DontUnderstandTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.DontUnderstandTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DontUnderstandTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.DontUnderstandTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleID() As Integer
            Get
                Return CType(Me(Me.tableviewRuleAnalysis.RuleIDColumn),Integer)
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.RuleIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImplementedTimes() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.ImplementedTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImplementedTimes' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.ImplementedTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleOpinionID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableviewRuleAnalysis.RuleOpinionIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RuleOpinionID' in table 'viewRuleAnalysis' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableviewRuleAnalysis.RuleOpinionIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSQLAuditorRuleIDNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.SQLAuditorRuleIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSQLAuditorRuleIDNull()
            Me(Me.tableviewRuleAnalysis.SQLAuditorRuleIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSelectedTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.SelectedTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSelectedTimesNull()
            Me(Me.tableviewRuleAnalysis.SelectedTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.TotalTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTimesNull()
            Me(Me.tableviewRuleAnalysis.TotalTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAgreeTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.AgreeTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAgreeTimesNull()
            Me(Me.tableviewRuleAnalysis.AgreeTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisagreeTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.DisagreeTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisagreeTimesNull()
            Me(Me.tableviewRuleAnalysis.DisagreeTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTooHardToImplementTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.TooHardToImplementTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTooHardToImplementTimesNull()
            Me(Me.tableviewRuleAnalysis.TooHardToImplementTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIgnoreTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.IgnoreTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIgnoreTimesNull()
            Me(Me.tableviewRuleAnalysis.IgnoreTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDontUnderstandTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.DontUnderstandTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDontUnderstandTimesNull()
            Me(Me.tableviewRuleAnalysis.DontUnderstandTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImplementedTimesNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.ImplementedTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImplementedTimesNull()
            Me(Me.tableviewRuleAnalysis.ImplementedTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRuleOpinionIDNull() As Boolean
            Return Me.IsNull(Me.tableviewRuleAnalysis.RuleOpinionIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRuleOpinionIDNull()
            Me(Me.tableviewRuleAnalysis.RuleOpinionIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class viewRuleAnalysisRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As viewRuleAnalysisRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As viewRuleAnalysisRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As viewRuleAnalysisRow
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
End Namespace
