' Reports tables that lack a column named after the table plus a suffix, or whose such column is
' not a key. ReportGenerate reads table columns from the local database through
' clsLocalDataHandling, ordered by table name. It checks each table once through FindColumn, which
' builds the expected column name with GetDestPrimaryColumnName. LoadRuleOptions has to run first,
' because it creates the option object that FindColumn, GetDestPrimaryColumnName and SetRuleTitle
' read.
Option Compare Text
''' <summary>
''' Flags every table lacking a column named table name plus the configured suffix, and, when IsTreatAsPrimaryKey
''' is set, one where that column is not a key.
''' </summary>
Public Class RuleColumnConsistentPrimaryKey
    Inherits Rules.SQLAuditorRuleBase

    Private Enum EOptionField
        OtherSuffix
        IsTreatAsPrimaryKey
        IsDefaultSuffix
    End Enum
    ''' <summary>
    ''' Reset at the start of each ReportGenerate, so it counts only the current run.
    ''' </summary>
    Private numberOfTablesFound As Integer = 0
    Private strFormatNotFound As String = "Column [{0}] does not exist."
    Private strFormatNotFoundInTable As String = "Column [{0}ID] does not exist in Table [{0}]."
    Private strFormatNotPramiryKey As String = "Column [{0}] is not a primary key column."
    Private strFormatNotPramiryKeyInTable As String = "Column [{0}ID] is not a primary key column in Table [{0}]."
    ''' <summary>
    ''' Every report row gets this same ID.
    ''' </summary>
    Private defaultReportIDString As String = "0"
    Public Sub New()
        linkString = "," 'seperated by comma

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
        numberOfTablesFound = 0

        Dim reportRows As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable = GetResultTable()
        Dim msg As String = String.Empty
        Dim preTableName As String = String.Empty
        For Each reportRow As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsRow In reportRows.Rows
            ' Rows come sorted by ObjectName, so skipping a repeat of the previous name handles
            ' each table once; under Option Compare Text this match ignores case.
            If preTableName = reportRow.ObjectName Then Continue For
            preTableName = reportRow.ObjectName
            ' The plain existence check runs first, so a missing column gives the does-not-exist
            ' message and never the key message as well. When IsTreatAsPrimaryKey is False the
            ' second call repeats the first check and cannot fail, so only missing columns are
            ' reported.
            If Not FindColumn(reportRows, reportRow.ObjectName) Then
                msg = String.Format(strFormatNotFound, GetDestPrimaryColumnName(reportRow.ObjectName))
                numberOfTablesFound += 1
                InsertReportRow(defaultReportIDString, reportRow.ObjectName, msg)
            ElseIf Not FindColumn(reportRows, reportRow.ObjectName, MyRuleOption.IsTreatAsPrimaryKey) Then
                msg = String.Format(strFormatNotPramiryKey, GetDestPrimaryColumnName(reportRow.ObjectName))
                numberOfTablesFound += 1
                InsertReportRow(defaultReportIDString, reportRow.ObjectName, msg)
            End If
        Next
        Return New Common.ReportGenerateResult(numberOfTablesFound)
    End Function
    Public Overrides Function ScriptGenerate() As String
        Return MyBase.ScriptGenerate()
    End Function
    Public Overrides Sub ScriptHasBeenRun()

    End Sub
    Public Overrides Function IsRefreshRequired() As Boolean
        Return False
    End Function
    Private Function GetResultTable() As RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable
        Dim ds As New RAD.Data.viewschemaColumnsDataSet.viewschemaColumnsDataTable
        clsLocalDataHandling.GetTableFromAccessDB(ds, "select * from schemaColumns WHERE objecttype='Table' ORDER BY ObjectName", CommandType.Text)

        Return ds
    End Function
    Private Function FindColumn(ByVal tbl As DataTable, ByVal tblName As String) As Boolean
        Return FindColumn(tbl, tblName, False)
    End Function
    ''' <summary>
    ''' Example: table Employee with OtherSuffix Key and IsDefaultSuffix False filters
    ''' ObjectName='Employee' and [Name]='EmployeeKey', adding [Key]=True in key mode. Quotes are
    ''' doubled in both values.
    ''' </summary>
    Private Function FindColumn(ByVal tbl As DataTable, ByVal tblName As String, ByVal isFindPrimaryKey As Boolean) As Boolean
        Dim filter = String.Format("ObjectName='{0}' and [Name]='{1}'", Replace(tblName, "'", "''"), Replace(GetDestPrimaryColumnName(tblName), "'", "''"))
        If isFindPrimaryKey Then
            filter &= " and [Key]=True"
        End If
        Dim rows() As DataRow = tbl.Select(filter)
        Return rows.Length > 0
    End Function

    ''' <summary>
    ''' IsDefaultSuffix picks _defaultValue_primaryKeySuffix over OtherSuffix, so OtherSuffix is
    ''' kept but ignored while the default is on.
    ''' </summary>
    Private Function GetDestPrimaryColumnName(ByVal tblName As String) As String
        Return String.Format("{0}{1}", tblName, IIf(MyRuleOption.IsDefaultSuffix, _defaultValue_primaryKeySuffix, MyRuleOption.OtherSuffix))
    End Function
    Public ReadOnly Property MyRuleOption() As Common.RuleColumnConsistentPrimaryKeyOption
        Get
            Return m_ruleOption
        End Get
    End Property
    ''' <summary>
    ''' Always replaces the option object. A Boolean option counts as False only when it equals
    ''' CStr(False), compared without case, so a missing value or any other text means True.
    ''' </summary>
    Public Overrides Function LoadRuleOptions() As Boolean
        m_ruleOption = New Common.RuleColumnConsistentPrimaryKeyOption()
        MyRuleOption.OtherSuffix = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.OtherSuffix, _defaultValue_primaryKeySuffix)
        MyRuleOption.IsTreatAsPrimaryKey = (RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.IsTreatAsPrimaryKey, CStr(True)) <> CStr(False))
        MyRuleOption.IsDefaultSuffix = (RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.IsDefaultSuffix, CStr(True)) <> CStr(False))
        SetRuleTitle()
        Return True
    End Function
    Public Overrides Function SaveRuleOptions() As Boolean
        If Not m_ruleOption Is Nothing Then
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.OtherSuffix, MyRuleOption.OtherSuffix)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.IsTreatAsPrimaryKey, MyRuleOption.IsTreatAsPrimaryKey)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.IsDefaultSuffix, MyRuleOption.IsDefaultSuffix)
            SetRuleTitle()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Does nothing until LoadRuleOptions has created the option object. Otherwise it sets the
    ''' defaults in memory and saves them, which also refreshes the title.
    ''' </summary>
    Public Overrides Sub ResetRuleOptions()
        If Not m_ruleOption Is Nothing Then
            MyRuleOption.OtherSuffix = _defaultValue_primaryKeySuffix
            MyRuleOption.IsTreatAsPrimaryKey = True
            MyRuleOption.IsDefaultSuffix = True
            SaveRuleOptions()
        End If
    End Sub
    ''' <summary>
    ''' Example: OrderIndex 5, key mode on, and OtherSuffix Code with the default off give 5. Column
    ''' - All tables should have a consistent Primary Key column named [TableName] + "Code", eg.
    ''' EmployeeCode. followed by RuleTitleConfigureInToolsSuffix.
    ''' </summary>
    Private Sub SetRuleTitle()
        Me.RuleTitle = String.Format("{0}. Column - All tables should have a consistent{1} column named [TableName] + ""{2}"", eg. Employee{2}. {3}", OrderIndex, IIf(MyRuleOption.IsTreatAsPrimaryKey, " Primary Key", String.Empty), IIf(MyRuleOption.IsDefaultSuffix, _defaultValue_primaryKeySuffix, MyRuleOption.OtherSuffix), RuleTitleConfigureInToolsSuffix)
    End Sub
End Class
