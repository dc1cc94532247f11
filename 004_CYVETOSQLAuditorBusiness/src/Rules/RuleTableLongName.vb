' Reports tables whose names are longer than 24 characters. ReportGenerate loads every table from
' the schema service and, for each long name, builds an owner, create date, data space and
' row-count tag joined with slashes. It inserts that tag through InsertReportRow. ScriptGenerate
' passes the base overload a heading whose four parts line up with that tag's order.
Imports CYVETO.SQLAuditor.Business.ApplicationCore

Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.DatabaseSchema
Imports CYVETO.SQLAuditor.Common

Namespace Rules

	Public Class RuleTableLongName
		Inherits SQLAuditorRuleBase


		Public Overrides ReadOnly Property WillConnectSQLServer() As Boolean
			Get
				Return True
			End Get
		End Property


		Public Overrides Function ReportGenerate() As ReportGenerateResult
			Return ReportGenerate(True)
		End Function


		Public Overloads Function ReportGenerate(ByVal willInsertReportRow As Boolean) As ReportGenerateResult

			Dim tables As New schemaTablesDataSet
			Dim schemaTables As New RAD.BusinessService.schemaTablesService

			schemaTables.GetAll(tables)

			Dim table As schemaTablesDataSet.schemaTablesRow
			Dim tags As String

			For Each table In tables.schemaTables.Rows

				' A 25-character name is reported, while a name of exactly 24 characters is not.
				If table.Name.Length > 24 Then
					' The four values must stay in the same order as the heading passed in
					' ScriptGenerate, since each slash-separated part sits under the matching
					' heading part.
					tags = String.Format("{0}/{1}/{2}/{3}", table.Owner, table.CreateDate.ToString("dd-MM-yyyy HH:mm:ss"), table.DataSpaceUsed, table.Rows)
					If willInsertReportRow Then
						InsertReportRow(table.ID, table.Name, tags, table.Owner, table.Name)
					End If
				End If

			Next

		End Function


		Public Overrides Function ScriptGenerate() As String

			' The heading text names the tag's parts, in order, for the script produced by the
			' base class overload.
			Return ScriptGenerate("Owner/Create Date/Data Space(K)/Rows")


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
				Return String.Empty
			End Get
		End Property


		Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
			Return False
		End Function

		Public Overrides Sub ScriptHasBeenRun()
			' Marking the tables schema stale makes IsRefreshRequired return True after a script
			' has run.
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
