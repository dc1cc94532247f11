' Reports tables whose key columns include none of the configured kind: a RowGuid column, or in
' the other mode an int or bigint column. ReportGenerate loads table columns from the local
' database sorted by table, checks each table once through FindColumn and counts the misses. The
' expected kind comes from MyRuleOption, which LoadRuleOptions creates; LoadRuleOptions also sets
' the title.
Option Compare Text
Public Class RuleColumnPrimaryKeyAsRowGuid
    Inherits Rules.SQLAuditorRuleBase

    Private Enum EOptionField
        ShouldBeDataType
    End Enum
    Private defaultReportIDString As String = "0"
    Public Sub New()
    End Sub
    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides Function ReportGenerate() As Common.ReportGenerateResult
        Dim reportRows As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable = GetResultTable()
        Dim msg As String = String.Empty
        Dim preTableName As String = String.Empty
        Dim numberOfTablesFound As Integer = 0

        ' The message is built once, since the mode cannot change during the run.
        msg = String.Format("No primary key column is a {0}", IIf(MyRuleOption.ShouldBeDataType = Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.int, "Int or BigInt", "RowGuid"))

        For Each reportRow As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsRow In reportRows.Rows
            ' Sorted input means a repeat of the previous ObjectName is the same table, so each
            ' table is checked once.
            If preTableName = reportRow.ObjectName Then Continue For
            preTableName = reportRow.ObjectName
            If Not FindColumn(reportRows, reportRow.ObjectName, MyRuleOption.ShouldBeDataType) Then
                InsertReportRow(defaultReportIDString, reportRow.ObjectName, msg)
                numberOfTablesFound += 1
            End If
        Next

        ' Only a run with violations gets a summary text.
        If numberOfTablesFound > 0 Then
            Return New Common.ReportGenerateResult(numberOfTablesFound, String.Format("Total {0} tables violate this rule.", numberOfTablesFound))
        Else
            Return New Common.ReportGenerateResult(0)
        End If

    End Function
    Public Overrides Function ScriptGenerate() As String
        Return MyBase.ScriptGenerate()
    End Function
    Public Overrides Sub ScriptHasBeenRun()

    End Sub
    Public Overrides Function IsRefreshRequired() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The filter's column name comes from the ObjectType member of viewschemaColumnsTable.
    ''' </summary>
    Private Function GetResultTable() As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable
        Dim ds As New RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable
        clsLocalDataHandling.GetTableFromAccessDB(ds, String.Format("select * from schemaColumns WHERE {0}='Table' Order by [ObjectName]", RAD.DatabaseSchema.viewschemaColumnsTable.ObjectType.ToString), CommandType.Text)
        Return ds
    End Function
    ''' <summary>
    ''' Any mode other than RowGuid uses the int/bigint test. A table passes if at least one of its
    ''' key columns matches, so a table with no key column always fails.
    ''' </summary>
    Private Function FindColumn(ByVal table As DataTable, ByVal tblName As String, ByVal findOption As Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType) As Boolean

        Dim filter As String = String.Empty
        If findOption = Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.RowGuid Then
            filter = String.Format("ObjectName='{0}' and [Key]=True and [Is_RowGUID]=True", Replace(tblName, "'", "''"))
        Else
            filter = String.Format("ObjectName='{0}' and [Key]=True and ([DataType]='int' or [DataType]='bigint')", Replace(tblName, "'", "''"))
        End If

        Dim rows() As DataRow = table.Select(filter)
        Return rows.Length > 0
    End Function
    Public ReadOnly Property MyRuleOption() As Common.RulePrimaryKeyColumnsOption
        Get
            Return m_ruleOption
        End Get
    End Property
    Public Overrides Function LoadRuleOptions() As Boolean
        If MyRuleOption Is Nothing Then
            m_ruleOption = New Common.RulePrimaryKeyColumnsOption()
        End If
        Dim s As String = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.ShouldBeDataType, Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.int.ToString)
        Try
            ' Parsing ignores case, so a stored rowguid gives RowGuid; text that is not a member
            ' name throws and falls back to int, which is also the default when nothing is stored.
            MyRuleOption.ShouldBeDataType = System.Enum.Parse(GetType(Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType), s, True)
        Catch
            MyRuleOption.ShouldBeDataType = Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.int
        End Try
        SetRuleTitleAndDescription()
        Return True
    End Function
    Public Overrides Function SaveRuleOptions() As Boolean
        If Not m_ruleOption Is Nothing Then
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ShouldBeDataType, MyRuleOption.ShouldBeDataType.ToString())
            SetRuleTitleAndDescription()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes int to storage and reloads, so the in-memory option and title follow. MyRuleOption
    ''' must already exist because its EnumRuleID is read.
    ''' </summary>
    Public Overrides Sub ResetRuleOptions()
        RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ShouldBeDataType, Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.int.ToString)
        LoadRuleOptions()
    End Sub
    ''' <summary>
    ''' Only the title changes; the text in parentheses is fixed here.
    ''' </summary>
    Private Sub SetRuleTitleAndDescription()
        Dim configurationInfo As String = " (configured in Tools>Options)"
        If MyRuleOption.ShouldBeDataType = Common.RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.RowGuid Then
            RuleTitle = String.Format("{0}. Columns - Consistency for Primary Key - check they are RowGuid {1}", OrderIndex, configurationInfo)
        Else
            RuleTitle = String.Format("{0}. Columns - Consistency for Primary Key - check they are Int or Big Int (recommended) {1}", OrderIndex, configurationInfo)
        End If
    End Sub
End Class
