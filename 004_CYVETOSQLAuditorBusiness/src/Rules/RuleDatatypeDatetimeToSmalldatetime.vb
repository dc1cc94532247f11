' Finds datetime columns whose stored values would fit smalldatetime unchanged, and scripts their
' conversion. ReportGenerate reads the SQL Server catalog for datetime columns of user tables,
' counts for each column the rows smalldatetime could not hold exactly, and writes a tblReport row
' into the auditor Access database for each column with none. ScriptGenerate reads table and
' column names from the auditor query qryScriptRuleDatatypeDatetimeToSmalldatetime and, using the
' schema cached in SQLServerCurr, builds one script that drops dependent objects, alters each
' column, then recreates them. ScriptHasBeenRun marks the table schema stale so that
' IsRefreshRequired then returns True.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Wizards.TransferTables
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Common.DictionaryMgr
Imports CYVETO.SQLAuditor.Common.ExtendedPropertiesMgr
Imports CYVETO.SQLAuditor.Common.Interfaces
Imports CYVETO.Framework.UsageLogging
Imports CYVETO.Framework.Registration
Imports CYVETO.Framework.Utilities
Imports Framework.Utilities.Utils
Imports CYVETO.SQLAuditor.Business.Wizards.DataTypeWizard
Imports CYVETO.SQLAuditor.Business.Wizards.DatabaseObjectsPicker

Namespace Rules
    ''' <summary>
    ''' Represents a rule that check datatype datetime change to smalldatetime.
    ''' </summary>
    ''' <remarks>
    ''' Foreign key(s) and keys(uniq, index) will be dropped, first. 
    ''' A column is reported if none of its records has milliseconds or seconds or lies outside the range (1/1/1900 and 6/6/2079).
    ''' </remarks>
    Public Class RuleDatatypeDatetimeToSmalldatetime
        Inherits SQLAuditorRuleBase

        ''' <summary>
        ''' Two SQL connections are used because cnn1 stays busy with the open reader over the
        ''' column list while cnn2 runs each per-column count; one connection cannot run a second
        ''' command while a reader is open on it unless multiple active result sets are enabled.
        ''' </summary>
        Public Overrides Function ReportGenerate() As ReportGenerateResult
            'cmdCheckDatetimeRange is the script to detect the range records 
            Dim cnn1 As New SqlConnection(WorkingDatabaseSettings.CnnString)
            Dim cnn2 As New SqlConnection(WorkingDatabaseSettings.CnnString)

            Dim cnnAuditorData As New OleDbConnection(gstrCnnStrAccessAuditorData)

            'get list of tables with datetime datatype
            Dim strSQLListOfDateTime As String = "SELECT sysobjects.id As ObjectID, sysobjects.name AS TableName, syscolumns.name As ColumnName FROM syscolumns INNER JOIN sysobjects ON syscolumns.id=sysobjects.id "
            ' The filter keeps only user tables (xtype 'U') with a positive status value, giving
            ' one row per datetime column.
            strSQLListOfDateTime += "WHERE syscolumns.xtype = 61 AND sysobjects.status>0 AND sysobjects.xtype='U'"
            Dim cmdListOfDateTime As New SqlCommand(strSQLListOfDateTime, cnn1)
            cmdListOfDateTime.CommandTimeout = WorkingDatabaseSettings.CommandTimeout

            Try
                'The datatype of 61 is Datetime
                cnn1.Open()
                Dim rdr As SqlDataReader = cmdListOfDateTime.ExecuteReader()
                While rdr.Read()
                    Dim objectId As Integer = CInt(rdr("ObjectID"))
                    Dim columnName As String = CStr(rdr("ColumnName"))
                    Dim strTblName As String = CStr(rdr("TableName"))

                    ' ************ SQL ************'
                    Dim strSQLCheckDatetimeRange As String = "SELECT COUNT(*) As RecordCount " & _
                         "FROM [" & strTblName.Replace("]", "]]") & "] " & _
                         "WHERE(DatePart(millisecond,[" & columnName.Replace("]", "]]") & "]) <> 0 OR DatePart(Second,[" & columnName.Replace("]", "]]") & "]) <> 0) OR ([" & columnName.Replace("]", "]]") & "] < '1900/1/1') OR [" & columnName.Replace("]", "]]") & "] > '2079/6/6'"
                    ' The count query escapes ] as ]] so names stay valid inside bracketed
                    ' identifiers, and counts rows with non-zero seconds or milliseconds or lying
                    ' outside 1900/1/1 to 2079/6/6. For example 2001-03-04 10:15:30 has second 30
                    ' and is counted, while a NULL value makes every test unknown and is never
                    ' counted, so a column holding only NULLs yields 0.
                    Dim cmdCheckDatetimeRange As New SqlCommand(strSQLCheckDatetimeRange, cnn2)
                    cmdCheckDatetimeRange.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
                    ' ************ Insert ************'
                    Try
                        ' cnn2 is opened and closed around each column, so the Finally below
                        ' returns it to the closed state before the next Read.
                        cnn2.Open()
                        Dim intNoOfRecords As Integer = CInt(cmdCheckDatetimeRange.ExecuteScalar())
                        ' Only a count of zero reports the column; a single offending row is
                        ' enough to leave it out.
                        If intNoOfRecords = 0 Then
                            Dim strSQLInsert As String = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) " & _
                                                            "VALUES (?, ?, ?, ?, ?)"
                            ' OleDb binds the ? placeholders by position, so the AddWithValue
                            ' calls must stay in the order of the column list; the parameter names
                            ' are ignored.
                            Dim cmdInsert As New OleDbCommand(strSQLInsert, cnnAuditorData)
                            cmdInsert.Parameters.AddWithValue("@ObjectID", objectId)
                            cmdInsert.Parameters.AddWithValue("@Name", strTblName)
                            cmdInsert.Parameters.AddWithValue("@CategoryID", CategoryID)
                            ' The Summary field carries only the column name, stored beside the
                            ' table's object ID and name.
                            cmdInsert.Parameters.AddWithValue("@Summary", columnName)
                            cmdInsert.Parameters.AddWithValue("@RuleID", strRuleID)
                            Try
                                cnnAuditorData.Open()
                                cmdInsert.ExecuteNonQuery()
                            Finally
                                cnnAuditorData.Close()
                            End Try
                        End If
                    Finally
                        cnn2.Close()
                    End Try
                End While
            Finally
                ' Closing cnn1 here also ends the reader, including when a per-column query
                ' throws.
                cnn1.Close()
            End Try
        End Function

        ''' <summary>
        ''' Builds the conversion as one SQLScript: per-table drops and per-column ALTERs go into
        ''' changeScript as the rows are walked, while re-creation of defaults and indexes collects
        ''' in restoreScript and of foreign keys in relationScript, both appended after the last
        ''' ALTER. Rows are expected to be grouped by table, since a table switch is detected only
        ''' by comparing each row's TableName with the previous row's.
        ''' </summary>
        Public Overrides Function ScriptGenerate() As String

            Dim strCurrTableName As String
            Dim strLastTable As String = Nothing

            Dim curConstraint As SQLSchemaConstraint
            Dim curRelation As SQLSchemaRelation
            Dim curIndex As SQLSchemaIndex

            Dim lastTable As SQLSchemaTable = Nothing
            Dim curTable As SQLSchemaTable = Nothing
            Dim curColumn As SQLSchemaColumn
            Dim curColumnDefault As SQLSchemaDefault
            Dim curDefault As SQLSchemaDefault

            Dim drCurrRow As DataRow
            Dim intCounter As Integer
            Dim strCurrName As String
            ' droppedNames holds names already dropped and recreatedNames names already
            ' recreated. An object spanning several datetime columns, such as a two-column index,
            ' is therefore scripted only once each way.
            Dim droppedNames, recreatedNames As Collections.Hashtable

            Dim changeScript, restoreScript, relationScript As SQLScript

            changeScript = GetSQLScriptBuilder()

            'Reserve for Off-line Script
            restoreScript = GetSQLScriptBuilder()
            relationScript = GetSQLScriptBuilder()

            'Hash tables
            droppedNames = New Collections.Hashtable()
            recreatedNames = New Collections.Hashtable()

            Dim cnnAuditorData As New OleDbConnection(gstrCnnStrAccessAuditorData)
            ' Each row must supply TableName and ColumnName, and both must exist in the cached
            ' schema of the current database.
            Dim daCols As New OleDbDataAdapter("SELECT * FROM qryScriptRuleDatatypeDatetimeToSmalldatetime", cnnAuditorData)
            Dim dtCols As New DataTable()

            Try
                cnnAuditorData.Open()

                daCols.Fill(dtCols)

                If dtCols.Rows.Count = 0 Then
                    ' Returning inside Try still runs the Finally, so the Access connection is
                    ' closed on this path too; this return also keeps curTable from being Nothing
                    ' at the constraint loop after the row loop.
                    Return String.Empty
                End If

                changeScript.AppendHeader(RuleTitle, ScriptActionDescription)

                drCurrRow = dtCols.Rows(0)

                strCurrTableName = drCurrRow("TableName").ToString()

                For intCounter = 0 To dtCols.Rows.Count - 1

                    drCurrRow = dtCols.Rows(intCounter)

                    strCurrTableName = drCurrRow("TableName").ToString()
                    strCurrName = drCurrRow("ColumnName").ToString()

                    curTable = SQLServerCurr.Databases.Current.Tables(strCurrTableName)
                    ' Under Option Compare Text the table-change test below is case-insensitive,
                    ' and on the first row strLastTable is Nothing, which VB compares as an empty
                    ' string, so the first table always counts as a change.
                    curColumn = curTable.Columns(strCurrName)

                    'Changed table name
                    If strCurrTableName <> strLastTable Then

                        ' Create constraints (of lastTable)
                        If lastTable Is Nothing Then
                            'Exit on first loop
                        Else
                            ' At a table switch the previous table's constraints are recreated
                            ' before the new table's are dropped; rows T1.a, T1.b, T2.c drop T1's
                            ' constraints once, recreate them on reaching T2.c, and T2's are
                            ' recreated after the loop.
                            If lastTable.Constraints.Count > 0 Then
                                changeScript.AppendComment("Recreate constraints for Table " & lastTable.Name)
                            End If

                            For Each curConstraint In lastTable.Constraints
                                changeScript.Append(curConstraint.Script(SQLScriptType.Create))
                            Next
                        End If

                        'Drop Relations, Indexes in curTable
                        changeScript.AppendComment("Table " & curTable.Name)

                        If curTable.Constraints.Count > 0 Then
                            changeScript.AppendComment("Drop constraints for Table " & curTable.Name)
                        End If

                        ' droppedNames keeps a constraint whose name was already dropped, here or
                        ' as a relation or index, from being dropped a second time.
                        For Each curConstraint In curTable.Constraints
                            If Not droppedNames.ContainsKey(curConstraint.ConstraintName) Then
                                droppedNames.Add(curConstraint.ConstraintName, curConstraint.ConstraintName)
                                changeScript.Append(curConstraint.Script(SQLScriptType.Drop))
                            End If
                        Next

                    End If 'Changed table name

                    ' Emits a progress PRINT such as "2 of 5 - Changing datatype of
                    ' [Orders].[ShipDate]'" for the second of five rows.
                    changeScript.AppendPrintStatement(intCounter + 1 & " of " & dtCols.Rows.Count & " - Changing datatype of [" & strCurrTableName & "].[" & strCurrName & "]'")

                    ' Drop Constraints attached to this column                    
                    For Each curRelation In curColumn.ParentRelations
                        ' These drops must come before the ALTER below, since the column cannot
                        ' change type while relations, indexes or defaults still depend on it.
                        If Not droppedNames.ContainsKey(curRelation.Name) Then
                            droppedNames.Add(curRelation.Name, curRelation.Name)
                            changeScript.Append(curRelation.Script(SQLScriptType.Drop))
                        End If
                    Next

                    For Each curRelation In curColumn.ChildRelations
                        If Not droppedNames.ContainsKey(curRelation.Name) Then
                            droppedNames.Add(curRelation.Name, curRelation.Name)
                            changeScript.Append(curRelation.Script(SQLScriptType.Drop))
                        End If
                    Next

                    For Each curIndex In curColumn.Indexes
                        If Not droppedNames.ContainsKey(curIndex.Name) Then
                            droppedNames.Add(curIndex.Name, curIndex.Name)
                            changeScript.Append(curIndex.Script(SQLScriptType.Drop))
                        End If
                    Next

                    For Each curDefault In curColumn.Defaults
                        If Not droppedNames.ContainsKey(curDefault.Name) Then
                            droppedNames.Add(curDefault.Name, curDefault.Name)
                            changeScript.Append(curDefault.Script(SQLScriptType.Drop))
                        End If
                    Next

                    ' Change the datatype in table
                    changeScript.Append("ALTER TABLE [" & strCurrTableName & "]" & Environment.NewLine & _
                                              vbTab & "ALTER COLUMN [" & strCurrName & "] smalldatetime ")
                    ' The ALTER restates the column's current nullability; leaving it out would
                    ' leave nullability to the connection's default setting.
                    If curColumn.IsAllow_Nulls Then
                        changeScript.Append("NULL")
                    Else
                        changeScript.Append("NOT NULL")
                    End If
                    changeScript.AppendNewLine()

                    'Add event script to reserve for Off-line Script
                    restoreScript.AppendComment("Table " & curTable.Name)

                    'recreate all defaults for this column
                    For Each curColumnDefault In curColumn.Defaults
                        ' Re-creation goes to restoreScript and is appended only after every ALTER.
                        ' An index spanning two reported columns is therefore not restored before
                        ' the second column changes.
                        If Not recreatedNames.ContainsKey(curColumnDefault.Name) Then
                            ' recreatedNames keeps a default, index or relation shared by two
                            ' reported columns from being recreated twice, mirroring droppedNames.
                            recreatedNames.Add(curColumnDefault.Name, curColumnDefault.Name)
                            restoreScript.AppendComment("Restore default columns ... ")
                            restoreScript.Append(curColumnDefault.Script(SQLScriptType.Create))
                        End If
                    Next

                    For Each curIndex In curColumn.Indexes
                        If Not recreatedNames.ContainsKey(curIndex.Name) Then
                            recreatedNames.Add(curIndex.Name, curIndex.Name)
                            restoreScript.AppendComment("Restore indexes ... ")
                            restoreScript.Append(curIndex.Script(SQLScriptType.Create))
                        End If
                    Next

                    For Each curRelation In curColumn.ChildRelations
                        If Not recreatedNames.ContainsKey(curRelation.Name) Then
                            recreatedNames.Add(curRelation.Name, curRelation.Name)
                            relationScript.AppendComment("Restore foreign keys - child ... ")
                            ' Child relations are recreated with IgnoreDataIntegrityOnCreate,
                            ' while parent relations below use the default check type.
                            relationScript.Append(curRelation.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                        End If
                    Next

                    For Each curRelation In curColumn.ParentRelations
                        If Not recreatedNames.ContainsKey(curRelation.Name) Then
                            recreatedNames.Add(curRelation.Name, curRelation.Name)
                            relationScript.AppendComment("Restore foreign keys - child ... ")
                            relationScript.Append(curRelation.Script(SQLScriptType.Create))
                        End If
                    Next

                    ' lastTable and strLastTable feed the table-change test on the next row.
                    lastTable = curTable
                    strLastTable = strCurrTableName
                Next

                ' Don't loose recent Off-line Script 
                changeScript.Append(restoreScript.ToString())
                ' Foreign keys follow every restored index, so the keys they reference exist again.
                changeScript.Append(relationScript.ToString())

                'Script constraints for last table
                changeScript.AppendNewLine()
                ' Only the final table's constraints are recreated here, checked against
                ' recreatedNames; earlier tables' constraints were recreated at each table switch
                ' without that check.
                For Each curConstraint In curTable.Constraints
                    If Not recreatedNames.ContainsKey(curConstraint.ConstraintName) Then
                        recreatedNames.Add(curConstraint.ConstraintName, curConstraint.ConstraintName)
                        changeScript.Append(curConstraint.Script(SQLScriptType.Create))
                    End If
                Next

                ' The footer closes the script opened by AppendHeader; the early return for no
                ' rows skips both.
                changeScript.AppendFooter()
            Finally
                cnnAuditorData.Close()
            End Try

            Return changeScript.ToString()

        End Function

        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                ' True, so the output of ScriptGenerate above is offered for this rule.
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

        ''' <summary>
        ''' No wizard is started; the generated SQL script is the only action, matching
        ''' WizardDescription.
        ''' </summary>
        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
            Return False
        End Function

        Public Overrides Sub ScriptHasBeenRun()
            Dim curDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current()

            ' The script alters table definitions, so only the table schema flag is cleared, and
            ' IsRefreshRequired then returns True.
            curDatabase.Tables.IsSchemaCurrent = False
        End Sub

        Public Overrides Function IsRefreshRequired() As Boolean
            Dim curDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current()

            ' Only the database and table flags are consulted; stored-procedure state plays no
            ' part in this rule's refresh.
            If curDatabase.IsSchemaCurrent AndAlso _
                curDatabase.Tables.IsSchemaCurrent Then
                Return False
            Else
                Return True
            End If

        End Function
    End Class
End Namespace
