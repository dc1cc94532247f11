Option Compare Text

Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
Public Class RuleObjectIsOwnedByDbo
	Inherits SQLAuditorRuleBase

	''' <summary>
	''' Under Option Compare Text, every = and &lt;&gt; against this value is case-insensitive.
	''' "DBO" and "dbo" match with or without ToLower.
	''' </summary>
	Private strPrefixDbo As String = "dbo"

	Public Overrides ReadOnly Property CanGenerateScript() As Boolean
		Get
			Return False
		End Get
	End Property

	Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
		Get
			Return False
		End Get
	End Property

	''' <summary>
	''' Checks procedures, views and triggers. Only procedures pass their ID; views and triggers are
	''' inserted with object ID 0.
	''' </summary>
	Public Overrides Function ReportGenerate() As ReportGenerateResult
		' The rule reads the database that SQLServerCurr marks as current, and the three loops
		' below scan only that database's procedures, views and triggers.
		Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
		Dim objSchemaStoredProcedure As SQLSchemaStoredProcedure
		Dim objSchemaTrigger As SQLSchemaTrigger
		Dim objSchemaView As SQLSchemaView

		' Built once and shared by all three loops, so each report message ends with "is not owned
		' by dbo".
		Dim msgNotOwnedByDbo As String = "is not owned by " & strPrefixDbo
		Dim errorText As String

		For Each objSchemaStoredProcedure In objSchemaDatabase.StoredProcedures
			' A procedure owned by "sales" fails this test, so a row is added. Its text is "Stored
			' Procedure object name [X] is not owned by dbo".
			If Not (objSchemaStoredProcedure.Owner = strPrefixDbo) Then
				errorText = "Stored Procedure object name [" & objSchemaStoredProcedure.Name & "] " & msgNotOwnedByDbo
				' The arguments are the object ID, the object name, the message, the owner, and
				' the name again.
				InsertReportRow(objSchemaStoredProcedure.ID, objSchemaStoredProcedure.Name, errorText, objSchemaStoredProcedure.Owner, objSchemaStoredProcedure.Name)
			End If
		Next

		For Each objSchemaView In objSchemaDatabase.Views
			If Not (objSchemaView.Owner = strPrefixDbo) Then
				errorText = "View object name [" & objSchemaView.Name & "] " & msgNotOwnedByDbo
				InsertReportRow(0, objSchemaView.Name, errorText, objSchemaView.Owner, objSchemaView.Name)
			End If
		Next

		' Triggers use the same Owner test as procedures and views here, unlike the selection in
		' ScriptGenerate.
		For Each objSchemaTrigger In objSchemaDatabase.Triggers
			If Not (objSchemaTrigger.Owner = strPrefixDbo) Then
				errorText = "Trigger object name [" & objSchemaTrigger.Name & "] " & msgNotOwnedByDbo
				InsertReportRow(0, objSchemaTrigger.Name, errorText, objSchemaTrigger.Owner, objSchemaTrigger.Name)
			End If
		Next
	End Function

	Public Overrides Function ScriptGenerate() As String
		' Set before any schema work and put back to Default just before the finished script is
		' returned.
		Cursor.Current = Cursors.WaitCursor
		Dim objScriptBuilder As SQLScript = GetSQLScriptBuilder()
		' The header takes the rule title and action description and comes before all per-object
		' sections.
		objScriptBuilder.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

		Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
		Dim objSchemaStoredProcedure As SQLSchemaStoredProcedure
		Dim objSchemaTrigger As SQLSchemaTrigger
		Dim objSchemaView As SQLSchemaView

		For Each objSchemaStoredProcedure In objSchemaDatabase.StoredProcedures
			If Not (objSchemaStoredProcedure.Owner.ToLower = strPrefixDbo) Then
				objScriptBuilder.AppendComment("Stored Procedure [" & objSchemaStoredProcedure.Name & "]")
				' The format string uses {1} twice, so the name is kept and only the owner
				' changes. For owner "sales" and name "GetOrders" it prints "Renaming stored
				' procedure [sales].[GetOrders] to [dbo].[GetOrders]".
				objScriptBuilder.AppendPrintStatement(String.Format("Renaming stored procedure [{0}].[{1}] to [{2}].[{1}]", objSchemaStoredProcedure.Owner, objSchemaStoredProcedure.Name, strPrefixDbo))

				objScriptBuilder.Append(objSchemaStoredProcedure.Script(SQLScriptType.Drop))
				' The Drop script comes first so the copy under the old owner is removed before
				' the object is created with dbo passed as owner.
				objScriptBuilder.Append(objSchemaStoredProcedure.Script(SQLScriptType.Create, strPrefixDbo))
			End If
		Next

		For Each objSchemaView In objSchemaDatabase.Views
			If Not (objSchemaView.Owner.ToLower = strPrefixDbo) Then
				objScriptBuilder.AppendComment("View [" & objSchemaView.Name & "]")
				objScriptBuilder.AppendPrintStatement(String.Format("Renaming view [{0}].[{1}] to [{2}].[{1}]", objSchemaView.Owner, objSchemaView.Name, strPrefixDbo))

				objScriptBuilder.Append(objSchemaView.Script(SQLScriptType.Drop))
				' Views follow the same order as procedures: first the Drop script, then the
				' Create script with dbo as the owner.
				objScriptBuilder.Append(objSchemaView.Script(SQLScriptType.Create, strPrefixDbo))
			End If
		Next

		For Each objSchemaTrigger In objSchemaDatabase.Triggers
			' Triggers are selected by comparing Name with NameInSQLScript, not by comparing Owner
			' with dbo.
			If Not (objSchemaTrigger.Name = objSchemaTrigger.NameInSQLScript) Then
				objScriptBuilder.AppendComment("Trigger [" & objSchemaTrigger.Name & "]")
				objScriptBuilder.AppendPrintStatement(String.Format("Renaming view [{0}].[{1}] to [{2}].[{1}]", objSchemaTrigger.Owner, objSchemaTrigger.Name, strPrefixDbo))

				objScriptBuilder.Append(objSchemaTrigger.Script(SQLScriptType.Drop))
				' The Create script for a trigger receives dbo as its owner, the same as for
				' procedures and views.
				objScriptBuilder.Append(objSchemaTrigger.Script(SQLScriptType.Create, strPrefixDbo))
			End If
		Next

		' The footer has to be added before ToString so that the returned script is complete.
		objScriptBuilder.AppendFooter()

		Cursor.Current = Cursors.Default
		Return objScriptBuilder.ToString
	End Function

	Public Overrides Function IsRefreshRequired() As Boolean
		Dim objSchemaDb As SQLSchemaDatabase = SQLServerCurr.Databases.Current

		' Only the stored procedure collection is checked here, matching ScriptHasBeenRun, which
		' marks only that collection stale.
		If objSchemaDb.IsSchemaCurrent AndAlso objSchemaDb.StoredProcedures.IsSchemaCurrent Then
			Return False
		Else
			Return True
		End If
	End Function

	Public Overrides Sub ScriptHasBeenRun()
		Dim objSchemaDb As SQLSchemaDatabase = SQLServerCurr.Databases.Current

		' Marking the procedure collection stale makes IsRefreshRequired return True on its next
		' call, so the schema gets reloaded.
		objSchemaDb.StoredProcedures.IsSchemaCurrent = False
	End Sub

	Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
		' Returns False without showing any form, so this rule has no wizard step.
		Return False
	End Function
End Class
End Namespace
