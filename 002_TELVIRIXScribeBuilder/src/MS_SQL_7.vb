' Reads the schema of one SQL Server database through SQL-DMO and copies it into a caller-supplied
' DataSet whose named tables must already exist with the expected columns. ProcessDB connects,
' looks up the database by name, then runs a fixed chain of private ProcessX_for_7 steps: database
' row, tables, views, stored procedures, defaults, rules and user data types. Each step stops the
' chain by returning False. Tables, views and stored procedures also record their dependency links
' through ProcessDepList and ConvertObjectType in a shared "Dependants" table. Most loops poll the
' shared MSSQL.HasCanceled flag so a long scan can be abandoned part way.
Option Explicit On 
Option Strict On

Imports SQLDMO


''' <summary>
''' Holds no state of its own between calls; everything it reads goes straight into the DataSet
''' passed to ProcessDB, so one instance can be reused for several databases.
''' </summary>
Friend Class MS_SQL_7
    ''' <summary>
    ''' One dependency entry unpacked from a SQL-DMO QueryResults row. The fields are filled by
    ''' ProcessDepList, whichever column layout the result set uses.
    ''' </summary>
    Friend Structure DepInformationType
        Dim Owner As String
        Dim Name As String
        ''' <summary>
        ''' The raw object-type code from the query result, kept unconverted here; callers pass it
        ''' through ConvertObjectType before storing it.
        ''' </summary>
        Dim Type As Integer
        Dim Sequence As Integer
    End Structure

    ''' <summary>
    ''' Returns True only if every step in the chain succeeds. Connection and lookup failures are
    ''' not turned into False: they propagate as exceptions after the Finally block has
    ''' disconnected. Rows added by earlier steps stay in LocalDataset when a later step fails or
    ''' the scan is cancelled.
    ''' </summary>
    Friend Function ProcessDB(ByRef LocalDataset As DataSet, ByVal DatabaseServerName As String, ByVal DatabaseName As String, ByVal UserID As String, ByVal Password As String) As Boolean
        Dim SQLServerDatabase As SQLDMO.Database
        Dim SQLServerServer As New SQLDMO.SQLServer
        Try
            Dim ReturnCode As Boolean
            Dim ConnectToSQLServer As Exception
            Dim ConnectToSQLServer2 As Exception

            ' A non-blank UserID selects SQL Server authentication with the trimmed credentials. A
            ' blank or whitespace-only UserID selects integrated Windows login (LoginSecure =
            ' True), where no password is sent.
            If UserID.Trim.Length > 0 Then
                With SQLServerServer
                    .LoginSecure = False
                    Try
                        .Connect(DatabaseServerName, UserID.Trim(), Password.Trim())
                    Catch ConnectToSQLServer
                        ' Rethrows with the server name added to the message. The new exception's
                        ' inner exception is the inner exception of the connection error, not the
                        ' connection error itself.
                        Throw New Exception("Failed to login to Server " & DatabaseServerName & vbNewLine & ConnectToSQLServer.Message, ConnectToSQLServer.InnerException)
                    End Try
                End With
            Else
                With SQLServerServer
                    .LoginSecure = True
                    Try
                        .Connect(DatabaseServerName)
                    Catch ConnectToSQLServer2
                        Throw New Exception("Failed to login to Server " & DatabaseServerName & vbNewLine & ConnectToSQLServer2.Message, ConnectToSQLServer2.InnerException)
                    End Try
                End With
            End If

            ReturnCode = False
            System.Threading.Thread.CurrentThread.Sleep(1)
            ' Looks the database up by name in the server's collection. An unknown name makes
            ' SQL-DMO raise an error that leaves ProcessDB as an exception, not as a False result.
            SQLServerDatabase = CType(SQLServerServer.Databases.Item(DatabaseName), SQLDMO.Database)

            ' Order matters only in that each step runs only when all previous steps returned
            ' True. Because of that short-circuit, a cancellation or failure in
            ' ProcessTables_for_7 means no view, procedure, default, rule or user type rows are
            ' added.
            ReturnCode = ProcessDatabase_for_7(SQLServerDatabase, LocalDataset, DatabaseServerName, DatabaseName)
            If ReturnCode Then ReturnCode = ProcessTables_for_7(SQLServerDatabase, LocalDataset)
            If ReturnCode Then ReturnCode = ProcessViews_for_7(SQLServerDatabase, LocalDataset)
            If ReturnCode Then ReturnCode = ProcessStoredProcedures_for_7(SQLServerDatabase, LocalDataset)
            If ReturnCode Then ReturnCode = ProcessDefaults_for_7(SQLServerDatabase, LocalDataset)
            If ReturnCode Then ReturnCode = ProcessRules_for_7(SQLServerDatabase, LocalDataset)
            If ReturnCode Then ReturnCode = ProcessUserDataType_for_7(SQLServerDatabase, LocalDataset)

            Return ReturnCode
        Finally
            ' Runs on success, on False and on exceptions, so the SQL-DMO connection is released
            ' whichever way the method ends.
            SQLServerServer.DisConnect()
            SQLServerServer.Close()
        End Try
    End Function
    ''' <summary>
    ''' Maps a dependency object-type code to the small numbering stored in the "Dependants" table's
    ''' ObjectType column. Exactly eight input codes are recognised; anything else, including 0,
    ''' yields 99. For example, an input of 256 returns 2 and an input of 1 returns 5.
    ''' </summary>
    Friend Function ConvertObjectType(ByVal ObjectType As Long) As Long
        Dim ConvertedType As Long = 99
        Select Case ObjectType
            Case 8
                ConvertedType = 1
            Case 4
                ConvertedType = 3
            Case 256
                ConvertedType = 2
            Case 16
                ConvertedType = 4
            Case 1
                ConvertedType = 5
            Case 64
                ConvertedType = 6
            Case 128
                ConvertedType = 7
            Case 4096
                ConvertedType = 8
        End Select

        ' Return the number 99 if the object type is not properly detected
        Return ConvertedType
    End Function
    ''' <summary>
    ''' Flattens every result set of a dependency query into one array. Element 0 is never filled:
    ''' the array starts as a single blank slot and each row grows it by one before being written.
    ''' The filled entries therefore sit at 1 through UBound, and callers loop From 1. A query with
    ''' no rows returns a one-element array, so UBound is 0 and those caller loops do not run.
    ''' </summary>
    Friend Function ProcessDepList(ByVal DepQueryResults As SQLDMO.QueryResults) As DepInformationType()
        Dim DepList() As DepInformationType
        ReDim DepList(0)
        ' SQL-DMO result sets and rows are 1-based, so both loops start at 1. CurrentResultSet
        ' must be set before Rows and GetColumn* read that set.
        For ResultCount As Integer = 1 To DepQueryResults.ResultSets
            DepQueryResults.CurrentResultSet = ResultCount
            For RowCount As Integer = 1 To DepQueryResults.Rows
                ReDim Preserve DepList(UBound(DepList) + 1)
                ' The column layout is detected from the first column's name in the current result
                ' set. Name, owner, sequence and type are then read from the matching positions.
                ' For an "oType" first column, type comes from column 1, name from 2, owner from 3
                ' and sequence from 4. Any other first column name leaves the new entry blank,
                ' with Nothing strings and zero numbers, and ConvertObjectType later turns that 0
                ' type into 99.
                Select Case DepQueryResults.ColumnName(1)
                    Case "oObjName"
                        DepList(UBound(DepList)).Name = DepQueryResults.GetColumnString(RowCount, 1)
                        DepList(UBound(DepList)).Owner = DepQueryResults.GetColumnString(RowCount, 2)
                        DepList(UBound(DepList)).Sequence = DepQueryResults.GetColumnLong(RowCount, 3)
                        ' The type arrives as text and is parsed. A non-numeric value throws here
                        ' and the exception reaches the calling ProcessX_for_7 method, whose catch
                        ' turns it into False.
                        DepList(UBound(DepList)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowCount, 4))
                    Case "oOwner"
                        DepList(UBound(DepList)).Name = DepQueryResults.GetColumnString(RowCount, 2)
                        DepList(UBound(DepList)).Owner = DepQueryResults.GetColumnString(RowCount, 1)
                        DepList(UBound(DepList)).Sequence = DepQueryResults.GetColumnLong(RowCount, 3)
                        DepList(UBound(DepList)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowCount, 4))

                    Case "oType"
                        DepList(UBound(DepList)).Name = DepQueryResults.GetColumnString(RowCount, 2)
                        DepList(UBound(DepList)).Owner = DepQueryResults.GetColumnString(RowCount, 3)
                        DepList(UBound(DepList)).Sequence = DepQueryResults.GetColumnLong(RowCount, 4)
                        DepList(UBound(DepList)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowCount, 1))
                End Select
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
            System.Threading.Thread.CurrentThread.Sleep(1)
        Next
        Return DepList
    End Function
    ''' <summary>
    ''' Adds one "Views" row per user view, with a "Columns" row for each view column and
    ''' "Dependants" rows for its child and parent dependencies. System views are skipped. Unlike
    ''' the table scan, this method does not poll MSSQL.HasCanceled. Any exception outside the
    ''' per-column block ends the method with False, with rows already added kept.
    ''' </summary>
    Private Function ProcessViews_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        ' For each views in the database - Add them to the Views Dataset table
        Try
            Dim RowView As DataRow
            Dim RowColumn As DataRow
            Dim TViews As SQLDMO.View
            Dim TColumn As SQLDMO.Column
            Dim dataLoop As Integer
            Dim DepList() As DepInformationType
            Dim DepListRow As DataRow

            For Each TViews In SQLServerDatabase.Views
                If TViews.SystemObject = False Then
                    RowView = LocalDataset.Tables("Views").NewRow
                    RowView.Item("Name") = TViews.Name
                    RowView.Item("Owner") = TViews.Owner
                    RowView.Item("CreateDate") = TViews.CreateDate
                    RowView.Item("SQLScript") = TViews.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                    ' Views start as verified with an empty problem text; the column loop below
                    ' flips both if a column cannot be read.
                    RowView.Item("Verified") = True
                    RowView.Item("ViewProblem") = ""
                    For Each TColumn In TViews.ListColumns
                        Try
                            RowColumn = LocalDataset.Tables("Columns").NewRow
                            RowColumn.Item("ObjectName") = TViews.Name
                            RowColumn.Item("ObjectOwner") = TViews.Owner
                            ' Always Key for View
                            RowColumn.Item("ObjectType") = "View"

                            RowColumn.Item("Name") = TColumn.Name
                            ' View columns are always stored as non-key, since views have no
                            ' primary key of their own here.
                            RowColumn.Item("Key") = False
                            RowColumn.Item("Datatype") = TColumn.Datatype
                            RowColumn.Item("Length") = TColumn.Length
                            RowColumn.Item("Precision") = TColumn.NumericPrecision
                            RowColumn.Item("Scale") = TColumn.NumericScale
                            RowColumn.Item("Allow_Nulls") = TColumn.AllowNulls
                            RowColumn.Item("Default_Value") = TColumn.DRIDefault.Text
                            RowColumn.Item("Identity") = TColumn.Identity
                            RowColumn.Item("Identity_Seed") = TColumn.IdentitySeed
                            RowColumn.Item("Identity_Increment") = TColumn.IdentityIncrement
                            RowColumn.Item("Is_RowGUID") = TColumn.IsRowGuidCol
                            RowColumn.Item("Formula") = TColumn.ComputedText
                            RowColumn.Item("Rule") = TColumn.Rule
                            RowColumn.Item("Rule_Owner") = TColumn.RuleOwner
                            LocalDataset.Tables("Columns").Rows.Add(RowColumn)
                        Catch excepView As Exception
                            RowView.Item("Verified") = False
                            RowView.Item("ViewProblem") = excepView.Message
                            Exit For
                        End Try
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    LocalDataset.Tables("Views").Rows.Add(RowView)

                    ' Load in the Views dependant objects 
                    dataLoop = 0
                    ' Children and parents are stored in the same "Dependants" table. ParentDep is
                    ' False for children and True for parents, and the entries are tagged DepFor =
                    ' "View". Each dependant's type code passes through ConvertObjectType before
                    ' storage.
                    DepList = ProcessDepList(TViews.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For dataLoop = 1 To UBound(DepList)
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "View"
                        DepListRow.Item("Owner") = TViews.Owner
                        DepListRow.Item("Name") = TViews.Name
                        DepListRow.Item("ParentDep") = False
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    DepList = ProcessDepList(TViews.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    For dataLoop = 1 To UBound(DepList)
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "View"
                        DepListRow.Item("Owner") = TViews.Owner
                        DepListRow.Item("Name") = TViews.Name
                        DepListRow.Item("ParentDep") = True
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                End If
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
            Return True
        Catch excepViews As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Scans every user table and fills the "Tables", "Constraints", "Keys", "Columns", "Indexes",
    ''' "Triggers" and "Dependants" tables. Within each table the order is the table row, then check
    ''' constraints, keys, columns, indexes, table dependencies, and finally triggers with their own
    ''' dependencies. Returning False on cancellation or on any exception stops the whole ProcessDB
    ''' chain, and already-added rows are left in place.
    ''' </summary>
    Private Function ProcessTables_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        ' For each Table in the database - Add them to the tables Dataset table
        Try
            Dim RowTable As DataRow
            Dim RowColumns As DataRow
            Dim TTables As SQLDMO.Table
            Dim TColumn As SQLDMO.Column
            Dim TCheck As SQLDMO.Check
            Dim TIndex As SQLDMO.Index
            Dim TKeys As SQLDMO.Key
            Dim TTrigger As SQLDMO.Trigger
            Dim dataLoop As Integer
            Dim DepList() As DepInformationType
            Dim DepListRow As DataRow
            Dim RowIndexA As DataRow
            Dim KeyLoop As Integer
            Dim RowTriggerA As DataRow
            Dim RowTriggerB As DataRow
            Dim lWork As Long
            Dim RowKeysA As DataRow
            Dim RowConstraintA As DataRow

            For Each TTables In SQLServerDatabase.Tables
                ' Detect if the user wants to cancel Ths large operation
                If MSSQL.HasCanceled = True Then Return False

                ' Dont propergate the system stupid tables
                If TTables.SystemObject = False Then
                    RowTable = LocalDataset.Tables("Tables").NewRow
                    ' Set the information details about tables
                    RowTable.Item("Name") = TTables.Name
                    RowTable.Item("Owner") = TTables.Owner
                    RowTable.Item("CreateDate") = TTables.CreateDate
                    RowTable.Item("DataSpaceUsed") = TTables.DataSpaceUsed
                    RowTable.Item("Rows") = TTables.Rows
                    RowTable.Item("ID") = TTables.ID
                    ' The table row is added before its child rows are gathered, so a later
                    ' failure for this table still leaves the table row in the DataSet.
                    RowTable.Item("SQLScript") = TTables.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                    ' Put the information about the table into the dataset
                    LocalDataset.Tables("Tables").Rows.Add(RowTable)

                    TTables.EnumReferencingKeys()

                    For Each TCheck In TTables.Checks
                        If MSSQL.HasCanceled = True Then Return False
                        RowConstraintA = LocalDataset.Tables("Constraints").NewRow
                        RowConstraintA.Item("Checked") = TCheck.Checked
                        RowConstraintA.Item("Exclude") = TCheck.ExcludeReplication
                        RowConstraintA.Item("ConstraintName") = TCheck.Name
                        RowConstraintA.Item("Text") = TCheck.Text
                        RowConstraintA.Item("TableOwner") = TTables.Owner
                        RowConstraintA.Item("TableName") = TTables.Name
                        LocalDataset.Tables("Constraints").Rows.Add(RowConstraintA)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next

                    Dim InfoKey As String
                    ' Each key produces one "Keys" row per referenced column; a key with no
                    ' referenced columns produces no rows. KeyColumns and ReferencedColumns are
                    ' read at the same 1-based position, and that position is stored as Order.
                    For Each TKeys In TTables.Keys
                        If MSSQL.HasCanceled = True Then Return False
                        For KeyLoop = 1 To TKeys.ReferencedColumns.Count
                            RowKeysA = LocalDataset.Tables("Keys").NewRow
                            RowKeysA.Item("ObjectName") = TTables.Name
                            RowKeysA.Item("ObjectOwner") = TTables.Owner
                            RowKeysA.Item("Name") = TKeys.Name
                            RowKeysA.Item("Checked") = TKeys.Checked
                            RowKeysA.Item("Clustered") = TKeys.Clustered
                            RowKeysA.Item("FillFactor") = TKeys.FillFactor
                            ' Splits a bracketed "[owner].[table]" name. For "[dbo].[Orders]",
                            ' InStr finds "].[" at 5, so Mid from 8 gives "Orders]" and dropping
                            ' the last character gives "Orders". Mid(s, 2, 5) gives "dbo]." and
                            ' dropping two characters gives "dbo". A name without "].[" yields a
                            ' zero position, and the owner step then asks Left for a negative
                            ' length, which throws into the method's catch.
                            InfoKey = Mid(TKeys.ReferencedTable, 3 + InStr(1, TKeys.ReferencedTable, "].["), Len(TKeys.ReferencedTable))
                            RowKeysA.Item("ReferencedTableName") = Left(InfoKey, Len(InfoKey) - 1)
                            InfoKey = Mid(TKeys.ReferencedTable, 2, InStr(1, TKeys.ReferencedTable, "].["))
                            RowKeysA.Item("ReferencedTableOwner") = Left(InfoKey, Len(InfoKey) - 2)
                            RowKeysA.Item("ExcludeReplication") = TKeys.ExcludeReplication
                            RowKeysA.Item("ReferencedKey") = TKeys.ReferencedKey
                            RowKeysA.Item("KeyColumn") = TKeys.KeyColumns.Item(KeyLoop)
                            RowKeysA.Item("Order") = KeyLoop
                            RowKeysA.Item("ReferencedColumn") = TKeys.ReferencedColumns.Item(KeyLoop)
                            LocalDataset.Tables("Keys").Rows.Add(RowKeysA)
                            System.Threading.Thread.CurrentThread.Sleep(1)
                        Next
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next

                    ' For each column in the table - Add them to the tables Dataset table
                    For Each TColumn In TTables.Columns
                        If MSSQL.HasCanceled = True Then Return False
                        RowColumns = LocalDataset.Tables("Columns").NewRow
                        RowColumns.Item("ObjectName") = TTables.Name
                        RowColumns.Item("ObjectOwner") = TTables.Owner
                        ' Always a table for tables
                        RowColumns.Item("ObjectType") = "Table"

                        RowColumns.Item("Name") = TColumn.Name
                        ' Unlike view columns, table columns record whether they are part of the
                        ' primary key.
                        RowColumns.Item("Key") = TColumn.InPrimaryKey
                        RowColumns.Item("Datatype") = TColumn.Datatype
                        RowColumns.Item("Length") = TColumn.Length
                        RowColumns.Item("Precision") = TColumn.NumericPrecision
                        RowColumns.Item("Scale") = TColumn.NumericScale
                        RowColumns.Item("Allow_Nulls") = TColumn.AllowNulls

                        ' A blank bound-default name means the column's default, if any, comes
                        ' from its DRI default. In that case the DRI text and name are stored and
                        ' Default_Object is False. Otherwise the bound default's name and owner
                        ' are stored with Default_Object = True. Readers of "Columns" use
                        ' Default_Object to tell which kind of default Default_Value holds.
                        If Len(Trim(TColumn.Default)) = 0 Then
                            RowColumns.Item("Default_Value") = TColumn.DRIDefault.Text
                            RowColumns.Item("Default_Owner") = TColumn.DRIDefault.Name
                            RowColumns.Item("Default_Object") = False
                        Else
                            RowColumns.Item("Default_Value") = TColumn.Default
                            RowColumns.Item("Default_Owner") = TColumn.DefaultOwner
                            RowColumns.Item("Default_Object") = True
                        End If

                        RowColumns.Item("Identity") = TColumn.Identity
                        RowColumns.Item("Identity_Seed") = TColumn.IdentitySeed
                        RowColumns.Item("Identity_Increment") = TColumn.IdentityIncrement
                        RowColumns.Item("Is_RowGUID") = TColumn.IsRowGuidCol
                        RowColumns.Item("Formula") = TColumn.ComputedText
                        RowColumns.Item("Rule") = TColumn.Rule
                        RowColumns.Item("Rule_Owner") = TColumn.RuleOwner
                        LocalDataset.Tables("Columns").Rows.Add(RowColumns)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next


                    ' For each index in the table - Add them to the tables Dataset table
                    For Each TIndex In TTables.Indexes
                        If MSSQL.HasCanceled = True Then Return False
                        ' Statistics-only indexes are skipped. Every other index produces one
                        ' "Indexes" row per indexed column, with ColumnOrder counting 1, 2, 3 and
                        ' so on in SQL-DMO's listing order. The index-wide values are therefore
                        ' repeated on each of those rows.
                        If TIndex.StatisticsIndex = False Then
                            Dim ColumnLoop As Integer
                            ColumnLoop = 0
                            For Each TColumn In TIndex.ListIndexedColumns
                                ColumnLoop += 1
                                RowIndexA = LocalDataset.Tables("Indexes").NewRow
                                RowIndexA.Item("ObjectOwner") = TTables.Owner
                                ' Always table for Keys
                                RowIndexA.Item("ObjectType") = "Table"

                                RowIndexA.Item("ObjectName") = TTables.Name
                                RowIndexA.Item("Name") = TIndex.Name
                                ' SpaceUsed can fail for some indexes. -1 is stored instead so the
                                ' row is still written.
                                Try
                                    RowIndexA.Item("Size") = TIndex.SpaceUsed
                                Catch
                                    RowIndexA.Item("Size") = -1
                                End Try
                                RowIndexA.Item("FillFactor") = TIndex.FillFactor
                                RowIndexA.Item("NoRecompute") = TIndex.NoRecompute

                                ' The index type is a bit field. Each And-then-compare tests one
                                ' flag independently, so a single index can be marked clustered,
                                ' primary key and unique at the same time.
                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered Then
                                    RowIndexA.Item("Clustered") = True
                                Else
                                    RowIndexA.Item("Clustered") = False
                                End If

                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey Then
                                    RowIndexA.Item("PrimaryKey") = True
                                    ' Primary key indexes take their script from the table's
                                    ' PrimaryKey object. All other indexes are scripted from the
                                    ' index itself.
                                    RowIndexA.Item("SQLScript") = TTables.PrimaryKey.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                                Else
                                    RowIndexA.Item("SQLScript") = TIndex.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                                    RowIndexA.Item("PrimaryKey") = False
                                End If

                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey Then
                                    RowIndexA.Item("UniqueIndex") = True
                                Else
                                    RowIndexA.Item("UniqueIndex") = False
                                End If

                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique Then
                                    RowIndexA.Item("UniqueConstraint") = True
                                Else
                                    RowIndexA.Item("UniqueConstraint") = False
                                End If

                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex Then
                                    RowIndexA.Item("pad") = True
                                Else
                                    RowIndexA.Item("pad") = False
                                End If

                                lWork = TIndex.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey
                                If lWork = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey Then
                                    RowIndexA.Item("Ignoredup") = True
                                Else
                                    RowIndexA.Item("Ignoredup") = False
                                End If

                                RowIndexA.Item("ColumnName") = TColumn.Name
                                ' Order is always written as False here; ColumnOrder carries the
                                ' column position.
                                RowIndexA.Item("Order") = False
                                RowIndexA.Item("ColumnOrder") = ColumnLoop
                                RowIndexA.Item("FileGroup") = TIndex.FileGroup

                                LocalDataset.Tables("Indexes").Rows.Add(RowIndexA)

                                System.Threading.Thread.CurrentThread.Sleep(1)
                            Next
                        End If
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    ' Load in the tables dependant objects 
                    dataLoop = 0
                    ' Table dependencies follow the same children-then-parents pattern as views,
                    ' tagged DepFor = "Table". Both loops poll the cancel flag on every entry.
                    DepList = ProcessDepList(TTables.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For dataLoop = 1 To UBound(DepList)
                        If MSSQL.HasCanceled = True Then Return False
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "Table"
                        DepListRow.Item("Owner") = TTables.Owner
                        DepListRow.Item("Name") = TTables.Name
                        DepListRow.Item("ParentDep") = False
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    DepList = ProcessDepList(TTables.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    For dataLoop = 1 To UBound(DepList)
                        If MSSQL.HasCanceled = True Then Return False
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "Table"
                        DepListRow.Item("Owner") = TTables.Owner
                        DepListRow.Item("Name") = TTables.Name
                        DepListRow.Item("ParentDep") = True
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    ' Load in the tables Triggers and Dependant objects
                    For Each TTrigger In TTables.Triggers
                        If MSSQL.HasCanceled = True Then Return False
                        If TTrigger.SystemObject = False Then
                            RowTriggerB = LocalDataset.Tables("Triggers").NewRow
                            RowTriggerB.Item("TriggerFor") = "Table"
                            RowTriggerB.Item("TriggerForOwner") = TTables.Owner
                            RowTriggerB.Item("TriggerForName") = TTables.Name
                            RowTriggerB.Item("TriggerName") = TTrigger.Name
                            RowTriggerB.Item("TriggerOwner") = TTrigger.Owner
                            RowTriggerB.Item("CreateDate") = TTrigger.CreateDate

                            ' The trigger type is tested bit by bit: 1 sets Insert, 4 sets Delete
                            ' and 2 sets Update. For example, a type of 5 gives Insert and Delete
                            ' True and Update False. A type of 7 sets all three.
                            lWork = TTrigger.Type And 1
                            If lWork = 1 Then
                                RowTriggerB.Item("Insert") = True
                            Else
                                RowTriggerB.Item("Insert") = False
                            End If

                            lWork = TTrigger.Type And 4
                            If lWork = 4 Then
                                RowTriggerB.Item("Delete") = True
                            Else
                                RowTriggerB.Item("Delete") = False
                            End If

                            lWork = TTrigger.Type And 2
                            If lWork = 2 Then
                                RowTriggerB.Item("Update") = True
                            Else
                                RowTriggerB.Item("Update") = False
                            End If

                            ' Every trigger is recorded with the fixed type "After"; nothing read
                            ' from SQL-DMO changes this value.
                            RowTriggerB.Item("Type") = "After"
                            RowTriggerB.Item("SQLScript") = TTrigger.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                            LocalDataset.Tables("Triggers").Rows.Add(RowTriggerB)

                            DepList = ProcessDepList(TTrigger.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                            For dataLoop = 1 To UBound(DepList)
                                If MSSQL.HasCanceled = True Then Return False
                                RowTriggerA = LocalDataset.Tables("Dependants").NewRow
                                RowTriggerA.Item("DepFor") = "TableTrigger"
                                RowTriggerA.Item("Owner") = TTrigger.Owner
                                RowTriggerA.Item("Name") = TTrigger.Name
                                RowTriggerA.Item("ParentDep") = False
                                RowTriggerA.Item("ObjectName") = DepList(dataLoop).Name
                                RowTriggerA.Item("ObjectOwner") = DepList(dataLoop).Owner
                                RowTriggerA.Item("Sequence") = DepList(dataLoop).Sequence
                                RowTriggerA.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(RowTriggerA)
                                System.Threading.Thread.CurrentThread.Sleep(1)
                            Next
                            DepList = ProcessDepList(TTrigger.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                            For dataLoop = 1 To UBound(DepList)
                                If MSSQL.HasCanceled = True Then Return False
                                RowTriggerA = LocalDataset.Tables("Dependants").NewRow
                                RowTriggerA.Item("DepFor") = "TableTrigger"
                                RowTriggerA.Item("Owner") = TTrigger.Owner
                                RowTriggerA.Item("Name") = TTrigger.Name
                                RowTriggerA.Item("ParentDep") = True
                                RowTriggerA.Item("ObjectName") = DepList(dataLoop).Name
                                RowTriggerA.Item("ObjectOwner") = DepList(dataLoop).Owner
                                RowTriggerA.Item("Sequence") = DepList(dataLoop).Sequence
                                RowTriggerA.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(RowTriggerA)
                                System.Threading.Thread.CurrentThread.Sleep(1)
                            Next
                        End If
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    System.Threading.Thread.CurrentThread.Sleep(1)
                End If
            Next
            Return True
        Catch excepTables As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies each user-defined data type's properties and script into "UserDataTypes".
    ''' Cancellation or any exception returns False. True is returned only after the loop completes.
    ''' </summary>
    Private Function ProcessUserDataType_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        Try
            Dim RowUserDataType As DataRow
            Dim TUserDataType As SQLDMO.UserDefinedDatatype

            For Each TUserDataType In SQLServerDatabase.UserDefinedDatatypes
                If MSSQL.HasCanceled = True Then Return False
                RowUserDataType = LocalDataset.Tables("UserDataTypes").NewRow
                RowUserDataType.Item("Name") = TUserDataType.Name
                RowUserDataType.Item("Owner") = TUserDataType.Owner
                RowUserDataType.Item("AllowNulls") = TUserDataType.AllowNulls
                RowUserDataType.Item("AllowIdentity") = TUserDataType.AllowIdentity
                RowUserDataType.Item("BaseType") = TUserDataType.BaseType
                RowUserDataType.Item("Length") = TUserDataType.Length
                RowUserDataType.Item("NumericPrecision") = TUserDataType.NumericPrecision
                RowUserDataType.Item("NumericScale") = TUserDataType.NumericScale
                RowUserDataType.Item("Rule") = TUserDataType.Rule
                RowUserDataType.Item("RuleOwner") = TUserDataType.RuleOwner
                RowUserDataType.Item("Default") = TUserDataType.Default
                RowUserDataType.Item("DefaultOwner") = TUserDataType.DefaultOwner
                RowUserDataType.Item("SQLScript") = TUserDataType.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                LocalDataset.Tables("UserDataTypes").Rows.Add(RowUserDataType)
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Copies each rule's name, owner, creation date, text and script into "Rules". Cancellation or
    ''' any exception returns False.
    ''' </summary>
    Private Function ProcessRules_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        Try
            Dim RowRules As DataRow
            Dim TRules As SQLDMO.Rule

            For Each TRules In SQLServerDatabase.Rules
                If MSSQL.HasCanceled = True Then Return False
                RowRules = LocalDataset.Tables("Rules").NewRow
                RowRules.Item("Name") = TRules.Name
                RowRules.Item("Owner") = TRules.Owner
                RowRules.Item("CreateDate") = TRules.CreateDate
                RowRules.Item("Text") = TRules.Text
                RowRules.Item("SQLScript") = TRules.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                LocalDataset.Tables("Rules").Rows.Add(RowRules)
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes a single "Databases" row by column position, not by name: server name, database name,
    ''' compatibility level and an empty string. The DataSet's "Databases" table must keep its
    ''' columns in that order.
    ''' </summary>
    Private Function ProcessDatabase_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet, ByVal DatabaseServerName As String, ByVal DatabaseName As String) As Boolean
        Try
            Dim RowDatabase As DataRow
            RowDatabase = LocalDataset.Tables("Databases").NewRow
            RowDatabase.Item(0) = DatabaseServerName
            RowDatabase.Item(1) = DatabaseName
            RowDatabase.Item(2) = SQLServerDatabase.CompatibilityLevel
            RowDatabase.Item(3) = ""
            LocalDataset.Tables("Databases").Rows.Add(RowDatabase)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Copies each default object's name, owner, creation date, text and script into "Defaults".
    ''' Cancellation or any exception returns False.
    ''' </summary>
    Private Function ProcessDefaults_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        Try
            Dim RowDefault As DataRow
            Dim TDefault As SQLDMO.Default

            For Each TDefault In SQLServerDatabase.Defaults
                If MSSQL.HasCanceled = True Then Return False
                RowDefault = LocalDataset.Tables("Defaults").NewRow
                RowDefault.Item("Name") = TDefault.Name
                RowDefault.Item("Owner") = TDefault.Owner
                RowDefault.Item("CreateDate") = TDefault.CreateDate
                RowDefault.Item("Text") = TDefault.Text
                RowDefault.Item("SQLScript") = TDefault.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                LocalDataset.Tables("Defaults").Rows.Add(RowDefault)
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Records each user stored procedure in "StoredProcedures", its parameters in
    ''' "StoredProceduresParameters" linked by the procedure ID, and its child and parent
    ''' dependencies in "Dependants". Dependency rows are tagged DepFor = "StoreProcedure". A
    ''' cancelled scan or any exception outside the scripting block returns False.
    ''' </summary>
    Private Function ProcessStoredProcedures_for_7(ByRef SQLServerDatabase As SQLDMO.Database, ByRef LocalDataset As DataSet) As Boolean
        ' For each Stored Procedure in the database - Add them to the Stored Procedure Dataset table
        Try
            Dim RowStoredProcedure As DataRow
            Dim TStoredProcedure As SQLDMO.StoredProcedure
            Dim dataLoop As Integer
            Dim DepList() As DepInformationType
            Dim DepListRow As DataRow
            Dim ParameterInfo As SQLDMO.QueryResults
            Dim RowStoredProcedureParameters As DataRow

            For Each TStoredProcedure In SQLServerDatabase.StoredProcedures
                If MSSQL.HasCanceled = True Then Return False
                If TStoredProcedure.SystemObject = False Then
                    ' If it is not a system stored Procedure - Scan it
                    RowStoredProcedure = LocalDataset.Tables("StoredProcedures").NewRow
                    RowStoredProcedure.Item("ID") = TStoredProcedure.ID
                    RowStoredProcedure.Item("Name") = TStoredProcedure.Name
                    RowStoredProcedure.Item("Owner") = TStoredProcedure.Owner
                    RowStoredProcedure.Item("CreateDate") = TStoredProcedure.CreateDate
                    RowStoredProcedure.Item("StartUp") = TStoredProcedure.Startup
                    ' Encrypted is always written as False. A script failure is shown only through
                    ' the placeholder text in SQLScript.
                    RowStoredProcedure.Item("Encrypted") = False
                    Try

                        ' A script failure, such as for an encrypted procedure, must not abort the
                        ' scan. The placeholder text is stored and the procedure row is still
                        ' added.
                        RowStoredProcedure.Item("SQLScript") = TStoredProcedure.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default)
                    Catch RowStoredScriptException As Exception
                        ' if the stored procedure cant be scripted (Due to it being encrypted) Then flag the script as an error
                        RowStoredProcedure.Item("SQLScript") = "Error scripting object"
                    End Try
                    LocalDataset.Tables("StoredProcedures").Rows.Add(RowStoredProcedure)

                    'Add Stored Procedures Parameters
                    ParameterInfo = TStoredProcedure.EnumParameters
                    ' EnumParameters returns one row per parameter. Column 1 holds the name, 2 the
                    ' type, 3 the length, 4 the position and 5 the output indicator. A procedure
                    ' without parameters returns zero rows and this loop is skipped.
                    For ParameterCounter As Integer = 1 To ParameterInfo.Rows
                        If MSSQL.HasCanceled = True Then Return False
                        RowStoredProcedureParameters = LocalDataset.Tables("StoredProceduresParameters").NewRow
                        RowStoredProcedureParameters.Item("ID") = TStoredProcedure.ID
                        RowStoredProcedureParameters.Item("Order") = ParameterInfo.GetColumnLong(ParameterCounter, 4)
                        RowStoredProcedureParameters.Item("ParameterName") = ParameterInfo.GetColumnString(ParameterCounter, 1)
                        RowStoredProcedureParameters.Item("ParameterType") = ParameterInfo.GetColumnString(ParameterCounter, 2)
                        RowStoredProcedureParameters.Item("ParameterLength") = ParameterInfo.GetColumnLong(ParameterCounter, 3)
                        RowStoredProcedureParameters.Item("OutputParameter") = ParameterInfo.GetColumnLong(ParameterCounter, 5)
                        LocalDataset.Tables("StoredProceduresParameters").Rows.Add(RowStoredProcedureParameters)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next

                    ' Load in the Stored Procedures dependant objects 
                    dataLoop = 0
                    ' The children loop does not poll the cancel flag, but the parents loop below
                    ' does.
                    DepList = ProcessDepList(TStoredProcedure.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For dataLoop = 1 To UBound(DepList)
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "StoreProcedure"
                        DepListRow.Item("Owner") = TStoredProcedure.Owner
                        DepListRow.Item("Name") = TStoredProcedure.Name
                        DepListRow.Item("ParentDep") = False
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)
                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                    DepList = ProcessDepList(TStoredProcedure.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    For dataLoop = 1 To UBound(DepList)
                        If MSSQL.HasCanceled = True Then Return False
                        DepListRow = LocalDataset.Tables("Dependants").NewRow
                        DepListRow.Item("DepFor") = "StoreProcedure"
                        DepListRow.Item("Owner") = TStoredProcedure.Owner
                        DepListRow.Item("Name") = TStoredProcedure.Name
                        DepListRow.Item("ParentDep") = True
                        DepListRow.Item("ObjectName") = DepList(dataLoop).Name
                        DepListRow.Item("ObjectOwner") = DepList(dataLoop).Owner
                        DepListRow.Item("Sequence") = DepList(dataLoop).Sequence
                        DepListRow.Item("ObjectType") = ConvertObjectType(DepList(dataLoop).Type)
                        LocalDataset.Tables("Dependants").Rows.Add(DepListRow)
                        System.Threading.Thread.CurrentThread.Sleep(1)
                    Next
                End If
                System.Threading.Thread.CurrentThread.Sleep(1)
            Next
            Return True
        Catch excepStoredProcs As Exception
            Return False
        End Try
    End Function
End Class
