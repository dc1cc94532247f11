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
 Global.System.Xml.Serialization.XmlRootAttribute("QryRulesAll"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class QryRulesAll
    Inherits Global.System.Data.DataSet
    
    Private tableqryRulesAll As qryRulesAllDataTable
    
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
            If (Not (ds.Tables("qryRulesAll")) Is Nothing) Then
                MyBase.Tables.Add(New qryRulesAllDataTable(ds.Tables("qryRulesAll")))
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
    Public ReadOnly Property _qryRulesAll() As qryRulesAllDataTable
        Get
            Return Me.tableqryRulesAll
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
        Dim cln As QryRulesAll = CType(MyBase.Clone,QryRulesAll)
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
            If (Not (ds.Tables("qryRulesAll")) Is Nothing) Then
                MyBase.Tables.Add(New qryRulesAllDataTable(ds.Tables("qryRulesAll")))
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
        Me.tableqryRulesAll = CType(MyBase.Tables("qryRulesAll"),qryRulesAllDataTable)
        If (initTable = true) Then
            If (Not (Me.tableqryRulesAll) Is Nothing) Then
                Me.tableqryRulesAll.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "QryRulesAll"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/QryRulesAll.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableqryRulesAll = New qryRulesAllDataTable()
        MyBase.Tables.Add(Me.tableqryRulesAll)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerialize_qryRulesAll() As Boolean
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
        Dim ds As QryRulesAll = New QryRulesAll()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class qryRulesAllDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnHasToBeProcessed As Global.System.Data.DataColumn
        
        Private columnTitle As Global.System.Data.DataColumn
        
        Private columnCategoryName As Global.System.Data.DataColumn
        
        Private columnReasonURL As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnRuleID As Global.System.Data.DataColumn
        
        Private columnSortOrder As Global.System.Data.DataColumn
        
        Private columnIsEnabled As Global.System.Data.DataColumn
        
        Private columnWizardDescription As Global.System.Data.DataColumn
        
        Private columnScriptActionDescription As Global.System.Data.DataColumn
        
        Private columnCategoryID As Global.System.Data.DataColumn
        
        Private columnCurrentSelected As Global.System.Data.DataColumn
        
        Private columnAgreeTimes As Global.System.Data.DataColumn
        
        Private columnProcessedTimes As Global.System.Data.DataColumn
        
        Private columnRuleIntID As Global.System.Data.DataColumn
        
        Private columnProcessPercent As Global.System.Data.DataColumn
        
        Private columnImplementPercent As Global.System.Data.DataColumn
        
        Private columnImplementTimes As Global.System.Data.DataColumn
        
        Private columnIsProcessed As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnProblems As Global.System.Data.DataColumn
        
        Private columnRuleOptionString As Global.System.Data.DataColumn
        
        Private columnDisagreeTimes As Global.System.Data.DataColumn
        
        Private columnTooHardToImplementTimes As Global.System.Data.DataColumn
        
        Private columnIgnoreTimes As Global.System.Data.DataColumn
        
        Private columnDontUnderstandTimes As Global.System.Data.DataColumn
        
        Private columnScriptLimitation As Global.System.Data.DataColumn
        
        Private columnTimeTaken As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "qryRulesAll"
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
        Public ReadOnly Property HasToBeProcessedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHasToBeProcessed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReasonURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReasonURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SortOrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortOrder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsEnabled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WizardDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWizardDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ScriptActionDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScriptActionDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CurrentSelectedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrentSelected
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgreeTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgreeTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcessedTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcessedTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleIntIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleIntID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcessPercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcessPercent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImplementPercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImplementPercent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImplementTimesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImplementTimes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsProcessedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsProcessed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProblemsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProblems
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RuleOptionStringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRuleOptionString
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
        Public ReadOnly Property ScriptLimitationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScriptLimitation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeTakenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeTaken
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As qryRulesAllRow
            Get
                Return CType(Me.Rows(index),qryRulesAllRow)
            End Get
        End Property
        
        Public Event qryRulesAllRowChanging As qryRulesAllRowChangeEventHandler
        
        Public Event qryRulesAllRowChanged As qryRulesAllRowChangeEventHandler
        
        Public Event qryRulesAllRowDeleting As qryRulesAllRowChangeEventHandler
        
        Public Event qryRulesAllRowDeleted As qryRulesAllRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddqryRulesAllRow(ByVal row As qryRulesAllRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddqryRulesAllRow( _
                    ByVal HasToBeProcessed As Boolean,  _
                    ByVal Title As String,  _
                    ByVal CategoryName As String,  _
                    ByVal ReasonURL As String,  _
                    ByVal Description As String,  _
                    ByVal RuleID As String,  _
                    ByVal SortOrder As Short,  _
                    ByVal IsEnabled As Boolean,  _
                    ByVal WizardDescription As String,  _
                    ByVal ScriptActionDescription As String,  _
                    ByVal CategoryID As Integer,  _
                    ByVal CurrentSelected As Boolean,  _
                    ByVal AgreeTimes As Integer,  _
                    ByVal ProcessedTimes As Integer,  _
                    ByVal RuleIntID As Integer,  _
                    ByVal ProcessPercent As Double,  _
                    ByVal ImplementPercent As Double,  _
                    ByVal ImplementTimes As Integer,  _
                    ByVal IsProcessed As Boolean,  _
                    ByVal Status As Integer,  _
                    ByVal Problems As Integer,  _
                    ByVal RuleOptionString As String,  _
                    ByVal DisagreeTimes As Integer,  _
                    ByVal TooHardToImplementTimes As Integer,  _
                    ByVal IgnoreTimes As Integer,  _
                    ByVal DontUnderstandTimes As Integer,  _
                    ByVal ScriptLimitation As String,  _
                    ByVal TimeTaken As String) As qryRulesAllRow
            Dim rowqryRulesAllRow As qryRulesAllRow = CType(Me.NewRow,qryRulesAllRow)
            rowqryRulesAllRow.ItemArray = New Object() {HasToBeProcessed, Title, CategoryName, ReasonURL, Description, RuleID, SortOrder, IsEnabled, WizardDescription, ScriptActionDescription, CategoryID, CurrentSelected, AgreeTimes, ProcessedTimes, RuleIntID, ProcessPercent, ImplementPercent, ImplementTimes, IsProcessed, Status, Problems, RuleOptionString, DisagreeTimes, TooHardToImplementTimes, IgnoreTimes, DontUnderstandTimes, ScriptLimitation, TimeTaken}
            Me.Rows.Add(rowqryRulesAllRow)
            Return rowqryRulesAllRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As qryRulesAllDataTable = CType(MyBase.Clone,qryRulesAllDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New qryRulesAllDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnHasToBeProcessed = MyBase.Columns("HasToBeProcessed")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnCategoryName = MyBase.Columns("CategoryName")
            Me.columnReasonURL = MyBase.Columns("ReasonURL")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnRuleID = MyBase.Columns("RuleID")
            Me.columnSortOrder = MyBase.Columns("SortOrder")
            Me.columnIsEnabled = MyBase.Columns("IsEnabled")
            Me.columnWizardDescription = MyBase.Columns("WizardDescription")
            Me.columnScriptActionDescription = MyBase.Columns("ScriptActionDescription")
            Me.columnCategoryID = MyBase.Columns("CategoryID")
            Me.columnCurrentSelected = MyBase.Columns("CurrentSelected")
            Me.columnAgreeTimes = MyBase.Columns("AgreeTimes")
            Me.columnProcessedTimes = MyBase.Columns("ProcessedTimes")
            Me.columnRuleIntID = MyBase.Columns("RuleIntID")
            Me.columnProcessPercent = MyBase.Columns("ProcessPercent")
            Me.columnImplementPercent = MyBase.Columns("ImplementPercent")
            Me.columnImplementTimes = MyBase.Columns("ImplementTimes")
            Me.columnIsProcessed = MyBase.Columns("IsProcessed")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnProblems = MyBase.Columns("Problems")
            Me.columnRuleOptionString = MyBase.Columns("RuleOptionString")
            Me.columnDisagreeTimes = MyBase.Columns("DisagreeTimes")
            Me.columnTooHardToImplementTimes = MyBase.Columns("TooHardToImplementTimes")
            Me.columnIgnoreTimes = MyBase.Columns("IgnoreTimes")
            Me.columnDontUnderstandTimes = MyBase.Columns("DontUnderstandTimes")
            Me.columnScriptLimitation = MyBase.Columns("ScriptLimitation")
            Me.columnTimeTaken = MyBase.Columns("TimeTaken")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnHasToBeProcessed = New Global.System.Data.DataColumn("HasToBeProcessed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHasToBeProcessed)
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnCategoryName = New Global.System.Data.DataColumn("CategoryName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryName)
            Me.columnReasonURL = New Global.System.Data.DataColumn("ReasonURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReasonURL)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnRuleID = New Global.System.Data.DataColumn("RuleID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleID)
            Me.columnSortOrder = New Global.System.Data.DataColumn("SortOrder", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortOrder)
            Me.columnIsEnabled = New Global.System.Data.DataColumn("IsEnabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsEnabled)
            Me.columnWizardDescription = New Global.System.Data.DataColumn("WizardDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWizardDescription)
            Me.columnScriptActionDescription = New Global.System.Data.DataColumn("ScriptActionDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScriptActionDescription)
            Me.columnCategoryID = New Global.System.Data.DataColumn("CategoryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryID)
            Me.columnCurrentSelected = New Global.System.Data.DataColumn("CurrentSelected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrentSelected)
            Me.columnAgreeTimes = New Global.System.Data.DataColumn("AgreeTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgreeTimes)
            Me.columnProcessedTimes = New Global.System.Data.DataColumn("ProcessedTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcessedTimes)
            Me.columnRuleIntID = New Global.System.Data.DataColumn("RuleIntID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleIntID)
            Me.columnProcessPercent = New Global.System.Data.DataColumn("ProcessPercent", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcessPercent)
            Me.columnImplementPercent = New Global.System.Data.DataColumn("ImplementPercent", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImplementPercent)
            Me.columnImplementTimes = New Global.System.Data.DataColumn("ImplementTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImplementTimes)
            Me.columnIsProcessed = New Global.System.Data.DataColumn("IsProcessed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsProcessed)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnProblems = New Global.System.Data.DataColumn("Problems", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProblems)
            Me.columnRuleOptionString = New Global.System.Data.DataColumn("RuleOptionString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRuleOptionString)
            Me.columnDisagreeTimes = New Global.System.Data.DataColumn("DisagreeTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisagreeTimes)
            Me.columnTooHardToImplementTimes = New Global.System.Data.DataColumn("TooHardToImplementTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTooHardToImplementTimes)
            Me.columnIgnoreTimes = New Global.System.Data.DataColumn("IgnoreTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIgnoreTimes)
            Me.columnDontUnderstandTimes = New Global.System.Data.DataColumn("DontUnderstandTimes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDontUnderstandTimes)
            Me.columnScriptLimitation = New Global.System.Data.DataColumn("ScriptLimitation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScriptLimitation)
            Me.columnTimeTaken = New Global.System.Data.DataColumn("TimeTaken", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeTaken)
            Me.columnTitle.MaxLength = 255
            Me.columnCategoryName.MaxLength = 50
            Me.columnReasonURL.MaxLength = 536870910
            Me.columnDescription.MaxLength = 536870910
            Me.columnRuleID.MaxLength = 50
            Me.columnWizardDescription.MaxLength = 50
            Me.columnScriptActionDescription.MaxLength = 255
            Me.columnAgreeTimes.DefaultValue = CType(0,Integer)
            Me.columnProcessedTimes.DefaultValue = CType(0,Integer)
            Me.columnRuleIntID.DefaultValue = CType(0,Integer)
            Me.columnProcessPercent.DefaultValue = CType(0,Double)
            Me.columnImplementPercent.DefaultValue = CType(0,Double)
            Me.columnImplementTimes.DefaultValue = CType(0,Integer)
            Me.columnProblems.DefaultValue = CType(0,Integer)
            Me.columnRuleOptionString.DefaultValue = CType("",String)
            Me.columnDisagreeTimes.DefaultValue = CType(0,Integer)
            Me.columnTooHardToImplementTimes.DefaultValue = CType(0,Integer)
            Me.columnIgnoreTimes.DefaultValue = CType(0,Integer)
            Me.columnDontUnderstandTimes.DefaultValue = CType(0,Integer)
            Me.columnScriptLimitation.DefaultValue = CType("",String)
            Me.columnTimeTaken.DefaultValue = CType("",String)
            Me.ExtendedProperties.Add("Generator_TablePropName", "_qryRulesAll")
            Me.ExtendedProperties.Add("Generator_UserTableName", "qryRulesAll")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewqryRulesAllRow() As qryRulesAllRow
            Return CType(Me.NewRow,qryRulesAllRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New qryRulesAllRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(qryRulesAllRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent qryRulesAllRowChanged(Me, New qryRulesAllRowChangeEvent(CType(e.Row,qryRulesAllRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent qryRulesAllRowChanging(Me, New qryRulesAllRowChangeEvent(CType(e.Row,qryRulesAllRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent qryRulesAllRowDeleted(Me, New qryRulesAllRowChangeEvent(CType(e.Row,qryRulesAllRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent qryRulesAllRowDeleting(Me, New qryRulesAllRowChangeEvent(CType(e.Row,qryRulesAllRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveqryRulesAllRow(ByVal row As qryRulesAllRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As QryRulesAll = New QryRulesAll()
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
            attribute2.FixedValue = "qryRulesAllDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class qryRulesAllRow
        Inherits Global.System.Data.DataRow
        
        Private tableqryRulesAll As qryRulesAllDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableqryRulesAll = CType(Me.Table,qryRulesAllDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HasToBeProcessed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.HasToBeProcessedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HasToBeProcessed' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.HasToBeProcessedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Title' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.CategoryNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryName' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.CategoryNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReasonURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ReasonURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReasonURL' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ReasonURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleID() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.RuleIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RuleID' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.RuleIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SortOrder() As Short
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.SortOrderColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortOrder' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.SortOrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsEnabled() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.IsEnabledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsEnabled' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.IsEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WizardDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.WizardDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WizardDescription' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.WizardDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScriptActionDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ScriptActionDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScriptActionDescription' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ScriptActionDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.CategoryIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryID' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.CategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CurrentSelected() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.CurrentSelectedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrentSelected' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.CurrentSelectedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgreeTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.AgreeTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AgreeTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.AgreeTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcessedTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ProcessedTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcessedTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ProcessedTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleIntID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.RuleIntIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RuleIntID' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.RuleIntIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcessPercent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ProcessPercentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcessPercent' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ProcessPercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImplementPercent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ImplementPercentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImplementPercent' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ImplementPercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImplementTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ImplementTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImplementTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ImplementTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsProcessed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.IsProcessedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsProcessed' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.IsProcessedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.StatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Problems() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.ProblemsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Problems' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.ProblemsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RuleOptionString() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.RuleOptionStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RuleOptionString' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.RuleOptionStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisagreeTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.DisagreeTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DisagreeTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.DisagreeTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TooHardToImplementTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.TooHardToImplementTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TooHardToImplementTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.TooHardToImplementTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IgnoreTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.IgnoreTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IgnoreTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.IgnoreTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DontUnderstandTimes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryRulesAll.DontUnderstandTimesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DontUnderstandTimes' in table 'qryRulesAll' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryRulesAll.DontUnderstandTimesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScriptLimitation() As String
            Get
                If Me.IsScriptLimitationNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableqryRulesAll.ScriptLimitationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableqryRulesAll.ScriptLimitationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TimeTaken() As String
            Get
                If Me.IsTimeTakenNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableqryRulesAll.TimeTakenColumn),String)
                End If
            End Get
            Set
                Me(Me.tableqryRulesAll.TimeTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHasToBeProcessedNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.HasToBeProcessedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHasToBeProcessedNull()
            Me(Me.tableqryRulesAll.HasToBeProcessedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTitleNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTitleNull()
            Me(Me.tableqryRulesAll.TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNameNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.CategoryNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNameNull()
            Me(Me.tableqryRulesAll.CategoryNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReasonURLNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ReasonURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReasonURLNull()
            Me(Me.tableqryRulesAll.ReasonURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableqryRulesAll.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRuleIDNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.RuleIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRuleIDNull()
            Me(Me.tableqryRulesAll.RuleIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSortOrderNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.SortOrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSortOrderNull()
            Me(Me.tableqryRulesAll.SortOrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsEnabledNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.IsEnabledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsEnabledNull()
            Me(Me.tableqryRulesAll.IsEnabledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWizardDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.WizardDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWizardDescriptionNull()
            Me(Me.tableqryRulesAll.WizardDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScriptActionDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ScriptActionDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScriptActionDescriptionNull()
            Me(Me.tableqryRulesAll.ScriptActionDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.CategoryIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryIDNull()
            Me(Me.tableqryRulesAll.CategoryIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrentSelectedNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.CurrentSelectedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrentSelectedNull()
            Me(Me.tableqryRulesAll.CurrentSelectedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAgreeTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.AgreeTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAgreeTimesNull()
            Me(Me.tableqryRulesAll.AgreeTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcessedTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ProcessedTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcessedTimesNull()
            Me(Me.tableqryRulesAll.ProcessedTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRuleIntIDNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.RuleIntIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRuleIntIDNull()
            Me(Me.tableqryRulesAll.RuleIntIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcessPercentNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ProcessPercentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcessPercentNull()
            Me(Me.tableqryRulesAll.ProcessPercentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImplementPercentNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ImplementPercentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImplementPercentNull()
            Me(Me.tableqryRulesAll.ImplementPercentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImplementTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ImplementTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImplementTimesNull()
            Me(Me.tableqryRulesAll.ImplementTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsProcessedNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.IsProcessedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsProcessedNull()
            Me(Me.tableqryRulesAll.IsProcessedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.StatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusNull()
            Me(Me.tableqryRulesAll.StatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProblemsNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ProblemsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProblemsNull()
            Me(Me.tableqryRulesAll.ProblemsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRuleOptionStringNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.RuleOptionStringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRuleOptionStringNull()
            Me(Me.tableqryRulesAll.RuleOptionStringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisagreeTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.DisagreeTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisagreeTimesNull()
            Me(Me.tableqryRulesAll.DisagreeTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTooHardToImplementTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.TooHardToImplementTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTooHardToImplementTimesNull()
            Me(Me.tableqryRulesAll.TooHardToImplementTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIgnoreTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.IgnoreTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIgnoreTimesNull()
            Me(Me.tableqryRulesAll.IgnoreTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDontUnderstandTimesNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.DontUnderstandTimesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDontUnderstandTimesNull()
            Me(Me.tableqryRulesAll.DontUnderstandTimesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScriptLimitationNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.ScriptLimitationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScriptLimitationNull()
            Me(Me.tableqryRulesAll.ScriptLimitationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeTakenNull() As Boolean
            Return Me.IsNull(Me.tableqryRulesAll.TimeTakenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeTakenNull()
            Me(Me.tableqryRulesAll.TimeTakenColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class qryRulesAllRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As qryRulesAllRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As qryRulesAllRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As qryRulesAllRow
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
    
    Public Delegate Sub qryRulesAllRowChangeEventHandler(ByVal sender As Object, ByVal e As qryRulesAllRowChangeEvent)
End Class
