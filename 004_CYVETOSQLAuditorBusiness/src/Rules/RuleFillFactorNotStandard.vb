' Flags each table index whose fill factor is not 90 and builds a script that rebuilds those
' indexes at 90. ReportGenerate and ScriptGenerate walk the current database's tables and indexes
' the same way, handling only the first of consecutive entries that share a name. ReportGenerate
' inserts one tblReport row per flagged index. ScriptGenerate drops the relations on the index
' columns, drops and recreates the index, then restores those relations. ScriptHasBeenRun marks
' the tables stale, so IsRefreshRequired then asks for a refresh.
Option Compare Text

Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.Common

Namespace Rules
Public Class RuleFillFactorNotStandard
	Inherits SQLAuditorRuleBase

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

	Public Overrides Function ReportGenerate() As ReportGenerateResult
		'Declare Variables 
		Dim objSchemaDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
		Dim objSchemaTable As SQLSchemaTable
		Dim objSchemaIndex As SQLSchemaIndex
		Dim objSchemaColumn As SQLSchemaColumn
		Dim objReturnValue As ReportGenerateResult
		Dim CurrentIndexName As String = ""
		Dim ParameterList As String
		Dim SQL As String
		Dim Parameters As String

		For Each objSchemaTable In objSchemaDatabase.Tables
			' The remembered name is reset for each table, so an index named like the last one of
			' the previous table is still checked.
			CurrentIndexName = ""
			For Each objSchemaIndex In objSchemaTable.Indexes
				' Only the name of the previous entry is remembered, so consecutive entries of a
				' table with the same name are reported once.
				If objSchemaIndex.Name = CurrentIndexName Then
					'NOTHING
				Else
					CurrentIndexName = objSchemaIndex.Name
					'Check to see what the Fill factor is
					If objSchemaIndex.FillFactor = 90 Then
						'Do nothing
					Else
						' Each column appends its name followed by "], [", and the later Left call
						' removes the trailing ", [". With columns A and B, "Table: [T], Columns:
						' [A], [B], [" becomes "Table: [T], Columns: [A], [B]".
						Dim errorText As String = String.Concat("Table: [", objSchemaTable.Name, "], Columns: [")
						For Each objSchemaColumn In objSchemaIndex.Columns
							errorText = String.Concat(errorText, objSchemaColumn.Name, "], [")
						Next

						' Strip off Comma and space
						errorText = Left(errorText, Len(errorText) - 3)
						'Insert Row
						Parameters = objSchemaTable.ID & ",'" & Replace(objSchemaIndex.Name, "'", "''") _
												& "'," & CategoryID.ToString & ", '" & Replace(errorText, "'", "''") _
												& "','" & strRuleID & "'"
						' Quotes in the index name and summary are doubled above so the literal
						' SQL string stays well formed; the table ID and CategoryID go in unquoted
						' as numbers.
						ParameterList = "ObjectID, Name, CategoryID, Summary, RuleID"
						SQL = "INSERT INTO tblReport (" & ParameterList & ") VALUES (" & Parameters & ")"
						' Writes one row per flagged index, tagged with strRuleID to tie it to
						' this rule.
						ModifyDataInAccessDB(SQL, CommandType.Text)
					End If
				End If
			Next
		Next

		Return objReturnValue
	End Function

	Public Overrides Function ScriptGenerate() As String
		'If there are only constraints with Fillfactor <> 90
		'show a warning that constraints willing be deleted and restored.
		Cursor.Current = Cursors.WaitCursor
		' The wait cursor set just above is put back to Default only at the end, after the footer.
		Dim objScriptBuilder As SQLScript = GetSQLScriptBuilder()

		objScriptBuilder.AppendHeader(RuleTitle, ScriptActionDescription, New String() {FILLFACTOR_WARNING}, True)
		Dim objDb As SQLSchemaDatabase = SQLServerCurr.Databases.Current
		Dim objTbl As SQLSchemaTable
		Dim objIndex As SQLSchemaIndex
		Dim strCurrentIndexName As String = ""
		Dim objColumn As SQLSchemaColumn
		Dim objRelation As SQLSchemaRelation
		' Holds the relations already dropped for the current index, keyed by name, so a relation
		' touching two of its columns, or reached as both parent and child, is dropped and
		' restored once.
		Dim dicRelations As New Hashtable
		Dim colStoredProcedures As New System.Collections.Specialized.StringCollection

		For Each objTbl In objDb.Tables
			strCurrentIndexName = ""
			For Each objIndex In objTbl.Indexes
				If objIndex.Name = strCurrentIndexName Then
					'NOTHING
				Else
					strCurrentIndexName = objIndex.Name
					'Check to see what the Fill factor is
					If objIndex.FillFactor = 90 Then
						'Do nothing
					Else
						objScriptBuilder.AppendComment("Table [" & objIndex.ObjectName & "], Constraint/Index: [" & objIndex.Name & "]")
						For Each objColumn In objIndex.Columns
							' Relations on the index columns are dropped before the index so they
							' don't block dropping and recreating it.
							For Each objRelation In objColumn.ParentRelations
								If dicRelations.Contains(objRelation.Name) Then
									'Do nothing
								Else
									objScriptBuilder.AppendPrintStatement("Removing Relationship [" & objRelation.Name & "]")
									objScriptBuilder.Append(objRelation.Script(SQLScriptType.Drop))
									dicRelations.Add(objRelation.Name, objRelation)
								End If
							Next
							For Each objRelation In objColumn.ChildRelations
								If dicRelations.Contains(objRelation.Name) Then
									'Do nothing
								Else
									objScriptBuilder.AppendPrintStatement("Removing Relationship [" & objRelation.Name & "]")
									objScriptBuilder.Append(objRelation.Script(SQLScriptType.Drop))
									dicRelations.Add(objRelation.Name, objRelation)
								End If
							Next
						Next
						objScriptBuilder.AppendPrintStatement("Updating FillFactor for constraint/index: [" & objIndex.Name & "]")
						' FillFactor is set to 90 only while the drop and create scripts are
						' generated and then put back, so the in-memory schema keeps the
						' database's actual value until a refresh.
						Dim tmpFillFactor As Integer = objIndex.FillFactor
						objIndex.FillFactor = 90

						objScriptBuilder.Append(objIndex.Script(SQLScriptType.Drop))
						objScriptBuilder.Append(objIndex.Script(SQLScriptType.Create))
						objScriptBuilder.AppendLine("GO")
						objIndex.FillFactor = tmpFillFactor

						'Restore the relationships
						If dicRelations.Count > 0 Then
							For Each objRelation In dicRelations.Values
								objScriptBuilder.AppendPrintStatement("Restoring Relationship [" & objRelation.Name & "]")
								' Relations are recreated with IgnoreDataIntegrityOnCreate.
								' Hashtable order is unspecified, so the restore order need not
								' match the drop order.
								objScriptBuilder.Append(objRelation.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
								objScriptBuilder.AppendNewLine()
							Next
							' Cleared after each index so the next index drops and restores only
							' its own relations.
							dicRelations.Clear()
						End If
					End If
				End If
			Next
		Next

		objScriptBuilder.AppendFooter()
		Cursor.Current = Cursors.Default
		Return objScriptBuilder.ToString

	End Function

	Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
		Return False
	End Function
	''' <summary>
	''' Marks the current database's tables stale, which makes IsRefreshRequired return True.
	''' </summary>
	Public Overrides Sub ScriptHasBeenRun()
		Dim objSchemaDb As SQLSchemaDatabase = SQLServerCurr.Databases.Current
		objSchemaDb.Tables.IsSchemaCurrent = False
	End Sub
	''' <summary>
	''' Refresh is needed unless the current database and its tables are both flagged current.
	''' </summary>
	Public Overrides Function IsRefreshRequired() As Boolean
		Dim objSchemaDb As SQLSchemaDatabase = SQLServerCurr.Databases.Current

		If objSchemaDb.IsSchemaCurrent AndAlso objSchemaDb.Tables.IsSchemaCurrent Then
			Return False
		Else
			Return True
		End If
	End Function
End Class
End Namespace
