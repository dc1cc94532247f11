' Flags tables whose estimated maximum row size exceeds SQLSERVER_MAXROWSIZE and reports them,
' then turns those findings into a printed SQL script. ReportGenerate reads table names and IDs
' from the auditor data's schemaTables table. For each table it runs count and sum queries against
' syscolumns and systypes on SQL Server and builds a row-size estimate. Each table over the limit
' goes into tableCollection (name to size), and optionally into tblReport. ScriptGenerate reads
' that shared dictionary, running the report without inserts first if it has never been filled,
' and lists each table's columns from the schema service.
Imports CYVETO.SQLAuditor.Business.ApplicationCore

Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.DatabaseSchema
Imports CYVETO.SQLAuditor.Common

Namespace Rules

	Public Class RuleRowWontFitOnPage
		Inherits SQLAuditorRuleBase

		''' <summary>
		''' Maps each over-limit table name to its computed row size as a string. It is rebuilt on
		''' every ReportGenerate call and read by ScriptGenerate. StringDictionary keys are stored
		''' lower-cased, so a repeated name makes Add throw.
		''' </summary>
		Private tableCollection As Specialized.StringDictionary


		Public Overrides ReadOnly Property WillConnectSQLServer() As Boolean
			Get
				Return True
			End Get
		End Property


		''' <summary>
		''' "Report" for a rule that has a report.
		''' 
		''' May also include script or execute.  
		''' </summary>
		Public Overrides Function ReportGenerate() As ReportGenerateResult
			Return ReportGenerate(True)
		End Function

		''' <summary>
		''' willInsertReportRow = False runs only the size checks and fills tableCollection, without
		''' writing to tblReport.
		''' </summary>
		Private Overloads Function ReportGenerate(ByVal willInsertReportRow As Boolean) As ReportGenerateResult

			Dim conSS As New Data.SqlClient.SqlConnection(WorkingDatabaseSettings.CnnString)
			Dim conMS As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
			Dim cmdMS As New System.Data.OleDb.OleDbCommand("SELECT [name], [ID] FROM [schemaTables] ORDER BY [name]", conMS)

			Dim adapInsertReportRow As New OleDb.OleDbDataAdapter("SELECT * FROM [tblReport] WHERE RuleID=?", conMS)
			Dim commBuildReportRow As OleDb.OleDbCommandBuilder

			' The OleDb "?" placeholder is positional, so this single parameter binds the rule ID
			' that limits dtReport to this rule's existing report rows.
			adapInsertReportRow.SelectCommand.Parameters.AddWithValue("RuleID", strRuleID)
			' AddWithKey brings in key and column schema when dtReport is filled, so rows added
			' later carry the table's constraints.
			adapInsertReportRow.MissingSchemaAction = MissingSchemaAction.AddWithKey
			commBuildReportRow = New OleDb.OleDbCommandBuilder(adapInsertReportRow)
			' Brackets quote the generated identifiers, such as the Name column, in the insert
			' statement built for tblReport.
			commBuildReportRow.QuotePrefix = "["
			commBuildReportRow.QuoteSuffix = "]"

			Dim rowReport As DataRow
			Dim dtReport As New DataTable("tblReport")


			If tableCollection Is Nothing Then
				tableCollection = New Specialized.StringDictionary
			Else
				tableCollection.Clear()
			End If


			Try
				conSS.Open()
				conMS.Open()
				' Filled rows stay Unchanged, so Update at the end sends only the rows added in
				' this run as inserts.
				adapInsertReportRow.Fill(dtReport)

				Dim tableReader As OleDb.OleDbDataReader
				Dim tableId As String
				Dim tableName As String
				Dim sql As String
				Dim cmdSS As Data.SqlClient.SqlCommand
				Dim fixedColumnCount As Integer
				Dim variableColumnCount As Integer
				Dim maxVariableColumnSize As Integer
				Dim bitColumnCount As Integer
				Dim nullBitmapLength As Integer
				Dim bitDataLength As Integer
				Dim maxRowDataSize As Integer
				Dim variableDataLength As Integer
				Dim variableDataSize As Integer
				Dim rowSize As Integer
				Dim summary As String


				tableReader = cmdMS.ExecuteReader

				Do While tableReader.Read

					' Get details of current table
					tableName = tableReader("name").ToString
					tableId = tableReader("ID").ToString

					' This counts every column of the table, whatever its type; the count is later
					' used as Num_Cols for the null bitmap.
					sql = "SELECT count(*) FROM syscolumns WHERE id = @id"
					cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
					cmdSS.Parameters.AddWithValue("@id", tableId)
					fixedColumnCount = Convert.ToInt32(cmdSS.ExecuteScalar)


					'-      2 + ((Num_Cols + 7) / 8)
					'Null_Bitmap
					'length of a bitmap for all columns

					sql = "SELECT count(*) FROM syscolumns INNER JOIN systypes ON syscolumns.xusertype = systypes.xusertype WHERE id = @id AND systypes.variable = 0 AND systypes.name <> 'bit'"
					cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
					cmdSS.Parameters.AddWithValue("@id", tableId)
					' This counts non-variable, non-bit columns; the next query sums their
					' declared lengths as the fixed data size.
					variableColumnCount = Convert.ToInt32(cmdSS.ExecuteScalar)
					'The variable_data_size part is not included if: 
					'Num_Variable_Cols = 0.

					If variableColumnCount = 0 Then
						maxVariableColumnSize = 0
					Else
						sql = "SELECT sum(syscolumns.length) FROM syscolumns INNER JOIN systypes ON syscolumns.xusertype = systypes.xusertype WHERE id = @id AND systypes.variable = 0 AND systypes.name <> 'bit'"
						cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
						cmdSS.Parameters.AddWithValue("@id", tableId)
						maxVariableColumnSize = Convert.ToInt32(cmdSS.ExecuteScalar)

					End If


					sql = "SELECT count(*) FROM syscolumns INNER JOIN systypes ON syscolumns.xusertype = systypes.xusertype WHERE id = @id AND systypes.name = 'bit'"
					cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
					cmdSS.Parameters.AddWithValue("@id", tableId)
					bitColumnCount = Convert.ToInt32(cmdSS.ExecuteScalar)

					'Null_Bitmap The null bitmap consists of these, including bit columns. 
					'The null bitmap length is not included if: 
					'Num_Variable_Cols = 0.

					If bitColumnCount = 0 Then
						bitDataLength = 0
					Else
						' Bit columns share bytes eight at a time, so for example 9 bit columns
						' give Ceiling(9 / 8) = 2 bytes, added to the fixed size.
						bitDataLength = Convert.ToInt32(Math.Ceiling(bitColumnCount / 8))
						maxVariableColumnSize += bitDataLength
					End If

					sql = "SELECT count(*) FROM syscolumns INNER JOIN systypes ON syscolumns.xusertype = systypes.xusertype WHERE id = @id AND systypes.variable = 1"
					cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
					cmdSS.Parameters.AddWithValue("@id", tableId)
					' The same variable is reused here for the count of variable-length columns,
					' replacing the earlier value before anything reads it.
					variableColumnCount = Convert.ToInt32(cmdSS.ExecuteScalar)

					If variableColumnCount = 0 Then
						maxRowDataSize = 0
					Else
						sql = "SELECT sum(syscolumns.length) FROM syscolumns INNER JOIN systypes ON syscolumns.xusertype = systypes.xusertype WHERE id = @id AND systypes.variable = 1"
						cmdSS = New Data.SqlClient.SqlCommand(sql, conSS)
						cmdSS.Parameters.AddWithValue("@id", tableId)
						' The sum of declared lengths is the largest number of bytes the variable
						' columns can hold.
						maxRowDataSize = Convert.ToInt32(cmdSS.ExecuteScalar)
					End If

					If maxVariableColumnSize = 0 Then
						nullBitmapLength = 0
					Else
						' For example, 10 columns give (10 + 7) \ 8 = 2
						' bytes. This is skipped when there is no fixed data.
						nullBitmapLength = (fixedColumnCount + 7) \ 8
					End If

					If variableColumnCount = 0 Then
						variableDataLength = 0
						variableDataSize = 0
					Else
						variableDataLength = variableColumnCount * 2
						' For example, 3 variable columns totalling 200 bytes give 2 + 6 + 200 =
						' 208.
						variableDataSize = 2 + variableDataLength + maxRowDataSize
					End If

					' For example, 15 columns with 100 fixed bytes, 3 bits and 2 variable columns
					' of 300 bytes give 14 + 101 + 2 + 2 + 306 + 2 = 427.
					rowSize = 14 + maxVariableColumnSize + 2 + nullBitmapLength + variableDataSize + 2


					If rowSize > SQLSERVER_MAXROWSIZE Then
						rowReport = dtReport.NewRow
						summary = String.Format("Table has a row size of {0} bytes when the maximum is {1}", rowSize, SQLSERVER_MAXROWSIZE)
						' tableCollection is filled whether or not report rows are written, which
						' ScriptGenerate depends on.
						If willInsertReportRow Then
							With rowReport
								.BeginEdit()
								.Item("Name") = tableName
								.Item("CategoryID") = CategoryID
								.Item("Summary") = summary
								.Item("RuleID") = strRuleID
								.BeginEdit()
							End With
							dtReport.Rows.Add(rowReport)
						End If
						tableCollection.Add(tableName, rowSize.ToString)
					End If

				Loop


				tableReader.Close()


				' Update the database if required
				If willInsertReportRow Then
					' The insert command is taken from the command builder only after all rows are
					' added, and then Update writes the new rows in one call.
					adapInsertReportRow.InsertCommand = commBuildReportRow.GetInsertCommand
					adapInsertReportRow.Update(dtReport)
				End If

			Finally
				' Both connections are closed here even when a query throws partway through the
				' table loop.
				conMS.Close()
				conSS.Close()
			End Try


		End Function


		''' <summary>
		''' Output is a script of print statements that shows the size formula and then the column
		''' listing of each over-limit table.
		''' </summary>
		Public Overrides Function ScriptGenerate() As String

			Dim dsColumns As schemaColumnsDataSet
			Dim formatStringPrint As String
			Dim maxDashes As Integer
			Dim i As Integer
			Dim columnRows() As schemaColumnsDataSet.schemaColumnsRow
			Dim columnRow As schemaColumnsDataSet.schemaColumnsRow
			Dim strTable As String
			Dim filter As String
			Dim script As SQLScript = GetSQLScriptBuilder()

			script.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)
			script.AppendPrintStatement("Row_Size = Fixed_Data_Size + Variable_Data_Size + Null_Bitmap + 4", 0)
			script.AppendPrintStatement("  - Num_Cols = total number of columns (fixed-length and variable-length)", 0)
			script.AppendPrintStatement("  - Fixed_Data_Size = total byte size of all fixed-length columns", 0)
			script.AppendPrintStatement("  - Num_Variable_Cols = number of variable-length columns", 0)
			script.AppendPrintStatement("  - Max_Var_Size = maximum byte size of all variable-length columns", 0)
			script.AppendPrintStatement("  - Null_Bitmap = 2 + ((Num_Cols + 7) / 8)", 0)
			script.AppendPrintStatement("  - Variable_Data_Size = 2 + (Num_Variable_Cols x 2) + Max_Var_Size", 0)
			script.AppendNewLine(2)

			dsColumns = New schemaColumnsDataSet
			Dim schemaColumns As New RAD.BusinessService.schemaColumnsService
			schemaColumns.GetAll(dsColumns)
			' Dictionary keys come back lower-cased, so a case-insensitive Select is needed to
			' match the stored table names.
			dsColumns.CaseSensitive = False
			dsColumns.schemaColumns.CaseSensitive = False

			formatStringPrint = "{0,-24}{1,-14}{2,-12}{3,-10}"
			maxDashes = 60

			' Results from an earlier ReportGenerate are reused as they stand; SQL Server is
			' queried only when no run has happened yet.
			If tableCollection Is Nothing Then
				ReportGenerate(False)
			End If

			i = 0
			For Each strTable In tableCollection.Keys

				script.AppendPrintStatement(String.Format("Table [{0}] has a row size of {1} bytes when the maximum is {2}", strTable, tableCollection(strTable), SQLSERVER_MAXROWSIZE))

				' Quotes are doubled because the name is placed inside a quoted literal in the
				' DataTable.Select filter.
				strTable = strTable.Replace("'", "''")
				filter = String.Format("{0}='{1}'", [Enum].GetName(GetType(schemaColumnsTable), schemaColumnsTable.ObjectName), strTable)
				columnRows = CType(dsColumns.schemaColumns.Select(filter, String.Empty), schemaColumnsDataSet.schemaColumnsRow())
				' A table with no matching schema rows gets only its size line and no column
				' table.
				If columnRows.Length > 0 Then


					script.AppendPrintStatement(String.Format(formatStringPrint, "Column Name", "Data Type", "Data Length", "Is Primary"), 0)
					script.AppendPrintStatement(String.Format("{0}", "".PadLeft(maxDashes, CChar("-"))), 0)

					For Each columnRow In columnRows

						script.AppendPrintStatement(String.Format(formatStringPrint, columnRow.Name.Replace("'", "''"), columnRow.Datatype, columnRow.Length, columnRow.Key), 0)

					Next


				End If

				i += 1


			Next

			script.AppendPrintStatement(String.Format("{0}", "".PadLeft(maxDashes, CChar("-"))), 0)
			' i counts the listed tables, so 0 or 1 prints "Table" and 2 or more prints "Tables".
			script.AppendPrintStatement(String.Format("Total {0} Table{1}", i, IIf(i > 1, "s", String.Empty)))

			script.AppendFooter()

			Return script.ToString

		End Function


		Public Overrides ReadOnly Property CanGenerateScript() As Boolean
			Get
				Return False
			End Get
		End Property


		Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
			Get
				Return True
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

		''' <summary>
		''' Marking the tables schema stale makes IsRefreshRequired return True after a script has
		''' run.
		''' </summary>
		Public Overrides Sub ScriptHasBeenRun()
			CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.IsSchemaCurrent = False
		End Sub

		Public Overrides Function IsRefreshRequired() As Boolean
			' A refresh is skipped only when both the database and its tables are marked current.
			If CYVETOGeneral.SQLServerCurr.Databases.Current.IsSchemaCurrent And CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.IsSchemaCurrent Then
				Return False
			Else
				Return True
			End If
		End Function


	End Class

End Namespace
