' Reads and writes the auditor's local OLE DB database and a few Configuration settings. Every
' method that opens a connection creates its own from gstrCnnStrAccessAuditorData and closes it in
' a Finally block, so no connection stays open between calls; the exception is the column pair,
' which uses a connection the caller passes in. Rule SQL kept in tblRuleSQL is fetched by
' GetRulesSQL and run against the working SQL Server database by PopulateSchemaTable, whose
' results land in local schema tables, while SchemaSaveToAccessDatabase and
' SchemaDatabasesTimeUpdate copy a schema DataSet and track scan times.
' GetUserDefinedSystemColumns and UserDefinedSystemColumnUpdate must receive the same connection
' and adapter, because the first puts onto the adapter the commands that the second runs. Error
' handling differs by method: some let exceptions propagate or rewrap them, others show a message
' box and return a default; Option Compare Text makes every string = and Select Case here ignore
' case.
Option Compare Text
Option Strict On

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Microsoft.ApplicationBlocks.Data
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports CYVETO.Framework.Registration
Imports CYVETO.Framework.Utilities
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Common
Imports Regex = System.Text.RegularExpressions.Regex
''' <summary>Clas Access Database</summary>
Public Module clsLocalDataHandling

    ''' <summary>
    ''' These four names build the SQL of the two send-info methods near the end of the module,
    ''' which write and read one row of the options table by its ID; changing one name changes the
    ''' writer and the reader together, so they stay in step.
    ''' </summary>
    Private sendInfoToCYVETOOptionsName As String = "sendinfotossw"
    Private optionsTableName As String = "tblOptions"
    Private optionIdFieldName As String = "optionId"
    Private optionValueFieldName As String = "optionValue"

#Region " Standard Proc Description "

    ''' <summary>
    ''' The standard procedure description members only pass through to Configuration properties;
    ''' nothing here touches the local database.
    ''' </summary>
    Public Function GetStandardProcDescription() As String
        Return Configuration.StandardProcDescription
    End Function

    ''' <summary>
    ''' True comes back whenever the assignment completes; a failure inside the Configuration setter
    ''' surfaces as an exception, not as False.
    ''' </summary>
    Public Function UpdatedStandardProcDescription(ByVal strDescription As String) As Boolean
        Configuration.StandardProcDescription = strDescription
        Return True
    End Function

    Public Function GetStandardProcDescriptionRegex() As String
        Return Configuration.StandardProcDescriptionRegex
    End Function

    Public Function UpdatedStandardProcDescriptionRegex(ByVal strDescription As String) As Boolean
        Configuration.StandardProcDescriptionRegex = strDescription
        Return True
    End Function

    'Check if there is any row in the tblReport
    Public Function IsReportAvailable() As Boolean
        ' Counts tblReport rows on a fresh connection, and any count above zero means a report
        ' exists. Errors while opening or querying propagate after the Finally block closes the
        ' connection.
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM tblReport", cnn)
        Try
            cnn.Open()
            Dim reportRowCount As Integer = CType(cmd.ExecuteScalar, Integer)
            If reportRowCount = 0 Then
                Return False
            Else
                Return True
            End If
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

#End Region

#Region " Related to tblColumn and tblOptionStandardColumns "
    'Purpose: retrieve tblOptionStandardColumns
    Public Function GetUserDefinedSystemColumns(ByRef cnn As System.Data.OleDb.OleDbConnection, ByRef dap As System.Data.OleDb.OleDbDataAdapter) As DataSet
        ' Wires select, insert, update and delete commands onto the caller's adapter and fills the
        ' standard columns table, so the same cnn and dap must later go to
        ' UserDefinedSystemColumnUpdate, whose dap.Update runs these commands. The connection is
        ' open only for the Fill. The returned set also gets a fixed DataType lookup table built
        ' in code.
        Dim strSQL As String

        strSQL = "SELECT * FROM tblOptionStandardColumns"
        Dim cmdSelect As New OleDbCommand(strSQL, cnn)
        dap.SelectCommand = cmdSelect

        ' OLE DB binds parameters by position rather than by name, so the placeholder order in
        ' this text must match the order in which AddParameter adds them.
        Dim cmdInsert As New OleDbCommand( _
        "INSERT INTO tblOptionStandardColumns " & _
        "(ColumnName, Datatype, DefaultValue,  AllowNulls, " & _
             "Description, WithCheck,DataLength ) " & _
          "VALUES (@ColumnName, @DataType, @DefaultValue,  @AllowNulls, " & _
                  "@Description, @WithCheck, @DataLength)", cnn)
        Dim parInsertColumn As OleDbParameter = Nothing
        AddParameter(cmdInsert, parInsertColumn)
        dap.InsertCommand = cmdInsert

        ' The update runs a stored query in the local database; that query's parameter order must
        ' equal the order AddParameter produces, which ends with ColumnID.
        Dim updateCmd As New OleDbCommand
        updateCmd.CommandType = CommandType.StoredProcedure
        updateCmd.CommandText = "qryOptionStandardColumnsUpdate"
        updateCmd.Connection = cnn

        Dim parUpdateColumn As OleDbParameter = Nothing
        AddParameter(updateCmd, parUpdateColumn)
        dap.UpdateCommand = updateCmd

        Dim cmdDelete As New OleDbCommand( _
          "DELETE FROM tblOptionStandardColumns " & _
          "WHERE (ColumnID = @ColumnID)", cnn)
        ' The delete matches on the ColumnID taken from each changed row.
        Dim parName As OleDbParameter = cmdDelete.Parameters.Add( _
            "@ColumnID", OleDbType.Integer)
        parName.SourceColumn = "ColumnID"
        parName.SourceVersion = DataRowVersion.Current
        dap.DeleteCommand = cmdDelete

        ' DataSet and table share this name, and UserDefinedSystemColumnUpdate looks the table up
        ' by it, so both must change together.
        Dim dst As New DataSet("UserDefinedSystemColumn")

        Try
            cnn.Open()
            dap.Fill(dst, "UserDefinedSystemColumn")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

        ' The DataType table is built in memory after the Fill and is never bound to the adapter,
        ' so it serves only as a lookup list that dap.Update never writes. Each row pairs a SQL
        ' type name with a DataLength and a Changeable flag; for example nvarchar gets 50 and
        ' True, while int is fixed at 4 and False.
        Dim dcName As New DataColumn("Name", Type.GetType("System.String"))
        Dim dcDataLength As New DataColumn("DataLength", Type.GetType("System.Int32"))
        Dim dcChangeable As New DataColumn("Changeable", Type.GetType("System.Boolean"))
        Dim dtDataType As New DataTable("DataType")

        dtDataType.Columns.Add(dcName)
        dtDataType.Columns.Add(dcDataLength)
        dtDataType.Columns.Add(dcChangeable)

        Dim drBigint As DataRow = dtDataType.NewRow
        drBigint("Name") = "bigint"
        drBigint("DataLength") = 8
        drBigint("Changeable") = False
        dtDataType.Rows.Add(drBigint)

        Dim drBinary As DataRow = dtDataType.NewRow
        drBinary("Name") = "binary"
        drBinary("DataLength") = 50
        drBinary("Changeable") = True
        dtDataType.Rows.Add(drBinary)

        Dim drBit As DataRow = dtDataType.NewRow
        drBit("Name") = "bit"
        drBit("DataLength") = 1
        drBit("Changeable") = False
        dtDataType.Rows.Add(drBit)

        Dim drChar As DataRow = dtDataType.NewRow
        drChar("Name") = "char"
        drChar("DataLength") = 10
        drChar("Changeable") = True
        dtDataType.Rows.Add(drChar)

        Dim drDatetime As DataRow = dtDataType.NewRow
        drDatetime("Name") = "datetime"
        drDatetime("DataLength") = 8
        drDatetime("Changeable") = False
        dtDataType.Rows.Add(drDatetime)

        Dim drDecimal As DataRow = dtDataType.NewRow
        drDecimal("Name") = "decimal"
        drDecimal("DataLength") = 9
        drDecimal("Changeable") = False
        dtDataType.Rows.Add(drDecimal)

        Dim drFloat As DataRow = dtDataType.NewRow
        drFloat("Name") = "float"
        drFloat("DataLength") = 8
        drFloat("Changeable") = False
        dtDataType.Rows.Add(drFloat)

        Dim drImage As DataRow = dtDataType.NewRow
        drImage("Name") = "image"
        drImage("DataLength") = 16
        drImage("Changeable") = False
        dtDataType.Rows.Add(drImage)

        Dim drInt As DataRow = dtDataType.NewRow
        drInt("Name") = "int"
        drInt("DataLength") = 4
        drInt("Changeable") = False
        dtDataType.Rows.Add(drInt)

        Dim drMoney As DataRow = dtDataType.NewRow
        drMoney("Name") = "money"
        drMoney("DataLength") = 8
        drMoney("Changeable") = False
        dtDataType.Rows.Add(drMoney)

        Dim drNchar As DataRow = dtDataType.NewRow
        drNchar("Name") = "nchar"
        drNchar("DataLength") = 10
        drNchar("Changeable") = True
        dtDataType.Rows.Add(drNchar)

        Dim drNtext As DataRow = dtDataType.NewRow
        drNtext("Name") = "ntext"
        drNtext("DataLength") = 16
        drNtext("Changeable") = True
        dtDataType.Rows.Add(drNtext)

        Dim drNumeric As DataRow = dtDataType.NewRow
        drNumeric("Name") = "numeric"
        drNumeric("DataLength") = 9
        drNumeric("Changeable") = False
        dtDataType.Rows.Add(drNumeric)

        Dim drNvarchar As DataRow = dtDataType.NewRow
        drNvarchar("Name") = "nvarchar"
        drNvarchar("DataLength") = 50
        drNvarchar("Changeable") = True
        dtDataType.Rows.Add(drNvarchar)

        Dim drReal As DataRow = dtDataType.NewRow
        drReal("Name") = "real"
        drReal("DataLength") = 4
        drReal("Changeable") = False
        dtDataType.Rows.Add(drReal)

        Dim drSmalldatetime As DataRow = dtDataType.NewRow
        drSmalldatetime("Name") = "smalldatetime"
        drSmalldatetime("DataLength") = 4
        drSmalldatetime("Changeable") = False
        dtDataType.Rows.Add(drSmalldatetime)

        Dim drSmallint As DataRow = dtDataType.NewRow
        drSmallint("Name") = "smallint"
        drSmallint("DataLength") = 2
        drSmallint("Changeable") = False
        dtDataType.Rows.Add(drSmallint)

        Dim drSmallmoney As DataRow = dtDataType.NewRow
        drSmallmoney("Name") = "smallmoney"
        drSmallmoney("DataLength") = 4
        drSmallmoney("Changeable") = False
        dtDataType.Rows.Add(drSmallmoney)

        Dim drSql_variant As DataRow = dtDataType.NewRow
        drSql_variant("Name") = "sql_variant"
        ' sql_variant is the one entry with a length of 0.
        drSql_variant("DataLength") = 0
        drSql_variant("Changeable") = False
        dtDataType.Rows.Add(drSql_variant)

        Dim drText As DataRow = dtDataType.NewRow
        drText("Name") = "text"
        drText("DataLength") = 16
        drText("Changeable") = True
        dtDataType.Rows.Add(drText)

        Dim drTimestamp As DataRow = dtDataType.NewRow
        drTimestamp("Name") = "timestamp"
        drTimestamp("DataLength") = 8
        drTimestamp("Changeable") = False
        dtDataType.Rows.Add(drTimestamp)

        Dim drTinyint As DataRow = dtDataType.NewRow
        drTinyint("Name") = "tinyint"
        drTinyint("DataLength") = 1
        drTinyint("Changeable") = False
        dtDataType.Rows.Add(drTinyint)

        Dim drUniqueidentifier As DataRow = dtDataType.NewRow
        drUniqueidentifier("Name") = "uniqueidentifier"
        drUniqueidentifier("DataLength") = 16
        drUniqueidentifier("Changeable") = False
        dtDataType.Rows.Add(drUniqueidentifier)

        Dim drVarbinary As DataRow = dtDataType.NewRow
        drVarbinary("Name") = "varbinary"
        drVarbinary("DataLength") = 50
        drVarbinary("Changeable") = True
        dtDataType.Rows.Add(drVarbinary)

        Dim drVarchar As DataRow = dtDataType.NewRow
        drVarchar("Name") = "varchar"
        drVarchar("DataLength") = 50
        drVarchar("Changeable") = True
        dtDataType.Rows.Add(drVarchar)

        dst.Tables.Add(dtDataType)

        Return dst
    End Function

    'Purpose: return commands for updating table and Columns table data in access database
    Public Sub AddParameter(ByRef cmd As OleDbCommand, ByRef parColumn As OleDbParameter)
        ' Adds seven value parameters mapped by SourceColumn to the DataSet's columns, then
        ' ColumnID last, and hands that last parameter back through parColumn. Because OLE DB
        ' binds by position, the insert text and the update query must list their placeholders in
        ' this same order; moving a line here shifts every later value into the wrong field.
        Dim parColumnName As OleDbParameter = cmd.Parameters.Add _
            ("@ColumnName", OleDbType.VarChar)
        parColumnName.SourceColumn = "ColumnName"

        Dim parDataType As OleDbParameter = cmd.Parameters.Add _
            ("@DataType", OleDbType.VarChar)
        parDataType.SourceColumn = "Datatype"

        Dim parDefaultValue As OleDbParameter = cmd.Parameters.Add _
            ("@DefaultValue", OleDbType.VarChar)
        parDefaultValue.SourceColumn = "DefaultValue"

        Dim parAllowNulls As OleDbParameter = cmd.Parameters.Add _
            ("@AllowNulls", OleDbType.Boolean)
        parAllowNulls.SourceColumn = "AllowNulls"

        Dim parDescription As OleDbParameter = cmd.Parameters.Add _
            ("@Description", OleDbType.VarChar)
        parDescription.SourceColumn = "Description"

        Dim parWithCheck As OleDbParameter = cmd.Parameters.Add _
           ("@WithCheck", OleDbType.Boolean)
        parWithCheck.SourceColumn = "WithCheck"

        Dim parDataLength As OleDbParameter = cmd.Parameters.Add _
            ("@DataLength", OleDbType.Integer)
        parDataLength.SourceColumn = "DataLength"

        ' ColumnID reads the row's Current version, so the value bound is whatever the edited row
        ' holds at update time.
        parColumn = cmd.Parameters.Add _
          ("@ColumnID", OleDbType.Integer)
        parColumn.SourceColumn = "ColumnID"
        parColumn.SourceVersion = DataRowVersion.Current

    End Sub

    'Purpose: Update table and columns table data to Acess database
    Public Function UserDefinedSystemColumnUpdate( _
        ByRef cnn As System.Data.OleDb.OleDbConnection, _
        ByRef dap As System.Data.OleDb.OleDbDataAdapter, _
        ByRef dst As DataSet) As Boolean

        ' Saves only the changed rows of the UserDefinedSystemColumn table through the commands
        ' GetUserDefinedSystemColumns put on dap. Before saving, it checks the first changed
        ' timestamp column against the TimestampColumnName option and may ask the user to align
        ' the two. It returns True when there is nothing to save or the update finishes, and
        ' failures propagate as exceptions.
        Dim result As Boolean = False

        Try
            ' GetChanges returns Nothing when no row was added, edited or deleted; Exit Try then
            ' jumps to the Finally block and the method returns True without opening the
            ' connection.
            Dim tblUpdate As DataTable = _
                 dst.Tables("UserDefinedSystemColumn").GetChanges
            If tblUpdate Is Nothing Then
                result = True
                Exit Try
            End If

            Dim drChunk As DataRow
            Dim iChunkCounter As Integer = 0
            For Each drChunk In tblUpdate.Rows
                ' Deleted rows are skipped because reading a field of a deleted row throws.
                If drChunk.RowState <> DataRowState.Deleted Then
                    'One database can have only one timestamp column
                    If Convert.ToString(drChunk("Datatype")) = "timestamp" Then
                        'there was a change 
                        iChunkCounter += 1
                        ' Only the first changed timestamp row triggers the check, and under
                        ' Option Compare Text the Datatype match ignores case, so 'Timestamp'
                        ' counts too. A second changed timestamp row is counted but otherwise
                        ' ignored.
                        If iChunkCounter <= 1 Then
                            Dim timestampColumnName As String = Convert.ToString(drChunk("ColumnName"))
                            ' AppSettingsSelect does not use its second argument; it returns the
                            ' Configuration value.
                            Dim optionsTimeStampColumnName As String = Convert.ToString(AppSettingsSelect("TimestampColumnName", timestampColumnName))

                            ' This compare also ignores case, so names that differ only in case
                            ' raise no prompt.
                            If optionsTimeStampColumnName <> timestampColumnName Then
                                Dim answer As DialogResult

                                answer = MessageBox.Show( _
                                    "'" & optionsTimeStampColumnName & "' timestamp column name specified in the Timestamp Wizard doesn't match the name '" & timestampColumnName & "' specified on this screen." & _
                                    Environment.NewLine & Environment.NewLine & _
                                    "Would you like to change '" & optionsTimeStampColumnName & "' to '" & timestampColumnName & "'", _
                                    Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Exclamation)

                                ' Only Yes writes the option. No, or closing the box, leaves the
                                ' option as it is, and the rows are still saved afterwards.
                                Select Case answer
                                    Case DialogResult.Yes
                                        'update TimestampColumnName option with column name
                                        AppSettingsUpdate("TimestampColumnName", timestampColumnName)
                                    Case DialogResult.No
                                        'do nothing
                                    Case Else
                                        'do nothing
                                End Select
                            End If
                        End If
                    End If
                End If

            Next

            ' Because the connection opens after the loop, it is not held open while the message
            ' box waits for the user.
            cnn.Open()

            ' Update runs the insert, update or delete command for each row according to its state
            ' in the change copy. Changes are accepted in tblUpdate only, so the rows in dst keep
            ' their pending state afterwards.
            dap.Update(tblUpdate)

            result = True

        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

        Return result

    End Function

#End Region

#Region " Related to tblRuleSQL "

    ''' <summary>
    ''' The one-argument form asks directly for the 'All' row and then falls back just as the
    ''' two-argument form does.
    ''' </summary>
    Public Function GetRulesSQL(ByVal strRuleSQLID As String) As String
        'Getting the SQL according to the server version
        Return GetRulesSQL(strRuleSQLID, "All")
    End Function

    ''' <summary>
    ''' Looks up tblRuleSQL by rule ID and exact server version, doubling single quotes so the
    ''' values stay literals. If that finds no row or an empty statement, a second query accepts
    ''' ServerVersion '8' or 'All'. Example: ID 'X' with version '9' and no '9' row returns the text
    ''' stored under '8' or 'All'; when both exist, ExecuteScalar takes whichever row comes first.
    ''' </summary>
    Public Function GetRulesSQL(ByVal strRuleSQLID As String, ByVal pstrServerVersion As String) As String
        'Getting the SQL according to the server version
        Dim resultSQL As Object
        resultSQL = GetScalarFromAccessDB( _
        "SELECT SQLStatement FROM tblRuleSQL WHERE RuleSQLID = '" & strRuleSQLID.Replace("'", "''") & _
            "' AND ServerVersion = '" & pstrServerVersion.Replace("'", "''") & "'", CommandType.Text)

        ' Or evaluates both sides, so the CType runs even when resultSQL is Nothing; it turns
        ' Nothing into a Nothing string, which compares equal to String.Empty.
        If resultSQL Is Nothing Or CType(resultSQL, String) = String.Empty Then
            Return CType(GetScalarFromAccessDB( _
                "SELECT SQLStatement FROM tblRuleSQL WHERE RuleSQLID = '" & strRuleSQLID.Replace("'", "''") & _
                    "' AND (ServerVersion = '8' or ServerVersion='All')", CommandType.Text), String)
        Else
            Return CType(resultSQL, String)
        End If
    End Function

#End Region

#Region " Related to schema table "

    ''' <summary>
    ''' Copies every table of the given DataSet into the local table named 'schema' plus its name,
    ''' on one connection opened for the whole loop. Most target tables are emptied first and then
    ''' refilled by inserts, but schemaDatabases and schemaKeys are neither emptied nor written.
    ''' Each source column name must exist in the target, or the target column lookup fails.
    ''' </summary>
    Public Sub SchemaSaveToAccessDatabase(ByVal pdstSQLSchema As DataSet)
        'saves Data from DataSet to database

        ' Open connection to database.
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)

        ' Collect all the data into a DataTables with the correct
        ' schema and then update all at once for speed.
        Dim dat As OleDbDataAdapter
        Dim cbr As OleDbCommandBuilder
        Dim cmdDeleteTable As OleDbCommand
        Dim dtbToUpdate As DataTable
        Dim dtbFromOriginal As DataTable
        Dim drwNew, drwFromOriginal As DataRow
        Dim iColumn As Integer
        Dim strColumnName, strTableToUpdate As String

        Try
            ' Open the connection.
            cnn.Open()

            For Each dtbFromOriginal In pdstSQLSchema.Tables
                strTableToUpdate = "schema" & dtbFromOriginal.TableName

                ' The command builder derives the insert from this SELECT, and the bracket quotes
                ' keep names that contain spaces or reserved words valid.
                dat = New OleDbDataAdapter _
                        ("SELECT * FROM [" & strTableToUpdate & "]", cnn)

                cbr = New OleDbCommandBuilder(dat)

                cbr.QuotePrefix = "["
                cbr.QuoteSuffix = "]"

                ' The delete runs before the Fill, so for cleared tables dtbToUpdate starts empty
                ' and every copied row becomes a plain insert.
                cmdDeleteTable = New OleDbCommand("DELETE * FROM [" & strTableToUpdate & "]", cnn)
                Select Case strTableToUpdate
                    Case "schemaDatabases" : ' do not delete Databases first        
                    Case "schemaKeys" : ' do not delete key first 
                    Case Else
                        cmdDeleteTable.ExecuteNonQuery()
                End Select

                dtbToUpdate = New DataTable(strTableToUpdate)
                dat.Fill(dtbToUpdate)

                ' Copy data from table in the dataset to the access database table.
                For Each drwFromOriginal In dtbFromOriginal.Rows
                    drwNew = dtbToUpdate.NewRow
                    drwNew.BeginEdit()
                    ' Columns are walked by position in the source and matched by name in the
                    ' target, so the two tables may order their columns differently.
                    For iColumn = 0 To drwFromOriginal.ItemArray.GetUpperBound(0)
                        strColumnName = dtbFromOriginal.Columns.Item(iColumn).ColumnName

                        ' Boolean targets get a normalised value: the strings 'False' and '0'
                        ' become False and any other string True, DBNull becomes False, and other
                        ' values are converted to Int32 with zero as False. For example 'Yes'
                        ' gives True, 0 or a null gives False, and 'false' also matches because of
                        ' Option Compare Text.
                        If dtbToUpdate.Columns(strColumnName).DataType Is Type.GetType("System.Boolean") Then
                            'fixing the problem with boolean conversion
                            If drwFromOriginal(iColumn).GetType Is Type.GetType("System.String") Then
                                'Data is in the wrong format.
                                ' Response to some data being not true or false
                                If drwFromOriginal(iColumn).ToString = "False" Or drwFromOriginal(iColumn).ToString = "0" Then
                                    drwNew(strColumnName) = False
                                Else
                                    drwNew(strColumnName) = True
                                End If
                            Else
                                If drwFromOriginal(iColumn) Is DBNull.Value Then
                                    drwNew(strColumnName) = False
                                Else
                                    If Convert.ToInt32(drwFromOriginal(iColumn)) = 0 Then
                                        drwNew(strColumnName) = False
                                    Else
                                        drwNew(strColumnName) = True
                                    End If
                                End If
                            End If
                        Else
                            ' Other values are copied as they are, and the DataTable converts them
                            ' to the target column type or throws.
                            drwNew(strColumnName) = drwFromOriginal(iColumn)
                        End If
                    Next iColumn
                    drwNew.EndEdit()
                    dtbToUpdate.Rows.Add(drwNew)
                Next drwFromOriginal

                ' Only an insert command is needed, since the rows written here are all new ones
                ' added above.
                dat.InsertCommand = cbr.GetInsertCommand
                ' schemaDatabases and schemaKeys are filled in memory but never written here;
                ' SchemaDatabasesTimeUpdate writes schemaDatabases on its own.
                Select Case strTableToUpdate
                    Case "schemaDatabases"
                    Case "schemaKeys"
                    Case Else
                        dat.Update(dtbToUpdate)
                End Select
            Next dtbFromOriginal

        Catch oleex As OleDbException
            ' The OLE DB error text goes to the console and is rethrown as an ApplicationException
            ' whose message is the full exception text; the inner exception passed on is oleex's
            ' own inner one.
            Console.WriteLine(oleex.ToString)
            Throw New ApplicationException(oleex.ToString, oleex.InnerException)
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub

    ' TimeSpan Expansion 
    Public Function SchemaDatabasesTimeGetAverage( _
            ByVal pstrDatabaseServer As String, _
            ByVal pstrDatabaseName As String _
        ) As String

        ' Time taken to process database function
        Dim SQL As String
        ' Reads the stored SecondsAverage for one server and database pair and turns it into
        ' display text through TimeSpanFormatter. A missing row or a null average gives an empty
        ' string. Example: a stored 125 becomes a TimeSpan of 2 minutes 5 seconds before
        ' formatting.
        Dim resultSQLcommand As Object
        Dim strTimeAverage As String
        Dim intTimeAverageSeconds As Integer
        Dim spnTimeAverage As TimeSpan

        SQL = "SELECT [SecondsAverage] FROM [schemaDatabases] WHERE [DatabaseServer]='" & pstrDatabaseServer.Replace("'", "''") & _
            "' AND [DatabaseName]='" & pstrDatabaseName.Replace("'", "''") & "'"
        resultSQLcommand = GetScalarFromAccessDB(SQL, CommandType.Text)

        If resultSQLcommand Is Nothing OrElse _
            IsDBNull(resultSQLcommand) Then

            Return String.Empty
        End If
        ' CType to Integer rounds a fractional stored average to a whole second, sending .5 to the
        ' even neighbour.
        intTimeAverageSeconds = CType(resultSQLcommand, Integer)

        spnTimeAverage = TimeSpan.FromSeconds(intTimeAverageSeconds)
        strTimeAverage = TimeSpanFormatter.ToCYVETOTimeSpanFormat(spnTimeAverage)

        Return strTimeAverage
    End Function

    ' TimeSpan Expansion 
    Public Function SchemaDatabasesTimeUpdate( _
            ByVal pdtbSchemaDatabases As DataTable, _
            ByVal ptsSchemaScan As TimeSpan _
        ) As Boolean

        ' Records a finished schema scan in schemaDatabases. It marks every row as not current,
        ' then finds or creates the row for the working server and for the database named in row 0
        ' of the argument, folds the scan time into that row's running average and marks it
        ' current. Only the first row of pdtbSchemaDatabases is used, and an empty table throws.
        Dim dat As OleDbDataAdapter
        Dim cbr As OleDbCommandBuilder
        Dim oleUpdateSchemaDatabases As OleDbCommand
        Dim dtbFromOriginal As DataTable
        Dim drwFromOriginal As DataRow
        Dim dtbToUpdate As DataTable
        Dim drwToUpdate As DataRow
        Dim cnn As OleDbConnection

        cnn = New OleDbConnection(gstrCnnStrAccessAuditorData)

        dat = New OleDbDataAdapter("SELECT * FROM [schemaDatabases]", cnn)
        ' AddWithKey loads the primary key during Fill, which Rows.Find below needs; Find throws
        ' on a table without a key.
        dat.MissingSchemaAction = MissingSchemaAction.AddWithKey

        cbr = New OleDbCommandBuilder(dat)

        cbr.QuotePrefix = "["
        cbr.QuoteSuffix = "]"

        Dim dblSecondsAverage As Double
        Dim dblTimesProcessed As Double
        ' Rows.Find matches these values in the order of the table's key columns, and the code
        ' puts the server name first and the database name second.
        Dim pobjPrimaryKey(1) As Object

        dtbToUpdate = New DataTable("schemaDatabases")

        ' This UPDATE runs before the Fill, so the loaded rows already show DatabaseCurrent as 0
        ' and only the row written below ends up current.
        oleUpdateSchemaDatabases = New OleDbCommand("UPDATE [schemaDatabases] SET [DatabaseCurrent] = 0", cnn)

        Try
            cnn.Open()
            oleUpdateSchemaDatabases.ExecuteNonQuery()
            dat.Fill(dtbToUpdate)

            drwFromOriginal = pdtbSchemaDatabases.Rows(0)

            pobjPrimaryKey(0) = WorkingDatabaseSettings.ServerName
            pobjPrimaryKey(1) = drwFromOriginal.Item("DatabaseName").ToString
            drwToUpdate = dtbToUpdate.Rows.Find(pobjPrimaryKey)
            If drwToUpdate Is Nothing Then
                drwToUpdate = dtbToUpdate.NewRow()
                dblTimesProcessed = 1
                dblSecondsAverage = ptsSchemaScan.TotalSeconds
            Else
                ' A row with no TimesProcessed is treated like a first scan.
                If drwToUpdate.Item("TimesProcessed") Is DBNull.Value Then
                    dblTimesProcessed = 1
                    dblSecondsAverage = ptsSchemaScan.TotalSeconds
                Else
                    dblTimesProcessed = Convert.ToInt32(drwToUpdate.Item("TimesProcessed"))
                    dblSecondsAverage = Convert.ToInt32(drwToUpdate.Item("SecondsAverage"))
                    ' Running mean: old average times old count, plus the new scan, divided by the
                    ' count plus one. Example: an average of 10 over 3 runs and a 14 second scan
                    ' give (30 + 14) / 4 = 11, and the count becomes 4. The stored average is read
                    ' through Convert.ToInt32, so a fractional value is rounded before it is
                    ' reused.
                    dblSecondsAverage = ((dblSecondsAverage * dblTimesProcessed) + (ptsSchemaScan.TotalSeconds)) / (dblTimesProcessed + 1)
                    dblTimesProcessed += 1
                End If
            End If

            With drwToUpdate
                .BeginEdit()
                .Item("DatabaseServer") = WorkingDatabaseSettings.ServerName
                .Item("DatabaseName") = drwFromOriginal.Item("DatabaseName")
                .Item("DatabaseCurrent") = True
                .Item("TimesProcessed") = dblTimesProcessed
                .Item("SecondsAverage") = dblSecondsAverage
                .Item("LastProcessedDate") = Date.Now
                .EndEdit()
            End With
            ' A row from NewRow stays Detached until it is added; a found row is already in the
            ' table and becomes Modified through the edit.
            If drwToUpdate.RowState = DataRowState.Detached Then
                dtbToUpdate.Rows.Add(drwToUpdate)
            End If
            ' Both commands are set because the row may need either an insert or an update.
            dat.UpdateCommand = cbr.GetUpdateCommand
            dat.InsertCommand = cbr.GetInsertCommand
            dat.Update(dtbToUpdate)

        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

    End Function

    ' SQL Schema extractor
    Public Function PopulateSchemaTable( _
        ByVal pstrAccessTableName As String, _
        ByVal pstrRuleSQLKey As String, _
        ByVal pstrServerVersion As String, _
        ByVal pblnHasToClear As Boolean _
        ) As Boolean
        ' Open connection to SQL server database.
        Dim cnnSQL As New SqlConnection(WorkingDatabaseSettings.CnnString)

        ' Initialise the commmand
        Dim cmdSQL As SqlCommand

        'Using SQL according to the current server version.
        Dim SQL As String = GetRulesSQL(pstrRuleSQLKey, pstrServerVersion)

        ' Runs the rule SQL stored under pstrRuleSQLKey for pstrServerVersion against the working
        ' SQL Server database and appends each result row to the local table pstrAccessTableName,
        ' emptying that table first when pblnHasToClear is set. Result columns are matched to
        ' local columns by name, so every column the query returns must exist in the local table.
        cmdSQL = New SqlCommand(SQL, cnnSQL)

        ' The timeout comes from WorkingDatabaseSettings and governs the ExecuteReader call below.
        cmdSQL.CommandTimeout = WorkingDatabaseSettings.CommandTimeout

        ' Open connection to access database.
        Dim cnnAccess As New OleDbConnection(gstrCnnStrAccessAuditorData)

        Dim datAccess As OleDbDataAdapter
        Dim cbrAccess As OleDbCommandBuilder

        ' Collect all the data into a DataTable with the correct
        ' schema and then update all at once for speed.
        datAccess = New OleDbDataAdapter()
        datAccess.SelectCommand = New OleDbCommand( _
            "SELECT * FROM [" & pstrAccessTableName & "]", cnnAccess)

        ' AddWithKey brings the local table's primary key into dtbToUpdate, so a result row that
        ' repeats a key already loaded or already added raises ConstraintException on Rows.Add.
        datAccess.MissingSchemaAction = MissingSchemaAction.AddWithKey

        cbrAccess = New OleDbCommandBuilder(datAccess)

        cbrAccess.QuotePrefix = "["
        cbrAccess.QuoteSuffix = "]"

        Dim dtbToUpdate As New DataTable

        Dim drwToUpdate As DataRow
        Dim intColumn As Integer
        Dim objData As Object
        Dim parData As Type
        Dim strColumnName As String
        Dim reader As SqlDataReader

        Dim cmdCleanUp As OleDbCommand

        Try
            ' Open the connection
            cnnAccess.Open()
            cnnSQL.Open()

            ' Clearing runs before the Fill, so with pblnHasToClear the table starts empty;
            ' without it the existing rows are loaded and new rows must not clash with their keys.
            If pblnHasToClear Then
                cmdCleanUp = New OleDbCommand _
                    ("DELETE FROM [" & pstrAccessTableName & "]", cnnAccess)
                cmdCleanUp.ExecuteNonQuery()
            End If

            datAccess.Fill(dtbToUpdate)

            ' CloseConnection ties the SQL connection to the reader, so closing the reader in
            ' Finally also closes cnnSQL.
            reader = cmdSQL.ExecuteReader(CommandBehavior.CloseConnection)

            While reader.Read()
                drwToUpdate = dtbToUpdate.NewRow
                drwToUpdate.BeginEdit()

                For intColumn = 0 To reader.FieldCount - 1

                    strColumnName = reader.GetName(intColumn)
                    objData = reader(intColumn)

                    ' The branch is chosen by the runtime type of the value, not the declared
                    ' column type, and a null arrives as DBNull. Under Option Compare Text the
                    ' Case labels match regardless of case.
                    parData = objData.GetType
                    Select Case parData.Name
                        Case "String"
                            drwToUpdate(strColumnName) = reader.GetString(intColumn)
                        Case "Int32", "Int16", "Int64"
                            drwToUpdate(strColumnName) = reader(intColumn)
                        Case "Boolean"
                            drwToUpdate(strColumnName) = reader.GetBoolean(intColumn)
                        ' For a null, only the objectowner and referencedtableowner columns get a
                        ' value, which is always 'dbo' because objData is already DBNull here;
                        ' every other null column keeps what NewRow gave it, the column default or
                        ' DBNull.
                        Case "DBNull"
                            If strColumnName.ToLower = "objectowner" _
                                Or strColumnName.ToLower = "referencedtableowner" Then

                                If reader(intColumn) Is DBNull.Value Or _
                                    reader(intColumn) Is Nothing Then

                                    drwToUpdate(strColumnName) = "dbo"
                                Else
                                    drwToUpdate(strColumnName) = reader.GetString(intColumn)
                                End If
                            End If

                        Case Else
                            drwToUpdate(strColumnName) = reader(intColumn)
                    End Select
                Next intColumn
                drwToUpdate.EndEdit()

                ' Add the new row.
                'bug fixed - error while adding row (Sometimes it happens when there are 
                'a few columnt constraints and table is big - randomly I can't insert into tblssysindexmem)
                Try
                    ' A row that breaks a constraint, such as a duplicate key, is dropped without
                    ' notice and reading goes on.
                    dtbToUpdate.Rows.Add(drwToUpdate)
                Catch eConstraint As ConstraintException
                End Try
            End While

            ' Get the insert and update commands from the builder
            datAccess.InsertCommand = cbrAccess.GetInsertCommand

            ' Update the entire table.
            datAccess.Update(dtbToUpdate)
        Catch oleex As OleDbException
            ' An OLE DB failure is rethrown as an ApplicationException carrying the full error
            ' text, while SQL Server errors pass up unchanged.
            Throw New ApplicationException(oleex.ToString, oleex.InnerException)
        Finally
            ' reader is set only once ExecuteReader succeeds, so this check covers failures before
            ' that point.
            If Not reader Is Nothing Then
                If Not reader.IsClosed Then reader.Close()
            End If
            If cnnSQL.State = ConnectionState.Open Then
                cnnSQL.Close()
            End If
            If cnnAccess.State = ConnectionState.Open Then
                cnnAccess.Close()
            End If
        End Try

    End Function

#End Region

#Region " Related to tblOptions "
    ''' <summary>
    ''' Maps an option ID onto the matching Configuration property, with the match ignoring case. An
    ''' ID outside these eight is ignored without error, unlike AppSettingsSelect, which throws.
    ''' </summary>
    Public Sub AppSettingsUpdate(ByVal optionID As String, ByVal optionValue As String)
        If optionID.ToLower = "CommandTimeout".ToLower Then
            ' CommandTimeout is the one option held as a number; the text is parsed by
            ' IntegerHelper.Parse with 30 as its second argument.
            Configuration.CommandTimeout = IntegerHelper.Parse(optionValue, 30)
        ElseIf optionID.ToLower = "ConnectionString".ToLower Then
            Configuration.ConnectionString = optionValue
        ElseIf optionID.ToLower = "DatabaseCollation".ToLower Then
            Configuration.DatabaseCollation = optionValue
        ElseIf optionID.ToLower = "DateFrom".ToLower Then
            Configuration.DateFrom = optionValue
        ElseIf optionID.ToLower = "DateTo".ToLower Then
            Configuration.DateTo = optionValue
        ElseIf optionID.ToLower = "ExcludedTables".ToLower Then
            Configuration.ExcludedTables = optionValue
        ElseIf optionID.ToLower = "ISQLFileName".ToLower Then
            Configuration.ISQLFileName = optionValue
        ElseIf optionID.ToLower = "TimestampColumnName".ToLower Then
            Configuration.TimestampColumnName = optionValue
        End If
    End Sub

    ''' <summary>
    ''' Reads the same eight options from Configuration. defaultOptionValue is never used, and an
    ''' unknown ID throws instead of returning it.
    ''' </summary>
    Public Function AppSettingsSelect(ByVal optionID As String, ByVal defaultOptionValue As String) As String

        If optionID.ToLower = "CommandTimeout".ToLower Then
            Return Configuration.CommandTimeout.ToString()
        ElseIf optionID.ToLower = "ConnectionString".ToLower Then
            ' OLEDB connection string in the Access database does not contain Provider property
            ' but Configuration.ConnectionString does
            ' As a result, we remove Provider string from this connection string

            Dim csbConnectionString As New ConnectionString(Configuration.ConnectionString)
            csbConnectionString.PropertyRemove("Provider")
            Return csbConnectionString.ConnectionString
        ElseIf optionID.ToLower = "DatabaseCollation".ToLower Then
            Return Configuration.DatabaseCollation
        ElseIf optionID.ToLower = "DateFrom".ToLower Then
            Return Configuration.DateFrom
        ElseIf optionID.ToLower = "DateTo".ToLower Then
            Return Configuration.DateTo
        ElseIf optionID.ToLower = "ExcludedTables".ToLower Then
            Return Configuration.ExcludedTables
        ElseIf optionID.ToLower = "ISQLFileName".ToLower Then
            Return Configuration.ISQLFileName
        ElseIf optionID.ToLower = "TimestampColumnName".ToLower Then
            Return Configuration.TimestampColumnName
        End If

        ' This is reached only when none of the branches above matched the ID.
        Throw New Exception(String.Format("OPTIONID({0} is not compared!", optionID))
    End Function
#End Region

#Region " General Access Database functions "

    ''' <summary>
    ''' Opens a connection for this one command and returns ExecuteScalar's result: the first column
    ''' of the first row, Nothing when there are no rows, and DBNull when that value is null. Errors
    ''' propagate, though the Finally block still closes the connection. Callers build the text
    ''' themselves and double quotes where they embed strings.
    ''' </summary>
    Public Function GetScalarFromAccessDB( _
            ByVal strCommandText As String, _
            ByVal intCommandType As CommandType _
        ) As Object
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = strCommandText
        cmd.CommandType = intCommandType
        cmd.Connection = cnn
        Try
            cnn.Open()
            Return cmd.ExecuteScalar()
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the caller's table and returns the number of rows Fill added. With
    ''' CommandType.StoredProcedure the text names a stored query in the local database, as
    ''' SetExcludedTablesString uses it.
    ''' </summary>
    Public Function GetTableFromAccessDB( _
            ByRef dtbFill As DataTable, _
            ByVal strCommandText As String, _
            ByVal intCommandType As CommandType _
        ) As Integer
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = strCommandText
        cmd.CommandType = intCommandType
        cmd.Connection = cnn

        Dim dadAccess As New OleDbDataAdapter(cmd)
        Try
            cnn.Open()
            Return dadAccess.Fill(dtbFill)
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that returns no result. An OleDbException is shown as a message box with
    ''' the command text and then swallowed, so callers cannot tell failure from success; other
    ''' exceptions propagate.
    ''' </summary>
    Public Sub ModifyDataInAccessDB( _
            ByVal strCommandText As String, _
            ByVal intCommandType As CommandType _
        )
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = strCommandText
        cmd.CommandType = intCommandType
        cmd.Connection = cnn

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
        Catch oleex As OleDbException
            MessageBox.Show("Problem executing a command " & strCommandText, _
                Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the counters and flags of every row in the typed table back to tblRule, one UPDATE
    ''' per row, and returns the total rows affected. Values go into the text through String.Format,
    ''' so the argument list must follow the placeholder numbers: RuleIntID is argument 9 and feeds
    ''' the WHERE clause, and arguments 10 to 14 follow it.
    ''' </summary>
    Public Function ModifyRuleInAccessDB(ByVal table As CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet.tblRuleDataTable) As Integer
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim updateSQL As String = _
            "update tblRule " & _
            "set " & _
                "AgreeTimes={0}, " & _
                "SelectedTimes={1}, " & _
                "ImplementedTimes={2}, " & _
                "HasToBeProcessed={3}, " & _
                "IsProcessed={4}, " & _
                "IsEnabled={5}, " & _
                "RecordAffected={6}, " & _
                "ProcessSummary='{7}', " & _
                "ruleUnselectedReasonID={8}, " & _
                "DisagreeTimes={10}, " & _
                "TooHardToImplementTimes={11}, " & _
                "IgnoreTimes={12}, " & _
                "DontUnderstandTimes={13}, " & _
                "TimeTaken={14} " & _
            "where RuleIntID={9}"

        Dim cmd As New OleDbCommand()

        Try
            cnn.Open()
            cmd.Connection = cnn

            Dim i As Integer = 0
            For Each row As CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet.tblRuleRow In table.Rows
                ' Apostrophes are stripped from ProcessSummary rather than doubled, because it is
                ' the one value placed inside quotes.
                cmd.CommandText = String.Format(updateSQL, _
                    row.AgreeTimes, _
                    row.SelectedTimes, _
                    row.ImplementedTimes, _
                    row.HasToBeProcessed, _
                    row.IsProcessed, _
                    row.IsEnabled, _
                    row.RecordAffected, _
                    row.ProcessSummary.Replace("'", ""), _
                    row.RuleUnselectedReasonID, _
                    row.RuleIntID, _
                    row.DisagreeTimes, _
                    row.TooHardToImplementTimes, _
                    row.IgnoreTimes, _
                    row.DontUnderstandTimes, _
                    row.TimeTaken _
                    )
                ' Each ExecuteNonQuery adds the number of rows it changed, so a row whose
                ' RuleIntID is not in tblRule adds 0.
                i += cmd.ExecuteNonQuery()
            Next

            Return i

        Catch ex As OleDbException
            ' The message shows the command that failed, and the function then ends without a
            ' Return, which gives 0.
            MessageBox.Show("Problem executing a command " & cmd.CommandText, _
                Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs a stored query in the local database with the given parameters and returns True when at
    ''' least one row was affected. The parameter objects join this command's collection, so they
    ''' cannot sit in another command's collection at the same time. params is iterated without a
    ''' Nothing check, and an OLE DB error is shown as a message and gives False.
    ''' </summary>
    Function ExecuteStoreProcedure(ByVal spName As String, ByVal params() As OleDbParameter) As Boolean
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = spName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = cnn

        Dim param As OleDbParameter
        For Each param In params
            cmd.Parameters.Add(param)
        Next

        Try
            cnn.Open()
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As OleDbException
            MessageBox.Show("Problem executing a command " & spName, _
                Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs text SQL whatever spName suggests, and params may be Nothing. It returns the affected
    ''' row count, or 0 after a message when an OLE DB error occurs, so 0 means either that no rows
    ''' matched or that the command failed.
    ''' </summary>
    Function ExecuteNonQuery(ByVal spName As String, ByVal params() As OleDbParameter) As Integer
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = spName
        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn

        If params IsNot Nothing Then
            Dim param As OleDbParameter
            For Each param In params
                cmd.Parameters.Add(param)
            Next
        End If

        Try
            cnn.Open()
            Return cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MessageBox.Show("Problem executing a command " & spName, _
                Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the first value of the result, or Nothing after a message box when an OLE DB error
    ''' occurs; Nothing also comes back when the query returns no rows.
    ''' </summary>
    Function ExecuteScalar(ByVal sql As String) As Object
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim cmd As New OleDbCommand()

        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn

        Try
            cnn.Open()
            Return cmd.ExecuteScalar()
        Catch ex As OleDbException
            MessageBox.Show("Problem executing a command " & sql, _
                Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Creates number parameters named Expr1 to ExprN, all of one OLE DB type; for example 8 gives
    ''' Expr1 to Expr8. With positional binding the names are only labels, and the order in the
    ''' array is what counts.
    ''' </summary>
    Private Function MakeOleDbParams(ByVal number As Integer, ByVal dbType As OleDbType) As OleDbParameter()
        Dim i As Integer
        Dim params(number - 1) As OleDbParameter

        For i = 0 To params.Length - 1
            params(i) = New OleDbParameter( _
                String.Format("Expr{0}", i + 1), _
                dbType)
        Next

        Return params
    End Function

    ''' <summary>
    ''' Inserts one report row through the gp_tblReport_Insert stored query. The first parameter is
    ''' fixed at 0, and values fill parameters 1 to 7 in order; the loop stops at i = 7, so extra
    ''' values are ignored. Example: three values set parameters 1 to 3 and leave 4 to 7 without a
    ''' value. Setting DbType.UInt64 on parameters 0, 1 and 3 also changes their OleDbType from
    ''' Char.
    ''' </summary>
    Public Function InsertReportNewRecord(ByVal ParamArray values() As Object) As Boolean
        Dim params As OleDbParameter() = MakeOleDbParams(8, OleDbType.Char)
        params(0).DbType = DbType.UInt64
        params(0).Value = 0
        params(1).DbType = DbType.UInt64
        params(3).DbType = DbType.UInt64
        Dim i As Integer

        For i = 0 To values.Length - 1
            If i >= params.Length - 1 Then Exit For
            params(i + 1).Value = values(i)
        Next

        Return ExecuteStoreProcedure("gp_tblReport_Insert", params)
    End Function

#End Region

#Region " Make old Business code works "

    ''' <summary>
    ''' Builds the excluded tables setting. Only when the registration status is not Registered are
    ''' the names read from the stored query and joined; otherwise the setting becomes an empty
    ''' string, overwriting any earlier value.
    ''' </summary>
    Public Sub SetExcludedTablesString()


        Dim excludedTablesString As String = ""

        If g_RegoStatus <> RegistrationStatus.Registered Then
            Dim excludedRows As New DataTable("Rules")
            Dim rowCount As Integer

            rowCount = GetTableFromAccessDB(excludedRows, _
                "qrySchemaTablesToRemoveInUnregisteredVersion", CommandType.StoredProcedure)

            Dim row As DataRow
            If rowCount > 0 Then
                Dim sb As New StringBuilder
                For Each row In excludedRows.Rows
                    sb.Append(row.Item("Name").ToString + ", ")
                Next
                ' Each name is followed by ', ', so removing the last two characters drops the
                ' trailing separator: names A and B give 'A, B, ' and then 'A, B'. This runs only
                ' when rowCount is above zero, so the buffer always holds at least two characters.
                sb.Remove(sb.Length - 2, 2)
                excludedTablesString = sb.ToString
            End If
        End If

        'Set configuration string
        Configuration.ExcludedTables = excludedTablesString
    End Sub

    ''' <summary>
    ''' Passes the ID column as the title column too. That column already exists in any table whose
    ''' IDs can be read, so no title is looked up and each matched row only gets its own ID written
    ''' back as text.
    ''' </summary>
    Public Sub FillRuleTable(ByRef table As DataTable, ByVal ruleIdColumnName As String)
        FillRuleTable(table, ruleIdColumnName, ruleIdColumnName)
    End Sub

    ''' <summary>
    ''' Looks up each row's rule by comparing its ruleIdColumnName value, as text, with the column
    ''' of the same name in tblrule, so that column name must exist in both tables. Titles from
    ''' tblrule are written only when this method had to add the title column; if the column already
    ''' existed, a matched row gets its own value formatted back as text. Rows with no match are
    ''' left alone, and the whole rule table is scanned again for each row.
    ''' </summary>
    Public Sub FillRuleTable(ByRef table As DataTable, ByVal ruleIdColumnName As String, ByVal ruleTitleColumnName As String)
        Dim ruleNameColumnName As String = "SortOrder"

        Dim SQL As String = "select * from tblrule"
        Dim resultTable As New DataTable("RulesAll")
        Dim rowCount As Integer = GetTableFromAccessDB(resultTable, SQL, CommandType.Text)

        Dim isNewColumn As Boolean = False
        If Not table.Columns.Contains(ruleTitleColumnName) Then
            'Add title column
            Dim titleColumn As New DataColumn(ruleTitleColumnName, String.Empty.GetType())

            table.Columns.Add(titleColumn)
            isNewColumn = True
        End If

        Dim i, j As Integer
        For i = 0 To table.Rows.Count - 1
            ' Convert.ToString turns DBNull into an empty string, so a null ID matches a tblrule
            ' row whose ID is null or empty; Option Compare Text also makes the match ignore case.
            Dim ruleId As String = Convert.ToString(table.Rows(i)(ruleIdColumnName))
            For j = 0 To resultTable.Rows.Count - 1

                If Convert.ToString(resultTable.Rows(j)(ruleIdColumnName)) = ruleId Then
                    If isNewColumn Then
                        table.Rows(i)(ruleTitleColumnName) = _
                            String.Format( _
                                "{0}", _
                                resultTable.Rows(j)("Title")
                            )
                        ' Exit For stops at the first matching tblrule row.
                        Exit For

                    Else
                        table.Rows(i)(ruleTitleColumnName) = _
                            String.Format( _
                                "{0}", _
                                table.Rows(i)(ruleTitleColumnName)
                            )
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Stores the send-info choice as the text '1' or '0' in the options row whose ID is the
    ''' module's option name, with the SQL assembled from the module's name fields. An OLE DB error
    ''' is published through ExceptionManager and gives False. True still comes back when no row
    ''' matches, because an UPDATE that affects no rows is not an error.
    ''' </summary>
    Public Function UpdatedAllowSendInfoToCYVETO(ByVal isSendInfo As Boolean) As Boolean
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        Dim sql As String = "UPDATE {0} SET {1} = '{2}' WHERE {3}='{4}'"
        Dim cmd As OleDbCommand = New OleDbCommand( _
            String.Format(sql, _
            optionsTableName, _
            optionValueFieldName, _
            IIf(isSendInfo, "1", "0"), _
            optionIdFieldName, _
            sendInfoToCYVETOOptionsName), _
                cnn)

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            ExceptionManager.Publish(ex)
            Return False
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
        Return True
    End Function

    Public Function GetAllowSendInfoToCYVETO() As Boolean
        Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
        ' The query reads back the same option row the update writes, built from the same module
        ' fields.
        Dim sql As String = "SELECT {0} FROM {1} WHERE {2}='{3}'"

        Dim cmd As OleDbCommand = New OleDbCommand( _
            String.Format(sql, optionValueFieldName, optionsTableName, optionIdFieldName, sendInfoToCYVETOOptionsName), _
                cnn)
        Dim isAllowed As Boolean
        Try
            cnn.Open()
            ' Only a value of "0", after trimming spaces, means not allowed. A null value
            ' or a missing row counts as allowed.
            isAllowed = Not (Convert.ToString(cmd.ExecuteScalar).Trim = "0")
        Catch ex As InvalidCastException
            isAllowed = True
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
        Return isAllowed
    End Function

    ''' <summary>
    ''' RuleCollection is created on first use and then shared by every later call; GetRule does the
    ''' lookup by name.
    ''' </summary>
    Public Function GetRuleByName(ByVal ruleName As String) As SQLAuditorRuleBase
        If RuleCollection Is Nothing Then RuleCollection = New SQLAuditorRuleCollection
        Return RuleCollection.GetRule(ruleName)
    End Function

    ''' <summary>
    ''' With no database selected, the answer is Unknown without asking SqlHelper; otherwise the
    ''' version comes from the current connection string.
    ''' </summary>
    Public Function GetSQLServerVersion() As SqlHelper.SQLServerVersion
        If Configuration.IsNoDatabaseSelected Then
            Return SqlHelper.SQLServerVersion.Unknown
        End If

        Return SqlHelper.GetSQLServerVersion(Configuration.CurrentConnectionString)
    End Function

    Public Function GetSQLServerVersion(ByVal ConnString As String) As SqlHelper.SQLServerVersion
        Return SqlHelper.GetSQLServerVersion(ConnString)
    End Function

    ''' <summary>
    ''' Keeps two separate file name settings and picks one by server version: SQL Server 2005 uses
    ''' ISQL2005FileName, and every other version, Unknown included, uses ISQLFileName. The version
    ''' is asked for again on each get and set, so changing the selected database switches which
    ''' setting is read or written.
    ''' </summary>
    Public Property ISQLFileName() As String
        Get
            If GetSQLServerVersion() = SqlHelper.SQLServerVersion.SQLServer2005 Then
                Return Configuration.ISQL2005FileName
            End If

            Return Configuration.ISQLFileName
        End Get
        Set(ByVal value As String)
            If GetSQLServerVersion() = SqlHelper.SQLServerVersion.SQLServer2005 Then
                Configuration.ISQL2005FileName = value
            Else
                Configuration.ISQLFileName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Counts the votes for this pair, with the integers formatted straight into the SQL, so no
    ''' quoting is needed. A count whose text is anything but '0' means a vote exists, and DBNull is
    ''' also treated as no vote.
    ''' </summary>
    Public Function HasVotedForRule(ByVal ruleID As Integer, ByVal contactID As Integer) As Boolean
        Dim sql As String = String.Format( _
            "select count(*) from tblVoteHistory where RuleID={0} and ContactID={1}", _
            ruleID, _
            contactID _
        )
        Dim result As Object = GetScalarFromAccessDB(sql, CommandType.Text)

        If IsDBNull(result) OrElse result.ToString = "0" Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Adds a vote row without checking for an existing one; HasVotedForRule is the check the
    ''' module offers. ExecuteNonQuery reports failures as a message and does not raise them.
    ''' </summary>
    Public Sub SaveToVoteHistory(ByVal ruleID As Integer, ByVal contactID As Integer)
        Dim sql As String = String.Format( _
            "insert into tblVoteHistory (RuleID, ContactID) values({0},{1})", _
            ruleID, _
            contactID _
        )

        ExecuteNonQuery(sql, Nothing)
    End Sub
#End Region

End Module
