' Reads and writes whole tables through one shared OLE DB connection, and builds small typed
' summary tables describing a processed database, its schema statistics and its selected rules.
' FillTable and UpdateDataTable both call CreateConnection first, so the shared connection is
' created on first use and reused afterwards. The data adapters open and close that connection
' around each Fill or Update. FillTable turns null numeric cells into zero through
' FormatDataTable. Each Generate method builds a fresh table and calls AcceptChanges, so its rows
' end in the Unchanged state rather than Added.
Imports System.Data
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD.Data
Imports System.Data.OleDb
Imports System.Diagnostics

Public Class DataManager

    ''' <summary>
    ''' Shared by every caller of FillTable and UpdateDataTable, and only assigned while it is still
    ''' Nothing.
    ''' </summary>
    Private Shared m_conn As OleDbConnection

    Private Shared Sub CreateConnection()
        If m_conn Is Nothing Then
            m_conn = New OleDbConnection(Configuration.CnnStringForNorreTorData2002)
        End If
    End Sub

    ''' <summary>
    ''' Doubles each closing bracket so the name can sit inside [ ] in the select text; for example
    ''' a]b becomes a]]b, giving [a]]b]. A null name gives an empty string, so the text becomes
    ''' select * from [].
    ''' </summary>
    Private Shared Function QuoteTableName(ByVal tableName As String) As String
        If tableName Is Nothing Then
            Return String.Empty
        End If
        Return tableName.Replace("]", "]]")
    End Function

    ''' <summary>
    ''' Fill appends rows to whatever p_table already holds and returns how many rows it added. If
    ''' any step throws, the exception is swallowed and the function returns 0, the Integer default.
    ''' </summary>
    Public Shared Function FillTable(ByRef p_table As DataTable, ByVal sourceTableName As String) As Integer
        Try
            CreateConnection()
            Dim selectCmd As New OleDbCommand(String.Format("select * from [{0}]", QuoteTableName(sourceTableName)), m_conn)
            Dim adapter As New OleDbDataAdapter(selectCmd)
            Dim rowCount As Integer = adapter.Fill(p_table)

            ' Runs after Fill, and it ends with AcceptChanges, so the zeros written here are not
            ' later treated as pending edits by UpdateDataTable.
            FormatDataTable(p_table)
            Return rowCount
        Catch
            'nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the table's pending Added, Modified and Deleted rows back through commands generated
    ''' from the same select. The builder can only generate update and delete commands when the
    ''' select returns key information; otherwise the call throws, the message is traced, and the
    ''' function returns 0.
    ''' </summary>
    Public Shared Function UpdateDataTable(ByRef p_table As DataTable, ByVal sourceTableName As String) As Integer
        Try
            CreateConnection()
            Dim selectCmd As New OleDbCommand(String.Format("select * from [{0}]", QuoteTableName(sourceTableName)), m_conn)
            Dim adapter As New OleDbDataAdapter(selectCmd)
            Dim cmdBuilder As New OleDbCommandBuilder(adapter)
            cmdBuilder.RefreshSchema()

            ' Set before the Get calls, so generated column names are bracketed the same way as
            ' the select text.
            With cmdBuilder
                .QuotePrefix = "["
                .QuoteSuffix = "]"
            End With

            adapter.UpdateCommand = cmdBuilder.GetUpdateCommand()
            adapter.DeleteCommand = cmdBuilder.GetDeleteCommand()
            adapter.InsertCommand = cmdBuilder.GetInsertCommand()

            Return adapter.Update(p_table)
        Catch ex As Exception
            Trace.WriteLine(ex.Message)
            'nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets each DBNull cell in a numeric column to 0. AcceptChanges then leaves every row
    ''' Unchanged.
    ''' </summary>
    Private Shared Sub FormatDataTable(ByRef table As DataTable)
        For Each col As DataColumn In table.Columns
            If IsNumericDataType(col.DataType) Then
                For Each row As DataRow In table.Rows
                    If row(col.ColumnName) Is Nothing OrElse row(col.ColumnName) Is DBNull.Value Then
                        row(col.ColumnName) = 0
                    End If
                Next
            End If
        Next
        table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Only these six types count as numeric; Byte, unsigned integers and other types return False
    ''' and keep their nulls.
    ''' </summary>
    Private Shared Function IsNumericDataType(ByVal t As Type) As Boolean
        If (t Is GetType(Int16)) OrElse _
        (t Is GetType(Int32)) OrElse _
        (t Is GetType(Int64)) OrElse _
        (t Is GetType(Double)) OrElse _
        (t Is GetType(Single)) OrElse _
        (t Is GetType(Decimal)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' In Visual Basic a Nothing string compares equal to String.Empty, so a missing or empty name
    ''' on either argument returns Nothing.
    ''' </summary>
    Protected Function GenerateDatabaseTable(ByVal sqlServerName As String, ByVal databaseName As String) As ProcessedDatabaseDataSet.ProcessedDatabaseDataTable
        If sqlServerName <> String.Empty AndAlso databaseName <> String.Empty Then
            Dim dt As New ProcessedDatabaseDataSet.ProcessedDatabaseDataTable
            Dim dr As ProcessedDatabaseDataSet.ProcessedDatabaseRow = dt.NewProcessedDatabaseRow

            dr.SQLServerName = sqlServerName
            dr.DatabaseName = databaseName
            dr.CYVETOContentID = ""
            dr.UserName = Environment.UserDomainName + "\" + Environment.UserName
            dt.AddProcessedDatabaseRow(dr)
            dt.AcceptChanges()

            Return dt
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' The DataSet must contain tables with exactly these names; if one is absent, Tables(name)
    ''' returns Nothing and reading its Rows throws.
    ''' </summary>
    Protected Function GenerateDatabaseSchemaTable(ByVal schemaDataSet As DataSet) As ProcessedDatabaseStatsDataSet.ProcessedDatabaseStatsDataTable
        Dim dt As New ProcessedDatabaseStatsDataSet.ProcessedDatabaseStatsDataTable
        Dim dr As ProcessedDatabaseStatsDataSet.ProcessedDatabaseStatsRow = dt.NewProcessedDatabaseStatsRow

        dr.ProcessedDatabaseID = 0
        dr.Tables = schemaDataSet.Tables("Tables").Rows.Count
        dr.Columns = schemaDataSet.Tables("Columns").Rows.Count
        dr.Triggers = schemaDataSet.Tables("Triggers").Rows.Count
        dr.Views = schemaDataSet.Tables("Views").Rows.Count
        dr.StoredProcedures = schemaDataSet.Tables("StoredProcedures").Rows.Count
        dr.StoredProceduresParameters = schemaDataSet.Tables("StoredProceduresParameters").Rows.Count
        dr.UserDefinedDataTypes = schemaDataSet.Tables("UserDataTypes").Rows.Count
        dr.UserDefinedFunctions = schemaDataSet.Tables("UserDefinedFunctions").Rows.Count
        dr.Indexes = schemaDataSet.Tables("Indexes").Rows.Count
        dr.Constraints = schemaDataSet.Tables("Constraints").Rows.Count
        dr.WordsOfFunctions = CalculateWords(schemaDataSet.Tables("UserDefinedFunctions"), "SQLScript")
        dr.WordsOfProcs = CalculateWords(schemaDataSet.Tables("StoredProcedures"), "SQLScript")
        dr.WordsOfTriggers = CalculateWords(schemaDataSet.Tables("Triggers"), "SQLScript")
        dr.WordsOfViews = CalculateWords(schemaDataSet.Tables("Views"), "SQLScript")
        dr.CalcComplexity = 0
        dt.AddProcessedDatabaseStatsRow(dr)

        dt.AcceptChanges()

        Return dt
    End Function

    ''' <summary>
    ''' Adds one row for each rule that is enabled and marked HasToBeProcessed. A disabled rule is
    ''' skipped even when it is marked.
    ''' </summary>
    Protected Function GenerateRuleProcessTable(ByVal ruleTable As CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet.tblRuleDataTable) As RuleUsageDataSet.RuleUsageDataTable
        Dim dt As New RuleUsageDataSet.RuleUsageDataTable
        Dim dr As RuleUsageDataSet.RuleUsageRow

        For Each ruleRow As CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet.tblRuleRow In ruleTable.Rows
            'Exclude disabled rules
            If Not ruleRow.IsEnabled Then
                Continue For
            End If

            'Include all rules that have been selected to be processed
            If ruleRow.HasToBeProcessed Then

                dr = dt.NewRuleUsageRow
                dr.ProcessedDatabaseID = 0
                dr.RuleID = ruleRow.RuleIntID
                dr.IsSelected = True
                ' The lookup uses RuleID, while the row stores RuleIntID.
                dr.IsImplemented = CYVETO.SQLAuditor.Business.CYVETOGeneral.RuleCollection.GetRule(ruleRow.RuleID).IsImplemented
                dr.RuleOpinionID = 0
                dr.RuleOptions = String.Empty
                dr.CYVETOContactID = Configuration.CYVETOContactIDForLogUsage
                dt.AddRuleUsageRow(dr)
            End If
        Next

        dt.AcceptChanges()

        Return dt
    End Function

    ''' <summary>
    ''' Lowercases the source, then replaces a leading ".", "(local)" or "(localhost)" with the
    ''' computer name and adds the domain. For example, .\sqlexpress on machine PC1 in domain DOM
    ''' becomes DOM\PC1\sqlexpress.
    ''' </summary>
    Protected Shared Function GetSQLServerName(ByVal datasource As String) As String
        datasource = datasource.ToLower()

        Dim typicalLocalServerNameIndicators As String() = New String() {".", "(local)", "(localhost)"}
        Dim localServerNameIndicator As String

        For Each localServerNameIndicator In typicalLocalServerNameIndicators
            If datasource.StartsWith(localServerNameIndicator) Then
                Dim computerName As String = My.Computer.Name
                ' StartsWith matched, so IndexOf is 0 and the rest after the indicator is kept
                ' unchanged.
                datasource = computerName & datasource.Substring(datasource.IndexOf(localServerNameIndicator) + localServerNameIndicator.Length)
                Exit For
            End If
        Next

        If Environment.UserDomainName <> String.Empty Then
            datasource = Environment.UserDomainName + "\" + datasource
        End If

        Return datasource
    End Function

    ''' <summary>
    ''' Counts words in a column by splitting on single spaces. For example, "select  a  from t"
    ''' collapses to "select a from t", giving 4 words. Tabs and newlines do not separate words. A
    ''' leading space adds an empty piece, and an empty script still counts as 1.
    ''' </summary>
    Private Shared Function CalculateWords(ByVal table As DataTable, ByVal columnName As String) As Integer
        Dim intWords As Integer = 0

        For Each row As DataRow In table.Rows
            If Not (row(columnName) Is Nothing OrElse row(columnName) Is DBNull.Value) Then
                Dim sqlScript As String = row(columnName).ToString
                ' One Replace pass can leave double spaces behind, because four spaces become two,
                ' so the loop repeats until none remain.
                While sqlScript.IndexOf("  ") >= 0
                    sqlScript = sqlScript.Replace("  ", " ")
                End While
                intWords += sqlScript.Split(" ").Length
            End If
        Next

        Return intWords

    End Function

    ''' <summary>
    ''' Overridable, so a derived class can supply its own connectivity check.
    ''' </summary>
    Protected Overridable Function IsConnectedToInternet() As Boolean
        Return Registration.IsConnectedToInternet
    End Function

End Class
