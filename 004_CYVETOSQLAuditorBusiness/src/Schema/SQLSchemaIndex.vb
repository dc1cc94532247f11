' Models one SQL Server index or key constraint as recorded in the audit store's schema data, and
' turns it into DDL. A caller such as SQLSchemaIndexList.LoadSchema fills the properties one
' schemaIndexes row at a time. Most getters call CheckSchemaLoaded first. LoadSchema uses
' ObjectName and Name to fetch the index's key columns from qrySchemaIndexColumnList. Script
' combines those columns with the flag fields to build a create or drop statement. The shared
' PrepareClusteredIndexCandidateColumns stands apart: it reads candidate columns from the Access
' store, measures each one on the working SQL Server database and writes the counts back to the
' store.
Option Compare Text
Option Explicit On 
Option Strict On 

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace Schema

    ''' <summary>
    ''' The load-state flags and the source connection string and name come from
    ''' SQLSchemaObjectBase; this class sets them but does not declare them.
    ''' </summary>
    Public Class SQLSchemaIndex

        Inherits SQLSchemaObjectBase

        Protected mbolIsClustered As Boolean
        ''' <summary>
        ''' ColumnName and ColumnOrder hold the single column of the schemaIndexes row this object
        ''' was built from; the complete key column list is kept separately in mColumnList.
        ''' </summary>
        Protected mstrColumnName As String
        Protected mintColumnOrder As Integer
        Protected mintFillFactor As Integer
        Protected mbolIgnoreDuplicates As Boolean
        Protected mbolIsOnComputed As Boolean
        Protected mstrName As String
        Protected mbolNoRecompute As Boolean
        Protected mstrObjectName As String
        Protected mstrObjectOwner As String
        Protected mstrObjectType As String
        Protected mbolOrder As Boolean
        Protected mbolPad As Boolean
        Protected mbolIsPrimaryKey As Boolean
        Protected mintSize As Integer
        ''' <summary>
        ''' Only the write-only SQLScript property fills this field; Script builds its text from the
        ''' other fields and never reads it.
        ''' </summary>
        Protected mstrSQLScript As String

        ' Support for renaming primary keys etc
        Protected mbolIsUniqueConstraint As Boolean
        ''' <summary>
        ''' Only the Drop branch of Script reads this flag. The UNIQUE keyword on create comes from
        ''' mbolIsUniqueConstraint instead.
        ''' </summary>
        Protected mbolIsUniqueIndex As Boolean
        ''' <summary>
        ''' Every Create or Alter script ends with this value as its ON [...] target.
        ''' </summary>
        Protected mstrFileGroup As String

        ''' <summary>
        ''' LoadSchema fills this list, and Script emits its columns in the order the query returns
        ''' them.
        ''' </summary>
        Protected mColumnList As SQLSchemaColumnList

        ''' <summary>
        ''' Stores the connection and the source name without loading anything, so the object can be
        ''' filled through its setters before any load takes place.
        ''' </summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaIndexes"

        End Sub

        ''' <summary>
        ''' The setter lets a caller supply the list, but any later LoadSchema run replaces it with
        ''' a freshly queried one.
        ''' </summary>
        Public Property Columns() As SQLSchemaColumnList
            Get
                Call Me.CheckSchemaLoaded()
                Return mColumnList
            End Get
            Set(ByVal Value As SQLSchemaColumnList)
                mColumnList = Value
            End Set
        End Property

        Public Property IsClustered() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIsClustered
            End Get
            Set(ByVal Value As Boolean)
                mbolIsClustered = Value
            End Set
        End Property

        Public Property ColumnName() As String
            Get
                Call Me.CheckSchemaLoaded()
                Return mstrColumnName
            End Get
            Set(ByVal Value As String)
                mstrColumnName = Value
            End Set
        End Property

        Public Property ColumnOrder() As Integer
            Get
                Call Me.CheckSchemaLoaded()
                Return mintColumnOrder
            End Get
            Set(ByVal Value As Integer)
                mintColumnOrder = Value
            End Set
        End Property

        Public Property FillFactor() As Integer
            Get
                Call Me.CheckSchemaLoaded()
                Return mintFillFactor
            End Get
            Set(ByVal Value As Integer)
                mintFillFactor = Value
            End Set
        End Property

        Public Property IsIgnoreDuplicates() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIgnoreDuplicates
            End Get
            Set(ByVal Value As Boolean)
                mbolIgnoreDuplicates = Value
            End Set
        End Property

        Public Property IsOnComputed() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIsOnComputed
            End Get
            Set(ByVal Value As Boolean)
                mbolIsOnComputed = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Call Me.CheckSchemaLoaded()
                Return mstrName
            End Get
            Set(ByVal Value As String)
                mstrName = Value
            End Set
        End Property

        Public Property IsNoRecompute() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolNoRecompute
            End Get
            Set(ByVal Value As Boolean)
                mbolNoRecompute = Value
            End Set
        End Property

        Public Property ObjectName() As String
            Get
                Call Me.CheckSchemaLoaded()
                Return mstrObjectName
            End Get
            Set(ByVal Value As String)
                mstrObjectName = Value
            End Set
        End Property

        Public Property ObjectOwner() As String
            Get
                Call Me.CheckSchemaLoaded()
                Return mstrObjectOwner
            End Get
            Set(ByVal Value As String)
                mstrObjectOwner = Value
            End Set
        End Property


        Public Property ObjectType() As String
            Get
                Call Me.CheckSchemaLoaded()
                Return mstrObjectType
            End Get
            Set(ByVal Value As String)
                mstrObjectType = Value
            End Set
        End Property

        Public Property IsOrder() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolOrder
            End Get
            Set(ByVal Value As Boolean)
                mbolOrder = Value
            End Set
        End Property

        Public Property IsPadded() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolPad
            End Get
            Set(ByVal Value As Boolean)
                mbolPad = Value
            End Set
        End Property

        Public Property IsPrimaryKey() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIsPrimaryKey
            End Get
            Set(ByVal Value As Boolean)
                mbolIsPrimaryKey = Value
            End Set
        End Property

        Public Property Size() As Integer
            Get
                Call Me.CheckSchemaLoaded()
                Return mintSize
            End Get
            Set(ByVal Value As Integer)
                mintSize = Value
            End Set
        End Property

        ''' <summary>
        ''' Trims surrounding whitespace and appends exactly one line break. There is no getter.
        ''' </summary>
        Public WriteOnly Property SQLScript() As String
            Set(ByVal Value As String)
                mstrSQLScript = Value.Trim + System.Environment.NewLine
            End Set
        End Property

        Public Property IsUniqueConstraint() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIsUniqueConstraint
            End Get
            Set(ByVal Value As Boolean)
                mbolIsUniqueConstraint = Value
            End Set
        End Property

        Public Property IsUniqueIndex() As Boolean
            Get
                Call Me.CheckSchemaLoaded()
                Return mbolIsUniqueIndex
            End Get
            Set(ByVal Value As Boolean)
                mbolIsUniqueIndex = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other getters, this one does not call CheckSchemaLoaded, so reading it never
        ''' triggers a column load.
        ''' </summary>
        Public Property FileGroup() As String
            Get
                Return mstrFileGroup
            End Get
            Set(ByVal value As String)
                mstrFileGroup = value
            End Set
        End Property

        ''' <summary>
        ''' Filters the column query by the current ObjectName and Name, so both must be set before
        ''' the first load. Single quotes are doubled to keep names inside the literals, so O'Brien
        ''' becomes O''Brien. Afterwards the schema is marked as loaded and current.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean

            mColumnList = New SQLSchemaColumnList(mstrSchemaSourceConnectionString, _
                "SELECT * FROM [qrySchemaIndexColumnList] " + _
                "WHERE [ObjectName] = '" + Replace(mstrObjectName, "'", "''") + "' " + _
                "AND [IndexName]='" + Replace(mstrName, "'", "''") + "'")
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        ''' <summary>
        ''' Create and Alter give identical text. For example, a non-key unique, clustered index IX
        ''' on dbo.T over column A gives: CREATE UNIQUE CLUSTERED INDEX [IX], then a tab and ON
        ''' [dbo].[T], then a parenthesised, tab-indented [A], then ON [filegroup]. Drop chooses
        ''' between two forms, and any other script type yields only the final line break.
        ''' </summary>
        Public Overrides Function Script(ByVal scriptType As SQLScriptType) As String

            CheckSchemaLoaded()

            Dim result As New SQLScript
            Dim field As SQLSchemaColumn
            Dim fStatementAdded As Boolean = False

            Select Case scriptType

                Case SQLScriptType.Create, SQLScriptType.Alter

                    ' A primary key is scripted as a table constraint, so CLUSTERED or
                    ' NONCLUSTERED ends up directly after PRIMARY KEY.
                    If mbolIsPrimaryKey Then

                        result.Append("ALTER TABLE" + _
                                " [" + mstrObjectOwner + "]." + _
                                "[" + mstrObjectName + "] ")

                        result.AppendNewLine()
                        result.Append(vbTab + "ADD CONSTRAINT" + _
                                " [" + mstrName + "]" + _
                                " PRIMARY KEY ")
                    Else
                        result.Append("CREATE ")

                    End If

                    ' The UNIQUE keyword is never written for a primary key, because PRIMARY KEY
                    ' already implies it.
                    If mbolIsUniqueConstraint And Not mbolIsPrimaryKey Then
                        result.Append("UNIQUE ")
                    End If

                    If mbolIsClustered Then
                        result.Append("CLUSTERED ")
                    Else
                        result.Append("NONCLUSTERED ")
                    End If
                    ' The primary key branch has already named the table and the constraint; only
                    ' a plain index still needs its INDEX name and ON target here.
                    If mbolIsPrimaryKey Then

                    Else
                        result.Append("INDEX [" + mstrName + "] ")
                        result.AppendNewLine()
                        result.Append(vbTab + "ON" + _
                            " [" + mstrObjectOwner + "]." + _
                            "[" + mstrObjectName + "]")
                    End If
                    result.AppendNewLine()

                    result.Append(vbTab + "(")
                    result.AppendNewLine()

                    ' Each column is written as [name] followed by a comma and a line break. The
                    ' trim step below takes three characters off the end, so at least one column
                    ' is expected.
                    For Each field In mColumnList

                        result.Append(vbTab + vbTab + "[" + field.Name + "],")
                        result.AppendNewLine()

                    Next field

                    ' Remove the last comma and carriage return
                    result.Remove(result.Length - 3, 3)
                    result.AppendNewLine      ' Restore the CR...

                    result.Append(vbTab + ")")

                    ' The WITH line is written only when at least one option below will follow it.
                    ' Fill factor applies to every index; the other options apply only to non-key
                    ' indexes. For example, a primary key with Pad set and FillFactor 0 gets no
                    ' WITH block at all.
                    If (mintFillFactor > 0) _
                    Or _
                    (Not mbolIsPrimaryKey AndAlso _
                        (mbolPad Or (mbolIsUniqueConstraint And mbolIgnoreDuplicates) _
                        Or mbolNoRecompute)) _
                    Then
                        result.AppendNewLine()
                        result.Append(vbTab + "WITH ")
                        result.AppendNewLine()
                    End If

                    ' A fill factor of 0 or less means none is written. When it is written, it is
                    ' allowed even on a primary key.
                    If mintFillFactor > 0 Then
                        result.Append(vbTab + vbTab + "FILLFACTOR = " + CStr(mintFillFactor))
                        fStatementAdded = True
                    End If

                    ' fStatementAdded puts a comma and line break before every option except the
                    ' first. For example, FillFactor 90 plus Pad gives FILLFACTOR = 90, then
                    ' PAD_INDEX on the next line.
                    If mbolPad AndAlso Not mbolIsPrimaryKey Then
                        If fStatementAdded Then
                            result.Append(",")
                            result.AppendNewLine()
                        End If
                        result.Append(vbTab + vbTab + "PAD_INDEX")
                        fStatementAdded = True
                    End If

                    ' IGNORE_DUP_KEY is written only for a unique constraint that is not the
                    ' primary key, which matches the condition that opened the WITH block.
                    If mbolIgnoreDuplicates AndAlso _
                        mbolIsUniqueConstraint _
                        AndAlso Not mbolIsPrimaryKey _
                        Then

                        If fStatementAdded Then
                            result.Append(",")
                            result.AppendNewLine()
                        End If

                        result.Append(vbTab + vbTab + "IGNORE_DUP_KEY")
                        fStatementAdded = True
                    End If

                    If mbolNoRecompute AndAlso _
                        Not mbolIsPrimaryKey Then

                        If fStatementAdded Then
                            result.Append(",")
                            result.AppendNewLine()
                        End If

                        result.Append(vbTab + vbTab + "STATISTICS_NORECOMPUTE")
                        fStatementAdded = True
                    End If
                    result.AppendNewLine()
                    ' The filegroup target is appended for every create or alter, whether or not a
                    ' WITH block was written.
                    result.Append(vbTab + "ON [" + mstrFileGroup + "] ")


                Case SQLScriptType.Drop
                    ' Primary keys and unique indexes are removed as constraints through ALTER
                    ' TABLE; every other index uses DROP INDEX [table].[index].
                    If mbolIsPrimaryKey Or mbolIsUniqueIndex Then

                        result.Append("ALTER TABLE [" + mstrObjectOwner + _
                            "].[" + mstrObjectName + "]" + _
                            System.Environment.NewLine + _
                            vbTab + "DROP CONSTRAINT ")
                    Else
                        result.Append("DROP INDEX [" + mstrObjectName + "].")
                    End If

                    result.Append("[" + mstrName + "]" + _
                        System.Environment.NewLine)

            End Select
            ' Every script type ends with this extra line break, so a drop ends in two line
            ' breaks.
            result.AppendNewLine()
            Return result.ToString

        End Function

        ''' <summary>
        ''' For each candidate column from the audit store, counts the table's rows, the column's
        ''' distinct values and its blank strings on the working database, and writes them to
        ''' schemaColumns. Returns True when all rows are processed. Returns False after showing the
        ''' error when a row count, distinct or blank step exits on a SqlException, or the update
        ''' step exits on an OleDbException.
        ''' </summary>
        Public Shared Function PrepareClusteredIndexCandidateColumns() As Boolean

            Dim strObjectOwner As String = String.Empty
            ' intRecCount is set only when a new table starts, so every row of the same table
            ' reuses that table's count.
            Dim intRecCount, intEmptyCount, intUniqueCount As Integer
            Dim oleDbCnn As OleDb.OleDbConnection
            Dim sqlCnn As SqlClient.SqlConnection

            Dim sqlCmd As SqlClient.SqlCommand
            Dim oleDbCmd As OleDb.OleDbCommand

            Dim beginAllStatistics As DateTime
            Dim beginStatistics As DateTime
            Dim statisticsTargetCreated As DateTime
            Dim endStatistics As DateTime
            Dim ObjectName As String = String.Empty
            Dim strSQL As String
            Dim timeSpanStatistics As TimeSpan
            Dim strColumnName As String = String.Empty
            Dim strErrorLoc As String = "Statistics collection for the clustered index candidates columns has failed."

            Dim oleDbTable As New DataTable

            Dim numRowsAffected As Integer

            ' The candidate rows come from a stored Access query. A table's row count is taken
            ' once for each adjacent run of its rows, so the grouping of the rows decides how
            ' often a table is counted.
            numRowsAffected = clsLocalDataHandling.GetTableFromAccessDB(oleDbTable, _
                                                                "qrySchemaColumnsClusteredIndexCandidates", _
                                                                CommandType.StoredProcedure)

            sqlCnn = New SqlClient.SqlConnection(WorkingDatabaseSettings.CnnString)
            oleDbCnn = New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)

            Try
                oleDbCnn.Open()
                oleDbCmd = New OleDb.OleDbCommand
                With oleDbCmd
                    .CommandType = CommandType.Text
                    .Connection = oleDbCnn
                End With

                ' One command object serves every SQL Server query; only its CommandText changes
                ' between steps.
                sqlCmd = New SqlClient.SqlCommand()

                sqlCmd.Connection = sqlCnn

                sqlCnn.Open()

                beginAllStatistics = DateTime.Now
                Dim objField As DataRow
                For Each objField In oleDbTable.Rows
                    strColumnName = CStr(objField("Name"))

                    ' With Option Compare Text this comparison ignores case, so dbo.Orders and
                    ' dbo.ORDERS count as the same table and are not re-counted.
                    If ObjectName <> objField("ObjectName").ToString Then

                        If ObjectName <> String.Empty Then
                            statisticsTargetCreated = DateTime.Now
                            timeSpanStatistics = statisticsTargetCreated.Subtract(beginStatistics)

                        End If

                        strObjectOwner = objField("ObjectOwner").ToString
                        ' A blank owner becomes dbo only for the SQL Server queries. The update
                        ' below still matches the owner exactly as stored.
                        If strObjectOwner.Trim = String.Empty Then
                            strObjectOwner = "dbo"
                        End If
                        ObjectName = objField("ObjectName").ToString

                        'Statistics start
                        beginStatistics = DateTime.Now

                        ' Closing brackets are doubled so names stay inside their brackets; for
                        ' example, a]b becomes [a]]b].
                        strSQL = String.Format("SELECT Count(*) FROM [{0}].[{1}] AS RecCount", _
                            Replace(strObjectOwner, "]", "]]"), Replace(ObjectName, "]", "]]"))


                        sqlCmd.CommandText = strSQL

                        Try
                            intRecCount = Convert.ToInt32(sqlCmd.ExecuteScalar())
                        Catch exSql As SqlException
                            SqlAuditorMessageBox.ShowErrorMsg(strErrorLoc, exSql, True)
                            ' Exit Function returns the Boolean default of False, and the outer
                            ' Finally still closes both connections.
                            Exit Function
                        End Try


                    End If

                    ' Exclude "text", "ntext" ,"image" or "xml" datatype
                    Select Case CStr(objField("DataType")).ToLower
                        ' SQL Server cannot compare values of these types, so SELECT DISTINCT
                        ' would fail on them; their unique count is recorded as 0 instead.
                        Case "text", "ntext", "image", "xml"
                            intUniqueCount = 0
                        Case Else
                            ' Counting the rows of a DISTINCT subquery treats NULL as one more
                            ' distinct value; for example, the values A, A and NULL give 2.
                            strSQL = String.Format("SELECT Count(*) AS UniqueCount FROM " + _
                                    "(SELECT DISTINCT [{0}] FROM [{1}].[{2}]) AS UniqueRecords", _
                                Replace(strColumnName, "]", "]]"), Replace(strObjectOwner, "]", "]]"), _
                                Replace(ObjectName, "]", "]]"))

                            sqlCmd.CommandText = strSQL

                            Try
                                intUniqueCount = Convert.ToInt32(sqlCmd.ExecuteScalar())

                            Catch exSQL As SqlException
                                SqlAuditorMessageBox.ShowErrorMsg(strErrorLoc, exSQL, True)
                                Exit Function
                            End Try
                    End Select


                    ' This match has no ToLower, but Option Compare Text still makes Select Case
                    ' ignore case.
                    Select Case CStr(objField("DataType"))
                        Case "char", "varchar", "text", "nvarchar", "ntext", "nchar"
                            ' A blank is counted when the trimmed value equals the empty string.
                            ' NULLs never match that comparison, so they are not counted as
                            ' blanks.
                            strSQL = String.Format("SELECT Count(*) AS RecCount " + _
                                " FROM [{0}].[{1}] WHERE LTRIM(RTRIM([{2}])) =''", _
                                Replace(strObjectOwner, "]", "]]"), Replace(ObjectName, "]", "]]"), _
                                Replace(strColumnName, "]", "]]"))
                            sqlCmd.CommandText = strSQL

                            Try
                                intEmptyCount = Convert.ToInt32(sqlCmd.ExecuteScalar())

                            Catch exSql As SqlException
                                SqlAuditorMessageBox.ShowErrorMsg(strErrorLoc, exSql, True)
                                Exit Function
                            End Try
                        Case Else
                            intEmptyCount = 0
                    End Select


                    strSQL = "UPDATE schemaColumns SET RecCount = {0}, " + _
                            "UniqueCount = {1}, EmptyNotNULLStringCount = {2} WHERE " + _
                            "(ObjectOwner={3}) " + _
                            "AND (ObjectName={4}) AND (Name={5});"

                    ' OleDb binds parameters by position, so every placeholder becomes a plain
                    ' question mark, and the parameter names below serve only as labels.
                    strSQL = String.Format(strSQL, "?", "?", "?", "?", "?", "?")

                    With oleDbCmd

                        .CommandText = strSQL

                        .Parameters.Clear()


                        Dim paramRecCount As New OleDbParameter("@pRecCount", intRecCount)
                        Dim paramUniqueCount As New OleDbParameter("@pUniqueCount", intUniqueCount)
                        Dim paramEmptyNotNullCount As New OleDbParameter("@pEmptyNotNULLStringCount", intEmptyCount)
                        ' The raw ObjectOwner value is used here, not the dbo default, so the
                        ' update matches the row exactly as stored.
                        Dim paramSchemaObjectOwner As New OleDbParameter("@pObjectOwner", objField("ObjectOwner").ToString)
                        Dim paramObjectName As New OleDbParameter("@pObjectName", ObjectName)
                        Dim paramColumnName As New OleDbParameter("@pName", strColumnName)


                        ' The order of this array must match the order of the six question marks:
                        ' the three counts first, then owner, object and column name.
                        .Parameters.AddRange(New OleDbParameter() _
                                {paramRecCount, paramUniqueCount, _
                                paramEmptyNotNullCount, paramSchemaObjectOwner, _
                                paramObjectName, paramColumnName})

                        Dim numRowsUpdated As Integer

                        Try
                            'Save the collected statistics to the column schema.
                            numRowsUpdated = .ExecuteNonQuery

                        Catch ex As OleDbException
                            SqlAuditorMessageBox.ShowErrorMsg(strErrorLoc, ex, True)
                            Exit Function
                        End Try

                    End With

                Next objField

                'Statistics finished
                statisticsTargetCreated = Date.Now
                timeSpanStatistics = statisticsTargetCreated.Subtract(beginStatistics)

                endStatistics = Date.Now
                timeSpanStatistics = endStatistics.Subtract(beginAllStatistics)

                ' This point is reached only after every candidate row was measured and written,
                ' including the case where the query returned no rows.
                Return True

            Finally
                ' The state checks cover failures that happen before either connection was opened.
                If sqlCnn.State = ConnectionState.Open Then
                    sqlCnn.Close()
                End If

                If oleDbCnn.State = ConnectionState.Open Then
                    oleDbCnn.Close()
                End If
            End Try

        End Function

    End Class

End Namespace
