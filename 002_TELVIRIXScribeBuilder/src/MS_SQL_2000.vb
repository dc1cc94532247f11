Imports SQLDMO
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.SqlClient

''' <summary>
''' Reads a SQL Server 2000 schema through SQL-DMO into named DataSet tables, one method per kind of
''' object.
''' </summary>
Friend Class MS_SQL_2000
    ''' <summary>
    ''' A new progress form is made on each ProcessDB call and reused by every step, each step
    ''' setting its own caption.
    ''' </summary>
    Dim ProgressInfo As ProcessSchema
#Region "Module level variables"

#End Region

    ''' <summary>
    ''' Reads one database into LocalDataset in a fixed order: database, tables, views, procedures,
    ''' functions, defaults, rules, user types. Each step runs only if the previous one returned
    ''' True. The dataset must already contain every table named in the steps, because Tables("...")
    ''' on a missing name yields Nothing and the step fails.
    ''' </summary>
    Friend Function ProcessDB(ByRef LocalDataset As System.Data.DataSet, ByVal DatabaseServerName As String, ByVal DatabaseName As String, ByVal UserID As String, ByVal Password As String) As Boolean
        ' The server object is created before the Try, so the Finally can reach it on every exit
        ' path, including a failed Connect.
        Dim SQLServerServer As New SQLDMO.SQLServer2
        ' This handle is assigned only after a successful connect. The same Database2 instance is
        ' then passed ByRef to every step, and no step reassigns it.
        Dim SQLServerDatabase As SQLDMO.Database2

        ' The tables, views, procedures, defaults and rules steps each set this form's caption,
        ' show it and hide it. The user-type step, which runs last, closes it. A later ProcessDB
        ' call therefore starts with a fresh form.
        ProgressInfo = New ProcessSchema

        ' The outer Try has only a Finally. The inner Try catches everything raised by connecting
        ' or by any step, and the outer block's only job is the disconnect.
        Try
            ' goodconn chains the steps. Once any step returns False, every later "If goodconn
            ' Then" is skipped, but the cancel checks between them still run.
            Dim goodconn As Boolean
            Dim ex1 As Exception
            ' Exceptions from Connect, from the database lookup or from any step end in the Catch
            ' below this block, so none of them propagates to the caller of ProcessDB.
            Try
                ' An empty or all-blank UserID selects Windows authentication, and anything else
                ' uses SQL login with the password. UserID must not be Nothing, because Trim would
                ' throw before any connection attempt.
                If UserID.Trim.Length > 0 Then
                    ' Setting LoginSecure to False before Connect makes SQL-DMO authenticate with
                    ' the UserID and Password passed in, not the Windows identity.
                    SQLServerServer.LoginSecure = False

                    Try
                        ' This is the three-argument Connect. A bad login or an unreachable server
                        ' raises here and is rethrown below with the server name in the text.
                        SQLServerServer.Connect(DatabaseServerName, UserID, Password)
                    Catch ex1
                        ' The new message carries the server name ahead of the original error
                        ' text.
                        Throw New Exception("Failed to login to Server " & DatabaseServerName & vbCrLf & ex1.Message, ex1.InnerException)
                    End Try

                Else
                    ' With LoginSecure True, the one-argument Connect authenticates as the current
                    ' Windows identity, and Password is ignored.
                    SQLServerServer.LoginSecure = True
                    Try
                        SQLServerServer.Connect(DatabaseServerName)
                    Catch ex1
                        ' The same wrapping as the SQL-login branch, so both authentication paths
                        ' produce the same message shape.
                        Throw New Exception("Failed to login to Server " & DatabaseServerName & vbCrLf & ex1.Message, ex1.InnerException)
                    End Try
                End If
                ' goodconn stays False if the database lookup below throws, for example on an
                ' unknown DatabaseName, so no later step runs.
                goodconn = False
                ' The database is looked up by name in the server's Databases collection. All
                ' later steps read schema only from this database.
                SQLServerDatabase = SQLServerServer.Databases.Item(DatabaseName)
                ' The database row is written first. Every later step only runs if this returns
                ' True, so a failure here leaves the dataset with no schema rows from this call.
                goodconn = ProcessDatabase_for_2000(SQLServerDatabase, LocalDataset, DatabaseServerName, DatabaseName)
                ' Cancel is checked between steps. Rows added by earlier steps stay in the dataset
                ' when this returns False.
                If MSSQL.HasCanceled Then
                    ' Returning from inside the Try still runs the Finally, so the connection is
                    ' closed even on cancel.
                    Return False
                End If
                ' Tables come straight after the database row. If this returns False, the views,
                ' procedures, functions, defaults, rules and user types are all skipped.
                If goodconn Then goodconn = ProcessTables_for_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' For example, if views return False here, procedures through user types are
                ' skipped, and table rows already added remain.
                If goodconn Then goodconn = ProcessViews_for_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' Procedures and functions both write parameter rows into
                ' StoredProceduresParameters. Both steps must run for that table to be complete.
                If goodconn Then goodconn = ProcessStoredProcedures_for_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' User-defined functions run after procedures. This step has no progress caption
                ' of its own, so the form keeps the procedure caption, hidden.
                If goodconn Then goodconn = ProcessUserDefinedFunction_For_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' Defaults and rules are independent single-row-per-object steps. Each writes only
                ' its own table.
                If goodconn Then goodconn = ProcessDefaults_for_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' Rules run before user types, so a user type's Rule column can refer to a rule
                ' already read in this pass.
                If goodconn Then goodconn = ProcessRules_for_2000(SQLServerDatabase, LocalDataset)
                If MSSQL.HasCanceled Then
                    Return False
                End If
                ' This is the last step. Its result is only stored in goodconn, and nothing after
                ' it reads that value.
                If goodconn Then goodconn = ProcessUserDataType_for_2000(SQLServerDatabase, LocalDataset)
            Catch ex As Exception
            End Try
        Finally
            ' The Finally runs on every exit, including the cancel returns, so the server
            ' connection is always disconnected and closed.
            SQLServerServer.DisConnect()
            ' Close follows DisConnect in the Finally, so both run on every exit, including the
            ' cancel returns.
            SQLServerServer.Close()
        End Try
    End Function

    ''' <summary>
    ''' Walks the database's user-defined functions. Each non-system function gives one
    ''' UserDefinedFunctions row, its inputs and outputs go into StoredProceduresParameters, and its
    ''' dependencies go into Dependants. Returns False on cancel or on any exception not caught
    ''' inside, and rows already added stay.
    ''' </summary>
    Private Function ProcessUserDefinedFunction_For_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Try
            Dim SQLUserDefineFunction As SQLDMO.UserDefinedFunction
            Dim SQLNew_Function_Row As System.Data.DataRow
            Dim newDependantArray() As DepInformationType

            Dim lIdx As Integer
            Dim ParameterQuery As SQLDMO.QueryResults
            Dim Rowidx As Integer
            Dim newRow As DataRow
            ' A cancel raised before any function is read makes the step return False at once,
            ' with no rows added.
            If MSSQL.HasCanceled Then Return False
            For Each SQLUserDefineFunction In SQLServerDatabase.UserDefinedFunctions
                ' Cancel is also polled per function, so a cancel between functions keeps every
                ' row written for the earlier ones.
                If MSSQL.HasCanceled Then Return False
                ' System functions are skipped, and only user functions produce rows.
                If SQLUserDefineFunction.SystemObject = False Then

                    ' The extended-property lookup uses level 1 "FUNCTION" with no level 2, which
                    ' addresses the function itself.
                    Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLUserDefineFunction.Owner, "FUNCTION", SQLUserDefineFunction.Name, "", "")
                    ' NewRow only builds a detached row with the table's schema. Nothing appears
                    ' in the table until Rows.Add below.
                    SQLNew_Function_Row = LocalDataset.Tables("UserDefinedFunctions").NewRow()

                    ' ID is the key shared with this function's StoredProceduresParameters rows. A
                    ' procedure and a function with the same ID cannot be told apart there.
                    SQLNew_Function_Row("ID") = SQLUserDefineFunction.ID
                    SQLNew_Function_Row("Name") = SQLUserDefineFunction.Name
                    SQLNew_Function_Row("Owner") = SQLUserDefineFunction.Owner
                    SQLNew_Function_Row("CreateDate") = SQLUserDefineFunction.CreateDate
                    SQLNew_Function_Row("Encrypted") = SQLUserDefineFunction.Encrypted
                    SQLNew_Function_Row("IsDeterministic") = SQLUserDefineFunction.IsDeterministic
                    SQLNew_Function_Row("IsSchemaBound") = SQLUserDefineFunction.IsSchemaBound
                    With SQLUserDefineFunction
                        ' Any type value outside the three known ones is stored as "Unknown
                        ' function type" instead of failing.
                        Select Case SQLUserDefineFunction.Type
                            Case SQLDMO.SQLDMO_UDF_TYPE.SQLDMOUDF_Inline
                                SQLNew_Function_Row("Type") = "Inline function"
                            Case SQLDMO.SQLDMO_UDF_TYPE.SQLDMOUDF_Scalar
                                SQLNew_Function_Row("Type") = "Scalar function"
                            Case SQLDMO.SQLDMO_UDF_TYPE.SQLDMOUDF_Table
                                SQLNew_Function_Row("Type") = "Table function"
                            Case Else
                                SQLNew_Function_Row("Type") = "Unknown function type"
                        End Select

                    End With

                    ' A function that cannot be scripted still gets a row, with placeholder text
                    ' in SQLScript.
                    Try
                        ' Default scripting with the ExtendedProperty Script2 flag. The empty
                        ' middle argument keeps the flag in the Script2 position.
                        SQLNew_Function_Row("SQLScript") = SQLUserDefineFunction.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                    Catch

                        SQLNew_Function_Row("SQLScript") = "Error scripting object"
                    End Try

                    ' The function row is added before its parameters are read, so a COM failure
                    ' in the parameter block still leaves the function row in place.
                    LocalDataset.Tables("UserDefinedFunctions").Rows.Add(SQLNew_Function_Row)
                    ' now to the parameters
                    Try
                        ' EnumParameters columns are read by position: 1 is the name, 2 the type,
                        ' 3 the length and 4 the order. Column 5 is not read for functions.
                        ParameterQuery = SQLUserDefineFunction.EnumParameters()
                        ' A function with no parameters has Rows 0, so this loop does not run and
                        ' only outputs are stored.
                        For Rowidx = 1 To ParameterQuery.Rows

                            If MSSQL.HasCanceled Then Return False
                            ' Parameters are looked up at level 2 "PARAMETER", under the same
                            ' FUNCTION level 1 as the function itself.
                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLUserDefineFunction.Owner, "FUNCTION", SQLUserDefineFunction.Name, "PARAMETER", ParameterQuery.GetColumnString(Rowidx, 1))
                            newRow = LocalDataset.Tables("StoredProceduresParameters").NewRow
                            newRow.Item("ID") = SQLUserDefineFunction.ID
                            newRow.Item("Order") = ParameterQuery.GetColumnLong(Rowidx, 4)
                            newRow.Item("ParameterName") = ParameterQuery.GetColumnString(Rowidx, 1)
                            newRow.Item("ParameterType") = ParameterQuery.GetColumnString(Rowidx, 2)
                            newRow.Item("ParameterLength") = ParameterQuery.GetColumnLong(Rowidx, 3)
                            ' Function parameters share the StoredProceduresParameters table with
                            ' procedures and are linked by the object ID. EnumParameters rows are
                            ' stored as inputs and EnumOutputs rows as outputs.
                            newRow.Item("OutputParameter") = False
                            ' Each input row is added at once, so a COM error on a later parameter
                            ' keeps the earlier ones.
                            LocalDataset.Tables("StoredProceduresParameters").Rows.Add(newRow)
                        Next
                        ' EnumOutputs uses the same column positions as EnumParameters, so the
                        ' same indexes 1 to 4 are read.
                        ParameterQuery = SQLUserDefineFunction.EnumOutputs
                        If MSSQL.HasCanceled Then Return False
                        ' For a scalar function with one unnamed output, Rows is 1 and one
                        ' "@RETURN_VALUE" row is written.
                        For Rowidx = 1 To ParameterQuery.Rows
                            If MSSQL.HasCanceled Then Return False
                            newRow = LocalDataset.Tables("StoredProceduresParameters").NewRow
                            newRow.Item("ID") = SQLUserDefineFunction.ID
                            newRow.Item("Order") = ParameterQuery.GetColumnLong(Rowidx, 4)
                            newRow.Item("ParameterName") = ParameterQuery.GetColumnString(Rowidx, 1)
                            ' An output with an empty name is the function's return value and is
                            ' stored as "@RETURN_VALUE".
                            If ParameterQuery.GetColumnString(Rowidx, 1) = "" Then newRow.Item("ParameterName") = "@RETURN_VALUE"

                            ' The lookup passes the raw output name from column 1. For the return
                            ' value that name is the empty string, not "@RETURN_VALUE".
                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLUserDefineFunction.Owner, "FUNCTION", SQLUserDefineFunction.Name, "COLUMN", ParameterQuery.GetColumnString(Rowidx, 1))
                            newRow.Item("ParameterType") = ParameterQuery.GetColumnString(Rowidx, 2)
                            newRow.Item("ParameterLength") = ParameterQuery.GetColumnLong(Rowidx, 3)
                            ' Outputs are stored as True, so with the False inputs above,
                            ' OutputParameter separates the two enumerations for the same ID.
                            newRow.Item("OutputParameter") = True
                            ' A COMException from either enumeration jumps to the Catch below.
                            ' Reading parameters for this function stops silently, and the step
                            ' goes on to dependencies.
                            LocalDataset.Tables("StoredProceduresParameters").Rows.Add(newRow)
                        Next
                    Catch ex As System.Runtime.InteropServices.COMException
                    End Try

                    lIdx = 0
                    If MSSQL.HasCanceled Then Return False
                    ' Function dependants follow the same Parents-False, Children-True mapping as
                    ' the other object types.
                    newDependantArray = ProcessDepList(SQLUserDefineFunction.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    ' ProcessDepList leaves slot 0 empty, so the loop starts at 1. With no
                    ' dependencies UBound is 0, and the loop does not run.
                    For lIdx = 1 To UBound(newDependantArray)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        ' DepFor "UserDefinedFunction" together with Owner and Name identifies
                        ' which function a Dependants row belongs to.
                        newRow.Item("DepFor") = "UserDefinedFunction"
                        newRow.Item("Owner") = SQLUserDefineFunction.Owner
                        newRow.Item("Name") = SQLUserDefineFunction.Name
                        newRow.Item("ParentDep") = False
                        newRow.Item("ObjectName") = newDependantArray(lIdx).Name
                        newRow.Item("ObjectOwner") = newDependantArray(lIdx).Owner
                        newRow.Item("Sequence") = newDependantArray(lIdx).Sequence
                        ' The raw type code from the dependency list is stored only after
                        ' ConvertObjectType maps it, so Dependants never holds the raw code.
                        newRow.Item("ObjectType") = ConvertObjectType(newDependantArray(lIdx).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIdx
                    If MSSQL.HasCanceled Then Return False
                    ' Children are read after the Parents rows are all added, so a failure here
                    ' keeps the Parents rows.
                    newDependantArray = ProcessDepList(SQLUserDefineFunction.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For lIdx = 1 To UBound(newDependantArray)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        newRow.Item("DepFor") = "UserDefinedFunction"
                        newRow.Item("Owner") = SQLUserDefineFunction.Owner
                        newRow.Item("Name") = SQLUserDefineFunction.Name
                        newRow.Item("ParentDep") = True
                        newRow.Item("ObjectName") = newDependantArray(lIdx).Name
                        newRow.Item("ObjectOwner") = newDependantArray(lIdx).Owner
                        newRow.Item("Sequence") = newDependantArray(lIdx).Sequence
                        newRow.Item("ObjectType") = ConvertObjectType(newDependantArray(lIdx).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIdx
                End If
            Next
            ' True is reached only after every function, including its parameters and
            ' dependencies, has been processed without cancel.
            Return True

        Catch ex As Exception
            ' Any other exception lands here, for example Tables returning Nothing for a table
            ' name the dataset lacks. Rows added before it stay.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' One dependency entry produced by ProcessDepList. Each caller copies the four fields into a
    ''' Dependants row.
    ''' </summary>
    Friend Structure DepInformationType
        Dim Owner As String
        Dim Name As String
        ''' <summary>
        ''' The raw type code parsed from the dependency result. It is stored only after
        ''' ConvertObjectType.
        ''' </summary>
        Dim Type As Integer
        ''' <summary>
        ''' Taken as a long from the sequence column of the dependency result and narrowed into this
        ''' Integer field.
        ''' </summary>
        Dim Sequence As Integer
    End Structure

    ''' <summary>
    ''' Maps each listed input code to one of 1 to 8 and anything else to 99. For example, 256 gives
    ''' 2, 4096 gives 8 and 32 gives 99. Callers pass the Integer Type field, widened to Long.
    ''' </summary>
    Friend Function ConvertObjectType(ByVal ObjectType As Long) As Long
        ' The function's return value is set to 99 before the Select, so any code with no Case
        ' keeps 99.
        ConvertObjectType = 99
        Select Case ObjectType
            Case 8
                ConvertObjectType = 1
            Case 4
                ConvertObjectType = 3
            Case 256
                ConvertObjectType = 2
            Case 16
                ConvertObjectType = 4
            Case 1
                ConvertObjectType = 5
            Case 64
                ConvertObjectType = 6
            Case 128
                ConvertObjectType = 7
            Case 4096
                ConvertObjectType = 8
        End Select
    End Function

    ''' <summary>
    ''' Flattens every result set of an EnumDependencies call into one array. Slot 0 is always left
    ''' empty and real entries start at index 1, which is why every caller loops "For lIdx = 1 To
    ''' UBound(...)". With no dependencies the array has length 1, UBound is 0 and the caller's loop
    ''' does not run.
    ''' </summary>
    Friend Function ProcessDepList(ByVal DepQueryResults As SQLDMO.QueryResults) As DepInformationType()

        ' Callers receive this array directly and index it from 1 up to UBound.
        Dim newDependant() As DepInformationType

        Dim ResultSetIdx As Integer
        Dim RowIdx As Integer

        ' ReDim to index 0 gives a one-element array whose only slot stays empty. This is the
        ' placeholder that makes real entries start at 1.
        ReDim newDependant(0)
        ' With zero result sets the loop does not run, and the one-slot array is returned, giving
        ' UBound 0.
        For ResultSetIdx = 1 To DepQueryResults.ResultSets
            ' Rows and ColumnName refer to the current result set, so the set must be selected
            ' before either is read. For example, sets of 3 and 2 rows give UBound 5.
            DepQueryResults.CurrentResultSet = ResultSetIdx
            ' Rows refers to the result set chosen just above. A set with 0 rows adds nothing.
            For RowIdx = 1 To DepQueryResults.Rows
                ' The array grows by one slot per row before the row is read, so UBound always
                ' points at the entry being filled.
                ReDim Preserve newDependant(UBound(newDependant) + 1)
                ' Different result sets return the same four values in different column orders.
                ' The name of the first column decides which position holds name, owner, sequence
                ' and type.
                Select Case DepQueryResults.ColumnName(1)
                    Case "oObjName"
                        ' In the "oObjName" layout the columns are name, owner, sequence and type,
                        ' in that order.
                        newDependant(UBound(newDependant)).Name = DepQueryResults.GetColumnString(RowIdx, 1)
                        newDependant(UBound(newDependant)).Owner = DepQueryResults.GetColumnString(RowIdx, 2)
                        newDependant(UBound(newDependant)).Sequence = DepQueryResults.GetColumnLong(RowIdx, 3)
                        ' Integer.Parse throws on a non-numeric type string. The exception reaches
                        ' the caller's Catch, and that whole step returns False.
                        newDependant(UBound(newDependant)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowIdx, 4))
                    ' In the "oOwner" layout the owner comes first and the name second. Sequence
                    ' and type stay at 3 and 4.
                    Case "oOwner"
                        newDependant(UBound(newDependant)).Name = DepQueryResults.GetColumnString(RowIdx, 2)
                        newDependant(UBound(newDependant)).Owner = DepQueryResults.GetColumnString(RowIdx, 1)
                        newDependant(UBound(newDependant)).Sequence = DepQueryResults.GetColumnLong(RowIdx, 3)
                        newDependant(UBound(newDependant)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowIdx, 4))
                    ' In the "oType" layout the type string is first, followed by name, owner and
                    ' sequence.
                    Case "oType"
                        newDependant(UBound(newDependant)).Name = DepQueryResults.GetColumnString(RowIdx, 2)
                        newDependant(UBound(newDependant)).Owner = DepQueryResults.GetColumnString(RowIdx, 3)
                        newDependant(UBound(newDependant)).Sequence = DepQueryResults.GetColumnLong(RowIdx, 4)
                        ' The type is always read as a string and parsed, whichever layout the set
                        ' uses.
                        newDependant(UBound(newDependant)).Type = Integer.Parse(DepQueryResults.GetColumnString(RowIdx, 1))

                End Select
            Next
        Next
        ' If a set's first column matches none of the three names, its rows still add slots. Those
        ' slots keep Nothing strings and zero numbers, and callers write them to Dependants as
        ' they are.
        Return newDependant
    End Function

    ''' <summary>
    ''' Walks the database's views. Each non-system view gets a Views row, rows for its index
    ''' columns, its columns, its Parents and Children dependencies, and its triggers with their
    ''' dependencies. Returns False on cancel or on any uncaught exception, leaving earlier rows.
    ''' </summary>
    Private Function ProcessViews_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Try
            Dim SQLView_Objects As SQLDMO.View2
            Dim ViewRow As DataRow
            Dim SQLView_Column As SQLDMO.Column2
            Dim SQL_VIEW_INDEX As SQLDMO.Index2
            Dim SQL_VIEW_TRIGGER As SQLDMO.Trigger2

            Dim lIDX As Integer
            Dim TypeBit As Integer
            Dim newDependant() As DepInformationType


            Dim newRow As DataRow
            ' The caption replaces the previous step's text. Progress lines from earlier steps
            ' stay in txtProgress.
            ProgressInfo.Text = "Retrieve schema information for views"
            ' Show is non-modal, so the loop keeps running while the form is displayed. Update at
            ' the end of each view repaints it.
            ProgressInfo.Show()
            ' Every view is enumerated, including system ones, so each still gets a progress line
            ' before the SystemObject test.
            For Each SQLView_Objects In SQLServerDatabase.Views
                ' No newline is appended here. The "Done" line at the end of the iteration
                ' completes the same progress line.
                ProgressInfo.txtProgress.AppendText("Retrieve schema information for " & SQLView_Objects.Name)
                ' Cancel is polled per object and inside the row loops, so a cancel stops between
                ' rows and leaves earlier rows in place.
                If MSSQL.HasCanceled Then Return False
                ' System views get no rows at all. The code only appends "Done" to their progress
                ' line.
                If SQLView_Objects.SystemObject = False Then
                    ' Views are looked up with level 1 "View", with no level 2, which addresses
                    ' the view itself.
                    Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLView_Objects.Owner, "View", SQLView_Objects.Name, "", "")
                    ' The row stays detached until after the column loop, so Verified and
                    ' ViewProblem can still change.
                    ViewRow = LocalDataset.Tables("Views").NewRow
                    'New Views...

                    ViewRow("Name") = SQLView_Objects.Name
                    ViewRow("Owner") = SQLView_Objects.Owner
                    ViewRow("CreateDate") = SQLView_Objects.CreateDate
                    ' A Script error here is not caught locally. It ends the whole views step
                    ' through the outer Catch, and the view row is never added.
                    ViewRow("SQLScript") = SQLView_Objects.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                    ' Verified starts True and ViewProblem empty. Only a failing column below
                    ' flips them.
                    ViewRow("Verified") = True
                    ViewRow("ViewProblem") = ""
                    ' Index rows for views are built the same way as for tables, one row per
                    ' indexed column with a 1-based ColumnOrder.
                    For Each SQL_VIEW_INDEX In SQLView_Objects.Indexes
                        ' Polling cancel inside the index loop means a cancel can stop mid-index,
                        ' with some of its column rows already added.
                        If MSSQL.HasCanceled Then Return False
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLView_Objects.Owner, "View", SQLView_Objects.Name, "INDEX", SQL_VIEW_INDEX.Name)
                        ' The counter is reset for each index, so ColumnOrder restarts at 1 for
                        ' every index of the view.
                        lIDX = 0
                        ' One row is written per column the index covers, so a two-column index
                        ' writes two rows with the same index-level values.
                        For Each SQLView_Column In SQL_VIEW_INDEX.ListIndexedColumns
                            If MSSQL.HasCanceled Then Return False
                            lIDX = lIDX + 1
                            newRow = LocalDataset.Tables("Indexes").NewRow
                            newRow.Item("ObjectType") = "View"
                            newRow.Item("ObjectOwner") = SQLView_Objects.Owner
                            newRow.Item("ObjectName") = SQLView_Objects.Name
                            newRow.Item("Name") = SQL_VIEW_INDEX.Name
                            ' SpaceUsed is read without a local Try here. The table step guards
                            ' the same property with -1.
                            newRow.Item("Size") = SQL_VIEW_INDEX.SpaceUsed
                            newRow.Item("FillFactor") = SQL_VIEW_INDEX.FillFactor
                            newRow.Item("IsOnComputed") = SQL_VIEW_INDEX.IsOnComputed
                            ' The index is scripted again for each of its columns, so every row of
                            ' one index holds the same script.
                            newRow.Item("SQLScript") = SQL_VIEW_INDEX.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                            newRow.Item("NoRecompute") = SQL_VIEW_INDEX.NoRecompute
                            ' For example, if Type has the clustered bit, the And leaves exactly
                            ' that bit, TypeBit equals the flag and Clustered is True. Any other
                            ' Type gives 0 and False.
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered Then
                                newRow.Item("Clustered") = True
                            Else
                                newRow.Item("Clustered") = False
                            End If
                            ' Each flag below is tested independently, so one index row can be
                            ' both PrimaryKey and Clustered.
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey Then
                                newRow.Item("PrimaryKey") = True
                            Else
                                newRow.Item("PrimaryKey") = False
                            End If

                            ' UniqueIndex comes from the DRIUniqueKey bit and UniqueConstraint
                            ' from the Unique bit. The column names stand as stored.
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey Then
                                newRow.Item("UniqueIndex") = True
                            Else
                                newRow.Item("UniqueIndex") = False
                            End If
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique Then
                                newRow.Item("UniqueConstraint") = True
                            Else
                                newRow.Item("UniqueConstraint") = False
                            End If
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex Then
                                newRow.Item("pad") = True
                            Else
                                newRow.Item("pad") = False
                            End If
                            TypeBit = SQL_VIEW_INDEX.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey
                            If TypeBit = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey Then
                                newRow.Item("Ignoredup") = True
                            Else
                                newRow.Item("Ignoredup") = False
                            End If
                            newRow.Item("ColumnName") = SQLView_Column.Name
                            ' Whatever GetIndexedColumnDESC returns for the column name is stored
                            ' as Order, separate from the 1-based ColumnOrder.
                            newRow.Item("Order") = SQL_VIEW_INDEX.GetIndexedColumnDESC(SQLView_Column.Name)
                            ' ColumnOrder is the counter from above: the first listed column gets
                            ' 1 and the second gets 2.
                            newRow.Item("ColumnOrder") = lIDX

                            ' Each index column row is added at once, so a failure later in this
                            ' view keeps the index rows already written.
                            LocalDataset.Tables("Indexes").Rows.Add(newRow)
                        Next
                    Next
                    ' get a list of fields..
                    For Each SQLView_Column In SQLView_Objects.ListColumns
                        ' Cancel here returns before the view row is added, so a view cancelled
                        ' mid-columns leaves only its index rows.
                        If MSSQL.HasCanceled Then Return False
                        ' The Try wraps each column separately. A failure marks the view and ends
                        ' its column loop, but processing of the view continues.
                        Try
                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLView_Objects.Owner, "View", SQLView_Objects.Name, "COLUMN", SQLView_Column.Name)

                            newRow = LocalDataset.Tables("Columns").NewRow
                            newRow.Item("ObjectName") = SQLView_Objects.Name
                            newRow.Item("ObjectOwner") = SQLView_Objects.Owner
                            newRow.Item("ObjectType") = "View"
                            newRow.Item("Name") = SQLView_Column.Name
                            ' Key is False for every view column. Only table columns take it from
                            ' InPrimaryKey.
                            newRow.Item("Key") = False
                            newRow.Item("Datatype") = SQLView_Column.Datatype
                            newRow.Item("Length") = SQLView_Column.Length
                            newRow.Item("Precision") = SQLView_Column.NumericPrecision
                            newRow.Item("Scale") = SQLView_Column.NumericScale
                            newRow.Item("Allow_Nulls") = SQLView_Column.AllowNulls
                            ' View columns always take Default_Value from DRIDefault.Text. There
                            ' is no bound-default branch and no Default_Owner, unlike table
                            ' columns.
                            newRow.Item("Default_Value") = SQLView_Column.DRIDefault.Text
                            newRow.Item("Identity") = SQLView_Column.Identity
                            newRow.Item("Identity_Seed") = SQLView_Column.IdentitySeed
                            newRow.Item("Identity_Increment") = SQLView_Column.IdentityIncrement
                            newRow.Item("Is_RowGUID") = SQLView_Column.IsRowGuidCol
                            newRow.Item("Formula") = SQLView_Column.ComputedText
                            newRow.Item("Rule") = SQLView_Column.Rule
                            newRow.Item("Rule_Owner") = SQLView_Column.RuleOwner
                            LocalDataset.Tables("Columns").Rows.Add(newRow)
                        Catch ex As Exception
                            ' Setting these on the still-detached ViewRow means the stored view
                            ' row carries the first column error's message.
                            ViewRow("Verified") = False
                            ViewRow("ViewProblem") = ex.Message
                            ' Exit For stops reading further columns, so columns after the failing
                            ' one have no rows. Those before it remain.
                            Exit For
                        End Try
                    Next SQLView_Column

                    ' The view row goes in only after its indexes and columns are processed, so
                    ' Verified and ViewProblem reflect the column loop.
                    LocalDataset.Tables("Views").Rows.Add(ViewRow)
                    '/////// Dependants

                    lIDX = 0
                    ' Parents of the view are read after the view row is added, so a dependency
                    ' failure still leaves the view in Views.
                    newDependant = ProcessDepList(SQLView_Objects.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    ' Slot 0 of the ProcessDepList result is empty. UBound 0 means no dependencies
                    ' and no rows.
                    For lIDX = 1 To UBound(newDependant)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        newRow.Item("DepFor") = "View"
                        newRow.Item("Owner") = SQLView_Objects.Owner
                        newRow.Item("Name") = SQLView_Objects.Name
                        ' Rows from the Parents enumeration are stored with ParentDep False and
                        ' rows from Children with True. Every object type below uses the same
                        ' mapping, so keep them consistent.
                        newRow.Item("ParentDep") = False
                        newRow.Item("ObjectName") = newDependant(lIDX).Name
                        newRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                        newRow.Item("Sequence") = newDependant(lIDX).Sequence
                        ' The raw type code is mapped by ConvertObjectType before storing, for
                        ' example 8 becomes 1.
                        newRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIDX

                    ' There is no cancel check between the two enumerations. The loop below polls
                    ' per row.
                    newDependant = ProcessDepList(SQLView_Objects.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For lIDX = 1 To UBound(newDependant)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        newRow.Item("DepFor") = "View"
                        newRow.Item("Owner") = SQLView_Objects.Owner
                        newRow.Item("Name") = SQLView_Objects.Name
                        ' Children rows get ParentDep True, matching the mapping noted on the
                        ' Parents loop.
                        newRow.Item("ParentDep") = True
                        newRow.Item("ObjectName") = newDependant(lIDX).Name
                        newRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                        newRow.Item("Sequence") = newDependant(lIDX).Sequence
                        newRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIDX

                    ' get the triggers
                    For Each SQL_VIEW_TRIGGER In SQLView_Objects.Triggers
                        ' Cancel is checked per trigger, so triggers already written for this view
                        ' stay.
                        If MSSQL.HasCanceled Then Return False

                        ' System triggers get no Triggers or Dependants rows.
                        If SQL_VIEW_TRIGGER.SystemObject = False Then
                            ' View triggers are recorded with TriggerFor "View" and their
                            ' dependants with DepFor "ViewTrigger", keyed by the view's owner and
                            ' name.
                            newRow = LocalDataset.Tables("Triggers").NewRow

                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLView_Objects.Owner, "Table", SQLView_Objects.Name, "TRIGGER", SQL_VIEW_TRIGGER.Name)
                            ' TriggerFor "View", together with TriggerForOwner and TriggerForName,
                            ' identifies the view the trigger sits on.
                            newRow.Item("TriggerFor") = "View"
                            newRow.Item("TriggerForOwner") = SQLView_Objects.Owner
                            newRow.Item("TriggerForName") = SQLView_Objects.Name
                            newRow.Item("TriggerName") = SQL_VIEW_TRIGGER.Name
                            newRow.Item("TriggerOwner") = SQL_VIEW_TRIGGER.Owner
                            newRow.Item("CreateDate") = SQL_VIEW_TRIGGER.CreateDate
                            ' These constants are declared per iteration and shadow nothing. Their
                            ' values are the Insert, Delete and Update bits tested below.
                            Const SQLDMOTrigger_Insert As Integer = &H1
                            Const SQLDMOTrigger_Delete As Integer = &H4
                            Const SQLDMOTrigger_Update As Integer = &H2

                            ' Trigger Type is a bit set of Insert &H1, Update &H2 and Delete &H4.
                            ' A Type of 5 marks Insert and Delete True and Update False.
                            TypeBit = SQL_VIEW_TRIGGER.Type And SQLDMOTrigger_Insert
                            ' For example, with Type 6 the And with &H1 gives 0, so Insert is
                            ' False, while the Delete and Update tests both pass.
                            If TypeBit = SQLDMOTrigger_Insert Then
                                newRow.Item("Insert") = True
                            Else
                                newRow.Item("Insert") = False
                            End If

                            TypeBit = SQL_VIEW_TRIGGER.Type And SQLDMOTrigger_Delete
                            If TypeBit = SQLDMOTrigger_Delete Then
                                newRow.Item("Delete") = True
                            Else
                                newRow.Item("Delete") = False
                            End If
                            TypeBit = SQL_VIEW_TRIGGER.Type And SQLDMOTrigger_Update
                            If TypeBit = SQLDMOTrigger_Update Then
                                newRow.Item("Update") = True
                            Else
                                newRow.Item("Update") = False
                            End If
                            ' When AfterTrigger is set, Type holds "After". Otherwise it holds the
                            ' other literal exactly as written.
                            If SQL_VIEW_TRIGGER.AfterTrigger Then
                                newRow.Item("Type") = "After"
                            Else
                                newRow.Item("Type") = "Insted Of"
                            End If
                            ' The trigger script is not guarded. A Script error ends the whole
                            ' views step through the outer Catch.
                            newRow.Item("SQLScript") = SQL_VIEW_TRIGGER.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                            ' The trigger row is added before its dependencies, so a dependency
                            ' failure keeps the trigger in Triggers.
                            LocalDataset.Tables("Triggers").Rows.Add(newRow)

                            ' The trigger's dependency loops do not poll cancel. A cancel is seen
                            ' at the next trigger or at the next view.
                            newDependant = ProcessDepList(SQL_VIEW_TRIGGER.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                            For lIDX = 1 To UBound(newDependant)
                                newRow = LocalDataset.Tables("Dependants").NewRow
                                ' DepFor "ViewTrigger" rows use the view's owner and name, so all
                                ' triggers on one view share the same key here.
                                newRow.Item("DepFor") = "ViewTrigger"
                                newRow.Item("Owner") = SQLView_Objects.Owner
                                newRow.Item("Name") = SQLView_Objects.Name
                                newRow.Item("ParentDep") = False
                                newRow.Item("ObjectName") = newDependant(lIDX).Name
                                newRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                                newRow.Item("Sequence") = newDependant(lIDX).Sequence
                                newRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(newRow)
                            Next lIDX

                            ' Children of the trigger follow its Parents, both keyed by the view.
                            newDependant = ProcessDepList(SQL_VIEW_TRIGGER.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                            For lIDX = 1 To UBound(newDependant)
                                newRow = LocalDataset.Tables("Dependants").NewRow


                                newRow.Item("DepFor") = "ViewTrigger"
                                newRow.Item("Owner") = SQLView_Objects.Owner
                                newRow.Item("Name") = SQLView_Objects.Name
                                newRow.Item("ParentDep") = True
                                newRow.Item("ObjectName") = newDependant(lIDX).Name
                                newRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                                newRow.Item("Sequence") = newDependant(lIDX).Sequence
                                newRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(newRow)
                            Next lIDX

                        End If
                    Next

                End If

                ' Completes the progress line started for this view, for system and user views
                ' alike.
                ProgressInfo.txtProgress.AppendText("Done" & Environment.NewLine)
                ' Update repaints the form now, since the loop runs without returning to the
                ' message pump.
                ProgressInfo.Update()
            Next
            ' Hide keeps the form for the next step, which sets a new caption and shows it again.
            ProgressInfo.Hide()
            ' True only after every view has been processed without cancel or an uncaught
            ' exception.
            Return True

        Catch ex As Exception
            ' An exception from scripting, a property read or a missing dataset table ends up
            ' here. The view being processed at that moment gets no row.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Walks the database's tables. Each table that is not system, by name and by flag, gets a
    ''' Tables row, then check constraints, key columns, columns, index columns, dependencies and
    ''' triggers. Returns False on cancel or on any uncaught exception.
    ''' </summary>
    Private Function ProcessTables_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Dim SQLTable_Objects As SQLDMO.Table2
        Dim newDependant() As DepInformationType
        Dim lIDX As Integer
        Dim TypeBit2 As Integer
        Dim SQLTable_TableCheck As SQLDMO.Check
        Dim SQLTable_Column As SQLDMO.Column2
        Dim SQL_Table_Index As SQLDMO.Index2
        Dim SQLTable_Trigger As SQLDMO.Trigger2
        Dim TableTriggerRow As DataRow
        Dim NewRow As DataRow
        Dim _SQL_KEY As SQLDMO.Key
        Dim ix As Integer
        Dim tmpstr As String


        Try

            ' The caption is set before Show, so the form appears already labelled for tables.
            ProgressInfo.Text = "Retrieve schema information for tables"
            ProgressInfo.Show()
            ' BringToFront raises the form above other windows when the table pass starts.
            ProgressInfo.BringToFront()
            ' Every table is enumerated. The two filters below decide which ones produce rows.
            For Each SQLTable_Objects In SQLServerDatabase.Tables

                ' The progress line is written before the filters, so a system table gets a line
                ' with no "Done", because Continue For skips the end of the iteration.
                ProgressInfo.txtProgress.AppendText("Retrieving schema information for " & SQLTable_Objects.Name & "...")
                ' Cancel is checked per table, and also inside each inner loop below.
                If MSSQL.HasCanceled Then Return False

                ' Tables are skipped twice over: by name against the SystemTables resource list,
                ' and by the SystemObject flag.
                If IsSystemTable(SQLTable_Objects.Name) Then Continue For
                ' A table that passes the name list can still be dropped here by its SystemObject
                ' flag.
                If SQLTable_Objects.SystemObject = False Then

                    ' Tables are looked up with level 1 "Table", with no level 2, which addresses
                    ' the table itself.
                    Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "", "")
                    ' Declared inside the loop, so each table gets its own row variable.
                    Dim TableRow As DataRow = LocalDataset.Tables("Tables").NewRow
                    'New Table...
                    TableRow("Name") = SQLTable_Objects.Name
                    TableRow("Owner") = SQLTable_Objects.Owner
                    TableRow("CreateDate") = SQLTable_Objects.CreateDate
                    ' DataSpaceUsed and Rows are read from SQL-DMO at the moment of this pass.
                    TableRow("DataSpaceUsed") = SQLTable_Objects.DataSpaceUsed

                    TableRow("Rows") = SQLTable_Objects.Rows
                    ' ID is stored with the table row.
                    TableRow("ID") = SQLTable_Objects.ID
                    ' Table scripting takes one more argument before the Script2 flags than the
                    ' other objects' Script calls. The extra empty slot keeps
                    ' SQLDMOScript2_ExtendedProperty in the Script2 position.
                    TableRow("SQLScript") = SQLTable_Objects.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                    ' The table row is added before checks, keys, columns and indexes, so a later
                    ' failure still leaves it in Tables.
                    LocalDataset.Tables("Tables").Rows.Add(TableRow)

                    SQLTable_Objects.EnumReferencingKeys()

                    If MSSQL.HasCanceled Then Return False
                    ' Constraints (checks)

                    For Each SQLTable_TableCheck In SQLTable_Objects.Checks
                        If MSSQL.HasCanceled Then Return False
                        ' Check constraints are looked up at level 2 "CONSTRAINT" by their own
                        ' name.
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "CONSTRAINT", SQLTable_TableCheck.Name)
                        NewRow = LocalDataset.Tables("Constraints").NewRow
                        ' One Constraints row is written per check constraint, linked to its table
                        ' by owner and name.
                        NewRow.Item("Checked") = SQLTable_TableCheck.Checked
                        ' ExcludeReplication is stored under the column name Exclude.
                        NewRow.Item("Exclude") = SQLTable_TableCheck.ExcludeReplication

                        NewRow.Item("ConstraintName") = SQLTable_TableCheck.Name
                        ' Text holds the check's expression as SQL-DMO returns it.
                        NewRow.Item("Text") = SQLTable_TableCheck.Text
                        NewRow.Item("TableOwner") = SQLTable_Objects.Owner
                        NewRow.Item("TableName") = SQLTable_Objects.Name
                        LocalDataset.Tables("Constraints").Rows.Add(NewRow)
                    Next

                    ' Keys are iterated as SQL-DMO lists them. Each one is expanded into one row
                    ' per referenced column below.
                    For Each _SQL_KEY In SQLTable_Objects.Keys
                        If MSSQL.HasCanceled Then Return False
                        ' One Keys row is written per referenced column. KeyColumns.Item(ix) is
                        ' paired by position with ReferencedColumns.Item(ix), so both collections
                        ' must list columns in the same order. SQL-DMO collections are 1-based,
                        ' hence ix starts at 1. A key with an empty ReferencedColumns produces no
                        ' rows at all.
                        For ix = 1 To _SQL_KEY.ReferencedColumns.Count

                            ' This lookup runs once per column of the key, so a three-column key
                            ' makes three identical lookups.
                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "CONSTRAINT", _SQL_KEY.Name)
                            NewRow = LocalDataset.Tables("Keys").NewRow
                            NewRow("ObjectName") = SQLTable_Objects.Name

                            NewRow("ObjectOwner") = SQLTable_Objects.Owner
                            ' Name, Checked, Clustered and FillFactor are key-level values,
                            ' repeated on every column row of the key.
                            NewRow("Name") = _SQL_KEY.Name
                            NewRow("Checked") = _SQL_KEY.Checked
                            NewRow("Clustered") = _SQL_KEY.Clustered
                            NewRow("FillFactor") = _SQL_KEY.FillFactor
                            ' ReferencedTable arrives as "[owner].[table]". For "[dbo].[Orders]",
                            ' InStr finds "].[" at 5, so Mid starts at 3 + 5 = 8 and gives
                            ' "Orders]". Left then drops the closing bracket, leaving "Orders". A
                            ' name that itself contains "].[" splits at the first occurrence.
                            tmpstr = Mid(_SQL_KEY.ReferencedTable, 3 + InStr(1, _SQL_KEY.ReferencedTable, "].["), Len(_SQL_KEY.ReferencedTable))
                            NewRow("ReferencedTableName") = Left(tmpstr, Len(tmpstr) - 1)
                            ' Mid from 2 with length InStr gives "dbo]." for "[dbo].[Orders]", and
                            ' Left drops the last two characters to leave "dbo". If the value has
                            ' no "].[", InStr is 0, Left gets a length of -2 and throws, and the
                            ' whole table pass returns False.
                            tmpstr = Mid(_SQL_KEY.ReferencedTable, 2, InStr(1, _SQL_KEY.ReferencedTable, "].["))
                            NewRow("ReferencedTableOwner") = Left(tmpstr, Len(tmpstr) - 2)

                            NewRow("ExcludeReplication") = _SQL_KEY.ExcludeReplication
                            ' ReferencedKey is repeated on each row of the key.
                            NewRow("ReferencedKey") = _SQL_KEY.ReferencedKey
                            NewRow("KeyColumn") = _SQL_KEY.KeyColumns.Item(ix)
                            ' Order is the 1-based position ix, so the first column pair of a key
                            ' gets 1.
                            NewRow("Order") = ix
                            NewRow("ReferencedColumn") = _SQL_KEY.ReferencedColumns.Item(ix)


                            LocalDataset.Tables("Keys").Rows.Add(NewRow)
                        Next

                    Next

                    ' One Columns row is written per table column. Key reflects membership in the
                    ' primary key.
                    For Each SQLTable_Column In SQLTable_Objects.Columns
                        ' Cancel is polled per column, so a cancel can leave the table with only
                        ' some of its Columns rows.
                        If MSSQL.HasCanceled Then Return False
                        ' Columns are looked up at level 2 "COLUMN" by name.
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "COLUMN", SQLTable_Column.Name)

                        NewRow = LocalDataset.Tables("Columns").NewRow
                        NewRow.Item("ObjectName") = SQLTable_Objects.Name
                        NewRow.Item("ObjectOwner") = SQLTable_Objects.Owner
                        NewRow.Item("ObjectType") = "Table"
                        NewRow.Item("Name") = SQLTable_Column.Name
                        ' Key is True when SQL-DMO reports the column as part of the primary key.
                        NewRow.Item("Key") = SQLTable_Column.InPrimaryKey
                        NewRow.Item("Datatype") = SQLTable_Column.Datatype
                        NewRow.Item("Length") = SQLTable_Column.Length
                        NewRow.Item("Precision") = SQLTable_Column.NumericPrecision
                        NewRow.Item("Scale") = SQLTable_Column.NumericScale
                        NewRow.Item("Allow_Nulls") = SQLTable_Column.AllowNulls
                        ' When no bound default object exists, the column's DRI default constraint
                        ' is recorded instead, with its Text and Name. Default_Object tells the
                        ' two sources apart.
                        If Len(Trim(SQLTable_Column.Default)) = 0 Then
                            ' With no bound default, Default_Owner receives the DRI default
                            ' constraint's name, not an owner.
                            NewRow.Item("Default_Value") = SQLTable_Column.DRIDefault.Text
                            NewRow.Item("Default_Owner") = SQLTable_Column.DRIDefault.Name
                            NewRow.Item("Default_Object") = False


                        Else
                            ' A bound default object takes priority. Its name goes in
                            ' Default_Value and its owner in Default_Owner.
                            NewRow.Item("Default_Value") = SQLTable_Column.Default
                            NewRow.Item("Default_Owner") = SQLTable_Column.DefaultOwner
                            NewRow.Item("Default_Object") = True

                        End If
                        NewRow.Item("Identity") = SQLTable_Column.Identity
                        NewRow.Item("Identity_Seed") = SQLTable_Column.IdentitySeed
                        NewRow.Item("Identity_Increment") = SQLTable_Column.IdentityIncrement
                        NewRow.Item("Is_RowGUID") = SQLTable_Column.IsRowGuidCol
                        NewRow.Item("Formula") = SQLTable_Column.ComputedText
                        NewRow.Item("Rule") = SQLTable_Column.Rule
                        NewRow.Item("Rule_Owner") = SQLTable_Column.RuleOwner
                        ' Collation is stored for table columns only. View columns do not set it.
                        NewRow.Item("Collation") = SQLTable_Column.Collation


                        LocalDataset.Tables("Columns").Rows.Add(NewRow)
                    Next SQLTable_Column

                    ' Indexes are read after columns, so each index's column names can be matched
                    ' to Columns rows by name.
                    For Each SQL_Table_Index In SQLTable_Objects.Indexes
                        ' Cancel inside the index loop can leave some indexes of the table
                        ' unwritten.
                        If MSSQL.HasCanceled Then Return False
                        ' Statistics indexes are skipped, so only real indexes produce rows and
                        ' extended-property lookups.
                        If SQL_Table_Index.StatisticsIndex Then Continue For

                        ' The same name is looked up both as INDEX and as CONSTRAINT at level 2.
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "INDEX", SQL_Table_Index.Name)
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "CONSTRAINT", SQL_Table_Index.Name)

                        ' The counter restarts per index, so ColumnOrder starts at 1 for each
                        ' index.
                        lIDX = 0
                        ' One Indexes row is written per indexed column. Every index-level value
                        ' is repeated on each row, and ColumnOrder is the column's 1-based
                        ' position within the index.
                        For Each SQLTable_Column In SQL_Table_Index.ListIndexedColumns
                            ' lIDX is incremented before the row is built, so the first column
                            ' gets 1.
                            lIDX = lIDX + 1
                            NewRow = LocalDataset.Tables("Indexes").NewRow
                            NewRow.Item("ObjectOwner") = SQLTable_Objects.Owner
                            NewRow.Item("ObjectType") = "Table"
                            NewRow.Item("ObjectName") = SQLTable_Objects.Name
                            NewRow.Item("Name") = SQL_Table_Index.Name
                            ' SpaceUsed can fail for some indexes. -1 is stored so the row is
                            ' still written rather than the table pass aborting.
                            Try
                                ' SpaceUsed is index-level, so it is read again for each column
                                ' row of the index.
                                NewRow.Item("Size") = SQL_Table_Index.SpaceUsed
                            Catch ex As Exception
                                ' -1 marks that SpaceUsed could not be read. It is not a real
                                ' size.
                                NewRow.Item("Size") = -1
                            End Try

                            ' FillFactor, IsOnComputed and NoRecompute repeat on every column row
                            ' of the index.
                            NewRow.Item("FillFactor") = SQL_Table_Index.FillFactor
                            NewRow.Item("IsOnComputed") = SQL_Table_Index.IsOnComputed

                            NewRow.Item("NoRecompute") = SQL_Table_Index.NoRecompute
                            ' Index Type is a bit set. Each flag is tested by masking with And and
                            ' comparing to the flag, so several of the flags below can be True on
                            ' one row.
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered
                            ' For example, a Type with the clustered bit and other bits set still
                            ' leaves only the clustered bit after the And, so Clustered is True.
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered Then
                                NewRow.Item("Clustered") = True

                            Else
                                NewRow.Item("Clustered") = False
                            End If
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey
                            ' Primary key indexes take their script from the table's PrimaryKey
                            ' object, and all other indexes script the index itself. Both branches
                            ' must set SQLScript.
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIPrimaryKey Then
                                NewRow.Item("PrimaryKey") = True
                                ' The primary key is scripted once per indexed column, so a
                                ' two-column key holds the same script on both rows.
                                NewRow.Item("SQLScript") = SQLTable_Objects.PrimaryKey.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                            Else
                                ' Non-key indexes script the index itself, with the
                                ' ExtendedProperty Script2 flag.
                                NewRow.Item("SQLScript") = SQL_Table_Index.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                                NewRow.Item("PrimaryKey") = False
                            End If
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey
                            ' UniqueIndex comes from the DRIUniqueKey bit and UniqueConstraint
                            ' from the Unique bit. The names stand as stored.
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_DRIUniqueKey Then
                                NewRow.Item("UniqueIndex") = True
                            Else
                                NewRow.Item("UniqueIndex") = False
                            End If
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique Then
                                NewRow.Item("UniqueConstraint") = True
                            Else
                                NewRow.Item("UniqueConstraint") = False
                            End If
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex
                            ' The pad column takes the PadIndex bit, and Ignoredup below takes
                            ' IgnoreDupKey.
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_PadIndex Then
                                NewRow.Item("pad") = True
                            Else
                                NewRow.Item("pad") = False
                            End If
                            TypeBit2 = SQL_Table_Index.Type And SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey
                            If TypeBit2 = SQLDMO.SQLDMO_INDEX_TYPE.SQLDMOIndex_IgnoreDupKey Then
                                NewRow.Item("Ignoredup") = True
                            Else
                                NewRow.Item("Ignoredup") = False
                            End If
                            NewRow.Item("ColumnName") = SQLTable_Column.Name
                            ' Whatever GetIndexedColumnDESC returns for the column name is stored
                            ' as Order.
                            NewRow.Item("Order") = SQL_Table_Index.GetIndexedColumnDESC(SQLTable_Column.Name)
                            ' ColumnOrder records the column's position within this index.
                            NewRow.Item("ColumnOrder") = lIDX

                            ' Each column row is added as soon as it is built, so a later error
                            ' keeps earlier rows of the same index.
                            LocalDataset.Tables("Indexes").Rows.Add(NewRow)
                            ' FileGroup is set after Rows.Add. The row is already in the table by
                            ' then, so the value still lands in the stored row.
                            NewRow("FileGroup") = SQL_Table_Index.FileGroup
                        Next
                    Next
                    'dependants
                    lIDX = 0
                    ' Dependants for the table are read only after its columns, indexes and keys
                    ' are written, so a dependency failure still leaves those rows in place.
                    newDependant = ProcessDepList(SQLTable_Objects.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                    ' The loop starts at 1 because slot 0 of the ProcessDepList result is always
                    ' empty.
                    For lIDX = 1 To UBound(newDependant)
                        If MSSQL.HasCanceled Then Return False
                        NewRow = LocalDataset.Tables("Dependants").NewRow
                        ' DepFor "Table", with the table's owner and name, keys these dependency
                        ' rows.
                        NewRow.Item("DepFor") = "Table"
                        NewRow.Item("Owner") = SQLTable_Objects.Owner
                        NewRow.Item("Name") = SQLTable_Objects.Name
                        NewRow.Item("ParentDep") = False
                        NewRow.Item("ObjectName") = newDependant(lIDX).Name
                        NewRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                        NewRow.Item("Sequence") = newDependant(lIDX).Sequence
                        ' The raw code is mapped before storing. An unlisted code becomes 99.
                        NewRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(NewRow)
                    Next lIDX

                    ' Children are read after all Parents rows for the table are added.
                    newDependant = ProcessDepList(SQLTable_Objects.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    ' This check falls between the enumeration and its loop, so a cancel skips
                    ' writing the children already fetched.
                    If MSSQL.HasCanceled Then Return False
                    For lIDX = 1 To UBound(newDependant)
                        If MSSQL.HasCanceled Then Return False
                        NewRow = LocalDataset.Tables("Dependants").NewRow
                        NewRow.Item("DepFor") = "Table"
                        NewRow.Item("Owner") = SQLTable_Objects.Owner
                        NewRow.Item("Name") = SQLTable_Objects.Name
                        ' Children are stored with ParentDep True, the same as for views,
                        ' functions and procedures.
                        NewRow.Item("ParentDep") = True
                        NewRow.Item("ObjectName") = newDependant(lIDX).Name
                        NewRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                        NewRow.Item("Sequence") = newDependant(lIDX).Sequence
                        NewRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(NewRow)
                    Next lIDX
                    ' get the trigger

                    For Each SQLTable_Trigger In SQLTable_Objects.Triggers
                        ' Cancel is checked per trigger. The trigger's own dependency loops below
                        ' do not poll it.
                        If MSSQL.HasCanceled Then Return False
                        ' System triggers get no rows.
                        If SQLTable_Trigger.SystemObject = False Then
                            ' The trigger row is built first and added only after its bits and
                            ' script are set.
                            TableTriggerRow = LocalDataset.Tables("Triggers").NewRow
                            ' Table triggers are looked up at level 2 "TRIGGER" under the table.
                            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLTable_Objects.Owner, "Table", SQLTable_Objects.Name, "TRIGGER", SQLTable_Trigger.Name)
                            ' TriggerFor "Table" tells these rows apart from view trigger rows in
                            ' the same Triggers table.
                            TableTriggerRow("TriggerFor") = "Table"
                            TableTriggerRow("TriggerForOwner") = SQLTable_Objects.Owner
                            TableTriggerRow("TriggerForName") = SQLTable_Objects.Name
                            TableTriggerRow("TriggerName") = SQLTable_Trigger.Name
                            TableTriggerRow("TriggerOwner") = SQLTable_Trigger.Owner
                            TableTriggerRow("CreateDate") = SQLTable_Trigger.CreateDate
                            ' These are the same three bit values the view pass declares: Insert
                            ' &H1, Update &H2, Delete &H4.
                            Const SQLDMOTrigger_Insert As Integer = &H1
                            Const SQLDMOTrigger_Delete As Integer = &H4
                            Const SQLDMOTrigger_Update As Integer = &H2

                            ' Same bit test as for view triggers. A Type of 3 gives Insert and
                            ' Update True and Delete False.
                            TypeBit2 = SQLTable_Trigger.Type And SQLDMOTrigger_Insert
                            If TypeBit2 = SQLDMOTrigger_Insert Then
                                TableTriggerRow("Insert") = True
                            Else
                                TableTriggerRow("Insert") = False
                            End If

                            ' Delete uses bit &H4, so a Type of 4 or 5 sets it.
                            TypeBit2 = SQLTable_Trigger.Type And SQLDMOTrigger_Delete
                            If TypeBit2 = SQLDMOTrigger_Delete Then
                                TableTriggerRow("Delete") = (True)
                            Else
                                TableTriggerRow("Delete") = (False)
                            End If
                            TypeBit2 = SQLTable_Trigger.Type And SQLDMOTrigger_Update
                            If TypeBit2 = SQLDMOTrigger_Update Then
                                TableTriggerRow("Update") = True
                            Else
                                TableTriggerRow("Update") = False
                            End If
                            ' After triggers get "After". Any other trigger gets the other literal
                            ' exactly as written.
                            If SQLTable_Trigger.AfterTrigger Then
                                TableTriggerRow("Type") = "After"
                            Else
                                TableTriggerRow("Type") = "Insted Of"
                            End If
                            ' The script is not guarded. A Script error ends the whole table step.
                            TableTriggerRow("SQLScript") = SQLTable_Trigger.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
                            ' The trigger row is added before its dependencies are read.
                            LocalDataset.Tables("Triggers").Rows.Add(TableTriggerRow)

                            ' Parents of the trigger go into Dependants under its own owner and
                            ' name, not the table's.
                            newDependant = ProcessDepList(SQLTable_Trigger.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
                            ' No dependencies means UBound 0, so no rows are written.
                            For lIDX = 1 To UBound(newDependant)
                                NewRow = LocalDataset.Tables("Dependants").NewRow
                                ' Table trigger dependants are keyed by the trigger's own owner
                                ' and name, with DepFor "TableTrigger".
                                NewRow.Item("DepFor") = "TableTrigger"
                                NewRow.Item("Owner") = SQLTable_Trigger.Owner
                                NewRow.Item("Name") = SQLTable_Trigger.Name
                                NewRow.Item("ParentDep") = False
                                NewRow.Item("ObjectName") = newDependant(lIDX).Name
                                NewRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                                NewRow.Item("Sequence") = newDependant(lIDX).Sequence
                                NewRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(NewRow)
                            Next lIDX

                            ' Children of the trigger follow its Parents and are stored with
                            ' ParentDep True.
                            newDependant = ProcessDepList(SQLTable_Trigger.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                            For lIDX = 1 To UBound(newDependant)
                                NewRow = LocalDataset.Tables("Dependants").NewRow
                                NewRow.Item("DepFor") = "TableTrigger"
                                NewRow.Item("Owner") = SQLTable_Trigger.Owner
                                NewRow.Item("Name") = SQLTable_Trigger.Name
                                NewRow.Item("ParentDep") = True
                                NewRow.Item("ObjectName") = newDependant(lIDX).Name
                                NewRow.Item("ObjectOwner") = newDependant(lIDX).Owner
                                NewRow.Item("Sequence") = newDependant(lIDX).Sequence
                                NewRow.Item("ObjectType") = ConvertObjectType(newDependant(lIDX).Type)

                                LocalDataset.Tables("Dependants").Rows.Add(NewRow)
                            Next lIDX
                        End If
                    Next

                End If

                ' Completes the progress line for a table that was not skipped by name.
                ProgressInfo.txtProgress.AppendText("Done" & Environment.NewLine)
                ' Update repaints the form between tables.
                ProgressInfo.Update()
            Next
            ' The form is hidden, not closed, so the views step can reuse it.
            ProgressInfo.Hide()
        Catch ex As Exception
            ' Any exception ends the table pass with False. The table being processed may be
            ' partly written.
            Return False
        End Try
        ' Reached only when every table was processed without cancel or exception.
        Return True
    End Function

    ''' <summary>
    ''' Writes one UserDataTypes row per user-defined data type. This is the last step ProcessDB
    ''' runs, and it closes the progress form.
    ''' </summary>
    Private Function ProcessUserDataType_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Try
            Dim SQLUserDefineDatatype As SQLDMO.UserDefinedDatatype2

            ' The caption is set before Show, and progress text from earlier steps is kept.
            ProgressInfo.Text = "Retrieve schema information for user datatype"
            ProgressInfo.Show()
            ' User data types have no system filter, so every entry in UserDefinedDatatypes is
            ' written.
            For Each SQLUserDefineDatatype In SQLServerDatabase.UserDefinedDatatypes
                ' The name is appended directly after the word "datatype" with no space, and
                ' "Done" below has no newline.
                ProgressInfo.txtProgress.AppendText("Retrieve schema information for user datatype" & SQLUserDefineDatatype.Name & "...")
                ' Cancel is checked per type, so types already written stay.
                If MSSQL.HasCanceled Then Return False
                ' User types are addressed at level 0 as "TYPE" by name, unlike the owner-based
                ' "USER" lookups used for other objects.
                Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "TYPE", SQLUserDefineDatatype.Name, "", "", "", "")
                ' The row is declared per iteration and filled from SQL-DMO properties before
                ' adding.
                Dim SQLNew_DefDataType_Row As DataRow = LocalDataset.Tables("UserDataTypes").NewRow

                SQLNew_DefDataType_Row("Name") = SQLUserDefineDatatype.Name
                SQLNew_DefDataType_Row("Owner") = SQLUserDefineDatatype.Owner
                ' AllowNulls and AllowIdentity are stored as SQL-DMO reports them for the type.
                SQLNew_DefDataType_Row("AllowNulls") = SQLUserDefineDatatype.AllowNulls
                SQLNew_DefDataType_Row("AllowIdentity") = SQLUserDefineDatatype.AllowIdentity
                ' BaseType, Length, NumericPrecision and NumericScale describe the underlying
                ' system type.
                SQLNew_DefDataType_Row("BaseType") = SQLUserDefineDatatype.BaseType
                SQLNew_DefDataType_Row("Length") = SQLUserDefineDatatype.Length
                SQLNew_DefDataType_Row("NumericPrecision") = SQLUserDefineDatatype.NumericPrecision
                SQLNew_DefDataType_Row("NumericScale") = SQLUserDefineDatatype.NumericScale
                ' Rule and RuleOwner name a bound rule, which the rules step has already stored.
                SQLNew_DefDataType_Row("Rule") = SQLUserDefineDatatype.Rule
                SQLNew_DefDataType_Row("RuleOwner") = SQLUserDefineDatatype.RuleOwner
                ' Default and DefaultOwner name a bound default, which the defaults step has
                ' already stored.
                SQLNew_DefDataType_Row("Default") = SQLUserDefineDatatype.Default
                SQLNew_DefDataType_Row("DefaultOwner") = SQLUserDefineDatatype.DefaultOwner
                ' A Script error is not caught locally and ends this step with False.
                SQLNew_DefDataType_Row("SQLScript") = SQLUserDefineDatatype.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)

                ' Each type row is added at once, so a later failure keeps the earlier types.
                LocalDataset.Tables("UserDataTypes").Rows.Add(SQLNew_DefDataType_Row)

                ' "Done" is appended with no newline, so successive types run together on one
                ' progress line.
                ProgressInfo.txtProgress.AppendText("Done")
                ProgressInfo.Update()
            Next
            ' Close ends this form. The next ProcessDB call builds a new one.
            ProgressInfo.Close()

        Catch ex As Exception
            ' Any exception here returns False, and rows for the types already read remain.
            Return False
        End Try
        ' True only after every user type has been written.
        Return True
    End Function

    ''' <summary>
    ''' Writes one Rules row per rule, with its text and script. Returns False on cancel or
    ''' exception, leaving earlier rows.
    ''' </summary>
    Private Function ProcessRules_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Try
            Dim SQLDataBase_Rule As SQLDMO.Rule2
            ' The caption replaces the defaults step's caption, and progress text is kept.
            ProgressInfo.Text = "Retrieve schema information for rules"
            ProgressInfo.Show()
            ' Rules are not filtered for system objects, so every entry in the collection gets a
            ' row.
            For Each SQLDataBase_Rule In SQLServerDatabase.Rules
                ' The progress line has no newline, and "done" below also has none.
                ProgressInfo.txtProgress.AppendText("Retrieve schema information for " & SQLDataBase_Rule.Name & "...")
                If MSSQL.HasCanceled Then Return False
                ' Rules are looked up with level 1 "RULE" and no level 2.
                Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLDataBase_Rule.Owner, "RULE", SQLDataBase_Rule.Name, "", "")
                ' Declared per iteration, so each rule gets a fresh detached row.
                Dim New_Rule_Row As DataRow = LocalDataset.Tables("Rules").NewRow

                New_Rule_Row("Name") = SQLDataBase_Rule.Name
                New_Rule_Row("Owner") = SQLDataBase_Rule.Owner
                New_Rule_Row("CreateDate") = SQLDataBase_Rule.CreateDate
                ' Text holds the rule's expression as SQL-DMO returns it.
                New_Rule_Row("Text") = SQLDataBase_Rule.Text
                ' A Script error is not caught locally and ends the step with False.
                New_Rule_Row("SQLScript") = SQLDataBase_Rule.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)

                ' The row is added immediately, so a later failure keeps the earlier rules.
                LocalDataset.Tables("Rules").Rows.Add(New_Rule_Row)
                ProgressInfo.txtProgress.AppendText("done")
                ProgressInfo.Update()
            Next
            ' Hide keeps the form for the user-type step, which closes it.
            ProgressInfo.Hide()

        Catch ex As Exception
            ' A missing Rules table in the dataset or any SQL-DMO error returns False here.
            Return False
        End Try
        ' True only after every rule has been written.
        Return True

    End Function

    ''' <summary>
    ''' Adds one row to Databases describing the connected database. Returns False if the row cannot
    ''' be built or added.
    ''' </summary>
    Private Function ProcessDatabase_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet, ByVal DatabaseServerName As String, ByVal DatabaseName As String) As Boolean
        Try
            ' Values are set by position, so the order of the first four columns of the Databases
            ' table must stay server, database, compatibility level, collation.
            Dim New_Database_Row As DataRow = LocalDataset.Tables("Databases").NewRow
            ' Server and database names come from ProcessDB's arguments, not from SQL-DMO.
            New_Database_Row(0) = DatabaseServerName
            New_Database_Row(1) = DatabaseName
            ' CompatibilityLevel and Collation are read from the connected database.
            New_Database_Row(2) = SQLServerDatabase.CompatibilityLevel
            New_Database_Row(3) = SQLServerDatabase.Collation
            ' This is the only row this step adds. Later steps do not link to it by key.
            LocalDataset.Tables("Databases").Rows.Add(New_Database_Row)
            ' Empty level types and names ask for properties of the database itself rather than of
            ' an object.
            Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "", "", "", "", "", "")
        Catch ex As Exception
            ' Returns False, for example when the dataset has no Databases table or it has fewer
            ' than four columns.
            Return False
        End Try
        ' True once the row is added.
        Return True
    End Function


    ''' <summary>
    ''' Writes one Defaults row per default object, with its text and script. Returns False on
    ''' cancel or exception, leaving earlier rows.
    ''' </summary>
    Private Function ProcessDefaults_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean
        Try
            Dim SQLDataBase_Default As SQLDMO.Default2
            ' The caption replaces the previous caption, and the progress text is kept.
            ProgressInfo.Text = "Retrieve schema information for defaults"
            ProgressInfo.Show()
            ' Defaults are not filtered for system objects, so every entry produces a row.
            For Each SQLDataBase_Default In SQLServerDatabase.Defaults
                ProgressInfo.txtProgress.AppendText("Retrieve schema information for " & SQLDataBase_Default.Name & "...")
                If MSSQL.HasCanceled Then Return False
                ' Defaults are looked up with level 1 "DEFAULT" and no level 2.
                Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLDataBase_Default.Owner, "DEFAULT", SQLDataBase_Default.Name, "", "")

                ' Declared per iteration, so each default gets its own detached row.
                Dim New_Default_Row As DataRow = LocalDataset.Tables("Defaults").NewRow

                New_Default_Row("Name") = SQLDataBase_Default.Name
                New_Default_Row("Owner") = SQLDataBase_Default.Owner
                New_Default_Row("CreateDate") = SQLDataBase_Default.CreateDate
                ' Text holds the default's expression as SQL-DMO returns it.
                New_Default_Row("Text") = SQLDataBase_Default.Text
                ' A Script error is not caught locally and ends the step with False.
                New_Default_Row("SQLScript") = SQLDataBase_Default.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)

                ' Each default row is added at once, so a later failure keeps the earlier ones.
                LocalDataset.Tables("Defaults").Rows.Add(New_Default_Row)
                ProgressInfo.txtProgress.AppendText("done")
                ProgressInfo.Update()
            Next
            ' Hide keeps the form for the rules step.
            ProgressInfo.Hide()
        Catch ex As Exception
            ' Any exception returns False, and the rules and user-type steps are then skipped by
            ' ProcessDB.
            Return False
        End Try
        Return True

    End Function
    Private Function Get_ExtendedProperties(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet, ByVal Level0Type As String, ByVal Level0Name As String, ByVal Level1Type As String, ByVal Level1Name As String, ByVal Level2Type As String, ByVal Level2Name As String) As Long
        Return 0
    End Function

	''' <summary>
	''' Walks the database's stored procedures. Each one that is not system, by name and by flag,
	''' gets a StoredProcedures row, parameter rows and dependency rows. Returns False on cancel or
	''' on any uncaught exception, leaving earlier rows.
	''' </summary>
	Private Function ProcessStoredProcedures_for_2000(ByRef SQLServerDatabase As SQLDMO.Database2, ByRef LocalDataset As System.Data.DataSet) As Boolean

		Try

			Dim SQLDataBase_Store_Proc As SQLDMO.StoredProcedure2

			Dim newDependantArray() As DepInformationType
			Dim lIDX As Integer
			Dim SQLNew_Store_Proc_Row As DataRow
			Dim ParameterQuery As SQLDMO.QueryResults
			Dim Rowidx As Integer
			Dim newRow As DataRow
			' The caption is set before Show, and progress text from earlier steps is kept.
			ProgressInfo.Text = "Retrieve schema information for stored procedures"
			ProgressInfo.Show()
			' Every procedure is enumerated. The name list and the SystemObject flag decide which
			' ones produce rows.
			For Each SQLDataBase_Store_Proc In SQLServerDatabase.StoredProcedures

				' The progress line is written before the filters, so a procedure skipped by name
				' gets no "done".
				ProgressInfo.txtProgress.AppendText("Retrieve schema information for " & SQLDataBase_Store_Proc.Name & "...")

				' Cancel is checked per procedure, and also per parameter and per dependency row
				' below.
				If MSSQL.HasCanceled Then Return False
				' Procedures are skipped by name against the SystemStoredProcedures resource list,
				' and then again by the SystemObject flag.
				If IsSystemStoredProcedure(SQLDataBase_Store_Proc.Name) Then Continue For

				' A procedure that passes the name list can still be dropped here by its flag.
				If SQLDataBase_Store_Proc.SystemObject = False Then
					' Procedures are looked up with level 1 "PROCEDURE" and no level 2.
					Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLDataBase_Store_Proc.Owner, "PROCEDURE", SQLDataBase_Store_Proc.Name, "", "")
					' The row stays detached until the script is set.
					SQLNew_Store_Proc_Row = LocalDataset.Tables("StoredProcedures").NewRow
					' ID links this row to its parameter rows in StoredProceduresParameters.
					SQLNew_Store_Proc_Row("ID") = SQLDataBase_Store_Proc.ID
					' Name and Owner also key this procedure's Dependants rows.
					SQLNew_Store_Proc_Row("Name") = SQLDataBase_Store_Proc.Name
					SQLNew_Store_Proc_Row("Owner") = SQLDataBase_Store_Proc.Owner
					SQLNew_Store_Proc_Row("CreateDate") = SQLDataBase_Store_Proc.CreateDate
					' StartUp takes SQL-DMO's Startup flag for the procedure.
					SQLNew_Store_Proc_Row("StartUp") = SQLDataBase_Store_Proc.Startup
					' Encrypted is stored as reported. The script attempt below is guarded, so a
					' failure leaves placeholder text.
					SQLNew_Store_Proc_Row("Encrypted") = SQLDataBase_Store_Proc.Encrypted

					' A procedure that cannot be scripted still gets a row, with placeholder text
					' in SQLScript.
					Try
						SQLNew_Store_Proc_Row("SQLScript") = SQLDataBase_Store_Proc.Script(SQLDMO.SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, , SQLDMO.SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_ExtendedProperty)
					Catch ex As Exception
						SQLNew_Store_Proc_Row("SQLScript") = "Error scripting object"
					End Try

					' The procedure row is added before its parameters, so a later failure keeps
					' it.
					LocalDataset.Tables("StoredProcedures").Rows.Add(SQLNew_Store_Proc_Row)

					' This EnumParameters call has no local Try, so a COM error here ends the
					' whole procedures step with False.
					ParameterQuery = SQLDataBase_Store_Proc.EnumParameters()
                    ' Parameters are read by position: 1 is the name, 2 the type, 3 the length and
                    ' 4 the order. Rows 0 skips the loop.
                    For Rowidx = 1 To ParameterQuery.Rows

                        If MSSQL.HasCanceled Then Return False
                        ' Parameters are looked up at level 2 "PARAMETER" under the procedure.
                        Get_ExtendedProperties(SQLServerDatabase, LocalDataset, "USER", SQLDataBase_Store_Proc.Owner, "PROCEDURE", SQLDataBase_Store_Proc.Name, "PARAMETER", ParameterQuery.GetColumnString(Rowidx, 1))
                        newRow = LocalDataset.Tables("StoredProceduresParameters").NewRow
                        ' The procedure's ID ties each parameter row to its StoredProcedures row.
                        newRow.Item("ID") = SQLDataBase_Store_Proc.ID
                        newRow.Item("Order") = ParameterQuery.GetColumnLong(Rowidx, 4)
                        newRow.Item("ParameterName") = ParameterQuery.GetColumnString(Rowidx, 1)
                        newRow.Item("ParameterType") = ParameterQuery.GetColumnString(Rowidx, 2)
                        newRow.Item("ParameterLength") = ParameterQuery.GetColumnLong(Rowidx, 3)
                        ' Column 5 of EnumParameters is stored as the output flag, while column 4
                        ' gives the parameter's order.
                        newRow.Item("OutputParameter") = ParameterQuery.GetColumnLong(Rowidx, 5)
                        ' Each parameter row is added at once, so a cancel keeps the earlier
                        ' parameters.
                        LocalDataset.Tables("StoredProceduresParameters").Rows.Add(newRow)

                    Next
					' now for the dependancies....

					lIDX = 0
					' Procedure dependants follow the same Parents-False, Children-True mapping as
					' the other object types.
					newDependantArray = ProcessDepList(SQLDataBase_Store_Proc.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents))
					' The loop starts at 1 because slot 0 of the ProcessDepList result is empty.
					For lIDX = 1 To UBound(newDependantArray)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        ' DepFor "StoreProcedure", with the procedure's owner and name, keys these
                        ' rows.
                        newRow.Item("DepFor") = "StoreProcedure"
                        newRow.Item("Owner") = SQLDataBase_Store_Proc.Owner
                        newRow.Item("Name") = SQLDataBase_Store_Proc.Name
                        newRow.Item("ParentDep") = False
                        newRow.Item("ObjectName") = newDependantArray(lIDX).Name
                        newRow.Item("ObjectOwner") = newDependantArray(lIDX).Owner
                        newRow.Item("Sequence") = newDependantArray(lIDX).Sequence
                        ' The raw code is mapped before storing. An unlisted code becomes 99.
                        newRow.Item("ObjectType") = ConvertObjectType(newDependantArray(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIDX
                    ' A cancel between the two enumerations keeps the Parents rows already added.
                    If MSSQL.HasCanceled Then Return False
                    ' Children are read after Parents and stored with ParentDep True.
                    newDependantArray = ProcessDepList(SQLDataBase_Store_Proc.EnumDependencies(SQLDMO.SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children))
                    For lIDX = 1 To UBound(newDependantArray)
                        If MSSQL.HasCanceled Then Return False
                        newRow = LocalDataset.Tables("Dependants").NewRow
                        newRow.Item("DepFor") = "StoreProcedure"
                        newRow.Item("Owner") = SQLDataBase_Store_Proc.Owner
                        newRow.Item("Name") = SQLDataBase_Store_Proc.Name
                        newRow.Item("ParentDep") = True
                        newRow.Item("ObjectName") = newDependantArray(lIDX).Name
                        newRow.Item("ObjectOwner") = newDependantArray(lIDX).Owner
                        newRow.Item("Sequence") = newDependantArray(lIDX).Sequence
                        newRow.Item("ObjectType") = ConvertObjectType(newDependantArray(lIDX).Type)

                        LocalDataset.Tables("Dependants").Rows.Add(newRow)
                    Next lIDX

                End If

                ' "done" is appended for every procedure that reaches here, including those
                ' dropped by the SystemObject flag.
                ProgressInfo.txtProgress.AppendText("done")
                ' Update repaints the form between procedures.
                ProgressInfo.Update()
            Next
            ' Hide keeps the form for the later steps.
            ProgressInfo.Hide()
            ' True only after every procedure has been processed without cancel or exception.
            Return True

        Catch ex As Exception
            ' An uncaught Script, parameter or dependency error ends the step here, and later
            ' steps are skipped by ProcessDB.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The list of names comes from the comma-separated SystemTables resource. An empty resource
    ''' makes the lookup throw, and the table pass returns False.
    ''' </summary>
    Private Function IsSystemTable(ByVal tablename As String) As Boolean

        ' The resource is read and split on every call, so once per table. A name matches if any
        ' listed entry equals it after trimming and lowercasing.
        Return FoundInArray(tablename, SplitStringToArray(My.Resources.SQLResource.SystemTables))

    End Function

    ''' <summary>
    ''' Same lookup as for tables, against the SystemStoredProcedures resource. An empty resource
    ''' makes the procedures step return False.
    ''' </summary>
    Private Function IsSystemStoredProcedure(ByVal spName As String) As Boolean

        ' For example, a list "sp_a, sp_b" matches "SP_B", because entries are trimmed and
        ' lowercased before comparing.
        Return FoundInArray(spName, SplitStringToArray(My.Resources.SQLResource.SystemStoredProcedures))

    End Function

    ''' <summary>
    ''' Returns Nothing for a missing or empty string. Otherwise each comma-separated piece becomes
    ''' one entry, with surrounding spaces kept here and trimmed at comparison.
    ''' </summary>
    Private Function SplitStringToArray(ByVal str As String) As String()
        ' OrElse stops at Nothing, so the equality test never runs on a missing string.
        If str Is Nothing OrElse str = String.Empty Then Return Nothing
        ' Split keeps empty pieces. For example, "a,,b" gives three entries, the middle one empty,
        ' which only a blank name would match.
        Return str.Split(","c)
    End Function

    ''' <summary>
    ''' Comparison is trimmed and case-insensitive, so " Abc " matches "abc". The array must not be
    ''' Nothing, because For Each over Nothing throws, which happens when the resource list is
    ''' empty.
    ''' </summary>
    Private Function FoundInArray(ByVal findStr As String, ByVal array() As String) As Boolean
        Dim entry As String

        ' Entries are checked in order, and the first match returns, so duplicate entries do no
        ' harm.
        For Each entry In array
            ' Both sides are trimmed and lowercased on every comparison. A Nothing entry or
            ' findStr would throw here.
            If entry.Trim.ToLower() = findStr.Trim.ToLower() Then
                ' Returning on the first match skips the remaining entries.
                Return True
            End If
        Next
        ' Reached when no entry matched, including for an array with zero elements.
        Return False
    End Function

End Class
