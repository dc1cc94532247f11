' Finds indexes on uniqueidentifier columns and generates a script to drop them. ReportGenerate
' walks the in-memory schema of the current database and inserts one tblReport row per column and
' index pair. ScriptGenerate reads rows back through a saved query, finds each column again in the
' current schema and appends a print and a drop script for every index on it. Option Compare Text
' makes the string comparisons here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Common.Utilities
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.ApplicationCore
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Common


Namespace Rules

	Public Class RuleRowguidColumnHasIndex
		Inherits SQLAuditorRuleBase

		Private Const Queryname As String = "qryScriptRuleRowguidColumnHasIndex"


		Public Overrides Function ReportGenerate() As ReportGenerateResult
			Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
			Dim tblCurr As SQLSchemaTable
			Dim colCurr As SQLSchemaColumn
			Dim idxCurr As SQLSchemaIndex
			Dim tags As String
			Dim sqlReportInsert As String

			For Each tblCurr In dbCurr.Tables
				For Each colCurr In tblCurr.Columns
					' Under Option Compare Text, this matches the type name whatever its case.
					If colCurr.Datatype = "uniqueidentifier" Then
						For Each idxCurr In colCurr.Indexes
							tags = "Column: [" & colCurr.Name & "], Index: [" & idxCurr.Name & "]"
							' The statement is built as text, with single quotes doubled in the
							' table name and the tags. ObjectID is the table's schema ID.
							sqlReportInsert = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES " & _
								"(" & tblCurr.ID & ",'" & tblCurr.Name.Replace("'", "''") & "'," & CategoryID.ToString() & ", '" & tags.Replace("'", "''") & "','" & strRuleID & "')"
							ModifyDataInAccessDB(sqlReportInsert, CommandType.Text)
						Next
					End If
				Next
			Next


		End Function


		Public Overrides Function ScriptGenerate() As String
			Dim daData As OleDbDataAdapter
			Dim cnnData As OleDbConnection
			Dim strSQLData As String
			Dim dataset As DataTable
			Dim curTableName As String
			Dim workingTableName As String
			Dim row As DataRow
			Dim curColumn As SQLSchemaColumn
			Dim curIndex As SQLSchemaIndex
			Dim script As SQLScript

			' Use data from access data
			strSQLData = "SELECT * FROM [" & Queryname & "]"
			cnnData = New OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
			script = GetSQLScriptBuilder
			daData = New OleDbDataAdapter(strSQLData, cnnData)
			dataset = New DataTable

			Try
				' The data connection for the report is always the auditor data from the internal access database.
				cnnData.Open()

				daData.Fill(dataset)
				' Create header
				script.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)
				' Create detail for each table with a uniqueidentifier column with an index
				For Each row In dataset.Rows
					' This throws if a table or column named in the query row no longer exists in
					' the current schema; the Catch below reports the error.
					curColumn = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(row("TableName").ToString).Columns(row("ColumnName").ToString)
					workingTableName = curColumn.ObjectName
					' curTableName starts as Nothing, which VB compares as an empty string, so the
					' first row always gets a heading. Later rows get one only when the table
					' changes, which needs rows of a table to arrive together.
					If workingTableName <> curTableName Then
						script.AppendComment("Table: " & curColumn.ObjectName)
					End If

					' Every index on the column is dropped, not only the one named in the report
					' row.
					For Each curIndex In curColumn.Indexes
						script.AppendPrintStatement("Drop Index '" & curIndex.Name & "'")
						script.Append(curIndex.Script(SQLScriptType.Drop))
					Next
					curTableName = workingTableName
				Next
				script.AppendFooter()
			Catch ex As Exception
				' The error is shown in a message box, and the script built so far is still
				' returned.
				MessageBox.Show(ex.ToString, Application.ProductName & " " & New Version(Application.ProductVersion.ToString).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				cnnData.Close()
			End Try
			Return script.ToString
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

		Public Overrides Sub ScriptHasBeenRun()
			CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.IsSchemaCurrent = False
		End Sub

		Public Overrides Function IsRefreshRequired() As Boolean
			If CYVETOGeneral.SQLServerCurr.Databases.Current.IsSchemaCurrent And CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.IsSchemaCurrent Then
				Return False
			Else
				Return True
			End If
		End Function

	End Class

End Namespace
