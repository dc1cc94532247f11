' Compares database and column collations against the collation set in Tools > Options
' (Configuration.DatabaseCollation), then reports or prints each mismatch. ReportGenerate and
' ScriptGenerate follow the same two paths. With the all-database setting on, they check every
' stored database row for the current server; otherwise they check the current database and, when
' the column option is set, every column of its tables. ReportGenerate writes and counts report
' rows, while ScriptGenerate only emits PRINT statements under a warning header. Option Compare
' Text makes the = and <> string tests in this file case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common

Namespace Rules
Partial Public Class RuleDbCollationVsUserDefinedCollation
	Inherits SQLAuditorRuleBase

	''' <summary>
	''' Keys the stored rule options; its single member is passed to RuleOptionsManager to read and
	''' write the column-check flag.
	''' </summary>
	Private Enum EOptionField
		CheckColumnCollation
	End Enum

#Region " Rule's Options Constants "
	''' <summary>
	''' Warning placed in the header of every generated script, because the script only prints
	''' mismatches and changes no collation.
	''' </summary>
	Private Shared WARNING1 As String = _
		"** Script cannot be generated for this rule." & Environment.NewLine & _
		"** The database must be rebuilt to change the collation for SQL 2000" & Environment.NewLine & _
		"** see the CYVETO Knowledge Base for more information " & Environment.NewLine & _
		"** http://www.vendor.example/kb/KB.aspx?KBID=Q711843"

#End Region

	''' <summary>
	''' Each mismatch adds one report row with object ID 0 under the database name and adds one to
	''' errorCount, which becomes the result. For example, with Latin1_General_CI_AS set in options,
	''' a database collated latin1_general_ci_as matches and gives no row, while
	''' SQL_Latin1_General_CP1_CI_AS gives one.
	''' </summary>
	Public Overrides Function ReportGenerate() As CYVETO.SQLAuditor.Common.ReportGenerateResult
		Dim strServerName As String = SQLServerCurr.ServerName
		Dim strUserDefinedCollation As String = Configuration.DatabaseCollation
		Dim errorCount As Integer = 0

		If Configuration.IsCheckAllDatabaseCollation Then
			'generally this rule as be applied to all database CollationVSInstanceCollation
			Dim dt As New DataTable
			GetTableFromAccessDB(dt, String.Format("select * from gp_schemaDatabases_SelectAll where databaseServer='{0}'", Replace(strServerName, "'", "''")), CommandType.Text)
			Dim dsSchemaDatabase As New schemaDatabasesDataSet
			Dim databasesService As New schemaDatabasesService
			' Loads every stored database row; the loop below keeps only rows whose server matches
			' the current server name.
			databasesService.GetAll(dsSchemaDatabase)

			For Each objSchemaDatabase As schemaDatabasesDataSet.schemaDatabasesRow In dsSchemaDatabase.schemaDatabases.Rows()
				' And, unlike AndAlso, evaluates both tests; a row from another server is skipped
				' even when its collation differs.
				If objSchemaDatabase.Collation.ToLower <> strUserDefinedCollation.ToLower And (objSchemaDatabase.DatabaseServer = strServerName) Then
					Dim errorText As String = String.Format("Database [{0}] collation '{1}' is different from collation '{2}' defined in Tools > Options", objSchemaDatabase.DatabaseName, objSchemaDatabase.Collation, strUserDefinedCollation)
					InsertReportRow(0, objSchemaDatabase.DatabaseName, errorText)
					errorCount += 1
				End If
			Next
		Else
			' Without the all-database setting, only the current database is checked, plus its
			' columns when the column option is on.
			Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
			If objSchemaDatabase.Collation <> strUserDefinedCollation And (objSchemaDatabase.ServerName = strServerName) Then
				Dim errorText As String = String.Format("Database collation [{0}] is different from collation [{1}] defined in Tools > Options", objSchemaDatabase.Collation, strUserDefinedCollation)
				InsertReportRow(0, objSchemaDatabase.Name, errorText)
				errorCount += 1
			End If

			If MyRuleOption.CheckColumnCollation Then
				For Each objSchemaTable As SQLSchemaTable In objSchemaDatabase.Tables
					For Each objSchemaColumn As SQLSchemaColumn In objSchemaTable.Columns
						' Columns with no recorded collation are skipped, and AndAlso stops before
						' comparing them.
						If objSchemaColumn.Collation <> String.Empty AndAlso objSchemaColumn.Collation <> strUserDefinedCollation Then
							Dim errorText As String = String.Format("[{2}].[{3}] collation [{0}] is different from collation [{1}] defined in Tools > Options", objSchemaColumn.Collation, strUserDefinedCollation, objSchemaTable.Name, objSchemaColumn.Name)
							InsertReportRow(0, objSchemaDatabase.Name, errorText)
							errorCount += 1
						End If
					Next
				Next
			End If
		End If

		Return New CYVETO.SQLAuditor.Common.ReportGenerateResult(errorCount)
	End Function

	''' <summary>
	''' Takes the same two paths as ReportGenerate but emits one PRINT statement per mismatch
	''' instead of report rows, so the script lists differences without altering anything.
	''' </summary>
	Public Overrides Function ScriptGenerate() As String
		Dim scriptBuilder As SQLScript = GetSQLScriptBuilder()
		scriptBuilder.AppendHeader(RuleTitle, ScriptActionDescription, New String() {WARNING1}, True)
		Dim strServerName As String = SQLServerCurr.ServerName
		Dim strUserDefinedCollation As String = Configuration.DatabaseCollation
		Dim errorCount As Integer = 0

		If Configuration.IsCheckAllDatabaseCollation Then
			'generally this rule as be applied to all database CollationVSInstanceCollation
			Dim dt As New DataTable
			GetTableFromAccessDB(dt, String.Format("select * from gp_schemaDatabases_SelectAll where databaseServer='{0}'", Replace(strServerName, "'", "''")), CommandType.Text)
			Dim dsSchemaDatabase As New schemaDatabasesDataSet
			Dim databasesService As New schemaDatabasesService
			databasesService.GetAll(dsSchemaDatabase)

			For Each objSchemaDatabase As schemaDatabasesDataSet.schemaDatabasesRow In dsSchemaDatabase.schemaDatabases.Rows()
				If objSchemaDatabase.Collation.ToLower <> strUserDefinedCollation.ToLower And (objSchemaDatabase.DatabaseServer = strServerName) Then
					Dim errorText As String = String.Format("Database [{0}] collation '{1}' is different from collation '{2}' defined in Tools > Options", objSchemaDatabase.DatabaseName, objSchemaDatabase.Collation, strUserDefinedCollation)
					scriptBuilder.AppendPrintStatement(errorText)
				End If
			Next
		Else
			Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
			If objSchemaDatabase.Collation <> strUserDefinedCollation And (objSchemaDatabase.ServerName = strServerName) Then
				Dim errorText As String = String.Format("Current database collation [{0}] is different from collation [{1}] defined in Tools > Options", objSchemaDatabase.Collation, strUserDefinedCollation)
				scriptBuilder.AppendPrintStatement(errorText)
			End If

			If MyRuleOption.CheckColumnCollation Then
				For Each objSchemaTable As SQLSchemaTable In objSchemaDatabase.Tables
					For Each objSchemaColumn As SQLSchemaColumn In objSchemaTable.Columns
						If objSchemaColumn.Collation <> String.Empty AndAlso objSchemaColumn.Collation <> strUserDefinedCollation Then
							Dim errorText As String = String.Format("[{2}].[{3}] collation [{0}] is different from collation [{1}] defined in Tools > Options", objSchemaColumn.Collation, strUserDefinedCollation, objSchemaTable.Name, objSchemaColumn.Name)
							scriptBuilder.AppendPrintStatement(errorText)
						End If
					Next
				Next
			End If
		End If

		Return scriptBuilder.ToString
	End Function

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

	Public Overrides ReadOnly Property WizardDescription() As String
		Get
			Return "SQL Script"
		End Get
	End Property

	Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
		Return False
	End Function

	''' <summary>
	''' After a script runs, marks the server's database collection as no longer current so the
	''' schema is treated as stale.
	''' </summary>
	Public Overrides Sub ScriptHasBeenRun()
		SQLServerCurr.Databases.IsSchemaCurrent = False
	End Sub

	''' <summary>
	''' Refresh is needed unless the server, the current database and its tables are all flagged
	''' current; tables count here because the column check reads their columns.
	''' </summary>
	Public Overrides Function IsRefreshRequired() As Boolean
		Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current

		If SQLServerCurr.IsSchemaCurrent AndAlso objSchemaDatabase.IsSchemaCurrent AndAlso objSchemaDatabase.Tables.IsSchemaCurrent Then
			Return False
		Else
			Return True
		End If

	End Function

#Region " Rule Options "
	Public ReadOnly Property MyRuleOption() As RuleDbCollationVsUserDefinedCollationOption
		Get
			Return m_ruleOption
		End Get
	End Property
	''' <summary>
	''' Creates a fresh option object on each call, and MyRuleOption returns Nothing until this has
	''' run. CType from the stored string to Boolean throws InvalidCastException unless the string
	''' is a Boolean form such as True or False. IsCheckAllDatabase is copied from the global
	''' configuration, not from the stored rule options.
	''' </summary>
	Public Overrides Function LoadRuleOptions() As Boolean
		m_ruleOption = New RuleDbCollationVsUserDefinedCollationOption
		m_ruleOption.EnumRuleID = ERuleID.RuleDbCollationVsUserDefinedCollation

#Region " Load your rule options here "
		MyRuleOption.CheckColumnCollation = CType(RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.CheckColumnCollation, True), Boolean)
		MyRuleOption.IsCheckAllDatabase = Configuration.IsCheckAllDatabaseCollation
#End Region

		Return True 'RETURN TRUE TO INDICATE SUCCESS
	End Function
	''' <summary>
	''' Only CheckColumnCollation is persisted. If LoadRuleOptions never ran, m_ruleOption is
	''' Nothing and the function ends without a Return, giving the Boolean default False.
	''' </summary>
	Public Overrides Function SaveRuleOptions() As Boolean
		If Not m_ruleOption Is Nothing Then
			RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.CheckColumnCollation, MyRuleOption.CheckColumnCollation)
			Return True 'RETURN TRUE TO INDICATE SUCCESS
		End If

	End Function

	''' <summary>
	''' Depends on LoadRuleOptions having created the option object; the reset is in memory only,
	''' and nothing is stored until SaveRuleOptions runs.
	''' </summary>
	Public Overrides Sub ResetRuleOptions()
		MyRuleOption.CheckColumnCollation = True
		MyRuleOption.IsCheckAllDatabase = False
		MyRuleOption.UserDefinedCollation = Configuration.DatabaseCollationUSADefaultValue
	End Sub

#End Region
End Class
End Namespace
