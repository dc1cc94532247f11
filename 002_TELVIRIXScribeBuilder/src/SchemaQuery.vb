' Builds an in-memory DataSet that describes the schema of one SQL Server database, using SQLDMO.
' BuildDataSet can first check that SQLDMO can be created. It then adds a fixed set of empty typed
' tables (Databases, Columns, Tables, Constraints and so on) and connects to the server through
' SQLDMO. It reads the database's compatibility level and passes the prepared DataSet to MS_SQL_7
' or MS_SQL_2000, whose ProcessDB fills it. MSSQL.HasCanceled is polled between steps, and a
' cancel makes BuildDataSet return Nothing. IsSQLServer2005 is a separate ADO.NET check on a
' connection string.
#Region " Imports "

Imports System.Globalization
Imports System.Data.SqlClient

Imports TELVIRIX.Scribe.CommonObjects
Imports CYVETO.SQLAuditor.Common
#End Region

''' <summary>
''' The class keeps no fields, so each BuildDataSet call works on its own new DataSet and its own
''' SQLDMO server object. The only outside state read here is MSSQL.HasCanceled, plus
''' Configuration.ConnectionTimeout at login.
''' </summary>
Friend Class SchemaQuery

#Region " BuildDataSet Function "
    ''<Summary>
    ''   This is the main Function for the Data layer.
    '' </Summary>
    ''<param name="DatabaseServerName">Used to specify the Name of the 
    '' SQL Server to logon to.</param>      
    ''<param name="DatabaseName">This is the database name of the user database
    ''to log onto on the SQL server.</param>
    ''<param name="UserID">This is the login name to be used to log onto the 
    '' SQL Server specified in the parameters.</param>
    ''<param name="Password">This is the password used when logging onto the
    ''SQL Server.</param>
    ''<exception cref = "System.Exception">Thrown when the Server logon fails.
    '' </exception>
    '' <Returns>This function will return a completed DataSet with
    '' all the populated tables.</Returns>
    ''
    Friend Function BuildDataSet(ByVal DatabaseServerName As String, _
                                         ByVal DatabaseName As String, _
                                         ByVal UserID As String, _
                                         ByVal Password As String, _
                                         ByVal integratedSecurity As String) As DataSet

        ' Passes NeedTestSQLDMO as True, so callers of this overload always get the SQLDMO probe
        ' before any tables are built.
        Return BuildDataSet(DatabaseServerName, DatabaseName, UserID, Password, integratedSecurity, True)

    End Function

    Friend Function BuildDataSet(ByVal DatabaseServerName As String, _
                                 ByVal DatabaseName As String, _
                                 ByVal UserID As String, _
                                 ByVal Password As String, _
                                 ByVal integratedSecurity As String, _
                                 ByVal NeedTestSQLDMO As Boolean) As DataSet

        ' TestforSQLDMO either returns True or throws. With NeedTestSQLDMO set, a missing SQLDMO
        ' therefore reaches the caller as an exception, not as a Nothing result. Passing False
        ' skips the COM probe entirely.
        Dim bResult As Boolean = False
        If NeedTestSQLDMO Then
            bResult = TestforSQLDMO()
        Else
            bResult = True
        End If
        If bResult = True Then
            Dim _DataSet As New DataSet
            ' Cancel is checked both before and after building the structure. CreateTableStructure
            ' stops early on cancel and leaves only some of its tables in place, and returning
            ' Nothing keeps that partial DataSet from reaching the caller.
            If MSSQL.HasCanceled Then
                Return Nothing
            End If
            CreateTableStructure(_DataSet)
            If MSSQL.HasCanceled Then
                Return Nothing
            End If

            ' IF using Windows Authentication - just use the database server for the dataSource name
            If SQLDMOWorker.IsUsingSSPIConnection(integratedSecurity) Then
                ' Clearing UserID is what steers Process_DataBase onto its LoginSecure branch,
                ' because that method chooses Windows or SQL login only by whether UserID.Trim is
                ' empty.
                UserID = String.Empty ' SQLDMO then ignores it anyway
                DatabaseServerName = SQLDMOWorker.AdjustDataSource(DatabaseServerName)
            End If

            ' Process_DataBase takes _DataSet ByRef and sets it to Nothing when the connect fails
            ' with an access-violation message, so the Return below can yield Nothing even after
            ' the structure was built. No cancel check follows this call, so a cancel raised
            ' during the fill still returns the DataSet.
            Process_DataBase(_DataSet, DatabaseServerName, DatabaseName, UserID, Password)
            Return _DataSet
        Else
            Return Nothing
        End If

    End Function
#End Region

#Region " Check SQLDMO Exist "

    ''' <summary>
    ''' Creates SQLDMO.Application late-bound only as a probe and then drops the object. It returns
    ''' True or throws, never False. The thrown exception carries ex.InnerException, not ex, as its
    ''' inner exception.
    ''' </summary>
    Private Function TestforSQLDMO() As Boolean
        ' Check that SQLDMO can be instantiated on this machine, return False if not
        Try
            Dim _sqlServer As Object = CreateObject("SQLDMO.Application")
        Catch ex As Exception
            Throw New Exception("SQLDMO is not installed on this computer or has been crashed", ex.InnerException)
        End Try
        Return True
    End Function

#End Region

#Region " Create Dataset and Table Structure "
    ''' <summary>
    ''' Builds the "Databases" table. Its columns are created without names and added before being
    ''' renamed, so they briefly carry the default names Column1 to Column4. Renaming after AddRange
    ''' works because the constraint and the key hold column objects, not names.
    ''' </summary>
    Private Sub CreateDatabaseTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable
        Dim Dbserver As DataColumn = New DataColumn()
        Dim DBname As DataColumn = New DataColumn()
        Dim DBversion As DataColumn = New DataColumn()
        Dim DBCollation As DataColumn = New DataColumn()
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {Dbserver, DBname, DBversion, DBCollation})
        ' Passing True as the last argument creates a UniqueConstraint marked as the primary key.
        ' A second row with the same server and database name then throws a ConstraintException
        ' when it is added.
        DataSetTable.Constraints.Add("PrimaryKey", New DataColumn() {Dbserver, DBname}, True)
        ' ****** this must be added before the go to SetProblemFlag ****** '
        DataSetTable.PrimaryKey = New DataColumn() {Dbserver, DBname}
        DataSetTable.TableName = "Databases"
        Dbserver.AllowDBNull = False
        Dbserver.ColumnName = "DatabaseServer"
        DBname.AllowDBNull = False
        DBname.ColumnName = "DatabaseName"
        DBversion.ColumnName = "Version"
        DBCollation.ColumnName = "Collation"
    End Sub

    ''' <summary>
    ''' Builds the "Tables" table using the same create, add, then rename pattern as the Databases
    ''' table.
    ''' </summary>
    Private Sub CreateTableTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable
        Dim TableName As DataColumn = New DataColumn()
        Dim Owner As DataColumn = New DataColumn()
        Dim CreateDate As DataColumn = New DataColumn()
        Dim DataSpaceUsed As DataColumn = New DataColumn()
        Dim Rows As DataColumn = New DataColumn()
        Dim TableID As DataColumn = New DataColumn()
        Dim SQLScript As DataColumn = New DataColumn()
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {TableName, Owner, CreateDate, DataSpaceUsed, Rows, TableID, SQLScript})
        ' The key is Name plus Owner, so two owners may each have a table with the same name.
        DataSetTable.Constraints.Add("PrimaryKey", New DataColumn() {TableName, Owner}, True)
        ' ****** this must be added before the go to SetProblemFlag ****** '
        DataSetTable.PrimaryKey = New DataColumn() {TableName, Owner}
        DataSetTable.TableName = "Tables"
        TableName.AllowDBNull = False
        TableName.ColumnName = "Name"
        Owner.AllowDBNull = False
        Owner.ColumnName = "Owner"
        CreateDate.ColumnName = "CreateDate"
        ' DataType is set after the column has joined the table, which DataColumn allows only
        ' while the table holds no rows, so these assignments must stay ahead of any fill. Columns
        ' given no DataType, such as Owner and SQLScript, default to String.
        CreateDate.DataType = GetType(System.DateTime)
        DataSpaceUsed.ColumnName = "DataSpaceUsed"
        DataSpaceUsed.DataType = GetType(System.Int32)
        Rows.ColumnName = "Rows"
        Rows.DataType = GetType(System.Int32)
        ' ID is Int64 here, while the ID columns of StoredProcedures and UserDefinedFunctions are
        ' untyped strings, so comparing values across those tables needs a conversion.
        TableID.ColumnName = "ID"
        TableID.DataType = GetType(System.Int64)
        SQLScript.ColumnName = "SQLScript"
    End Sub

    ''' <summary>
    ''' Builds "Columns", keyed by ObjectOwner, ObjectName and Name. Its columns are named in their
    ''' constructors, so no renaming step is needed. AddRange places Collation ahead of Description,
    ''' so Description ends up as the last ordinal, not in the order declared here.
    ''' </summary>
    Private Sub CreateColumnTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable
        Dim TableName As DataColumn = New DataColumn("ObjectName")
        Dim Owner As DataColumn = New DataColumn("ObjectOwner")
        Dim ObjectType As DataColumn = New DataColumn("ObjectType")
        Dim ColumnName As DataColumn = New DataColumn("Name")
        Dim IsKeyField As DataColumn = New DataColumn("Key", GetType(System.Boolean))
        Dim DataType As DataColumn = New DataColumn("Datatype")
        Dim Length As DataColumn = New DataColumn("Length", GetType(System.Int32))
        Dim Precision As DataColumn = New DataColumn("Precision", GetType(System.Int32))
        Dim Scale As DataColumn = New DataColumn("Scale", GetType(System.Int32))
        Dim Allow_Nulls As DataColumn = New DataColumn("Allow_Nulls", GetType(System.Boolean))
        Dim Default_Value As DataColumn = New DataColumn("Default_Value")
        Dim Default_Owner As DataColumn = New DataColumn("Default_Owner")
        Dim Default_Object As DataColumn = New DataColumn("Default_Object", GetType(System.Boolean))
        Dim Rule As DataColumn = New DataColumn("Rule")
        Dim Rule_Owner As DataColumn = New DataColumn("Rule_Owner")
        Dim Is_Identity As DataColumn = New DataColumn("Identity", GetType(System.Boolean))
        Dim Identity_Seed As DataColumn = New DataColumn("Identity_Seed", GetType(System.Int32))
        Dim Identity_Increment As DataColumn = New DataColumn("Identity_Increment", GetType(System.Int32))
        Dim Is_RowGUID As DataColumn = New DataColumn("Is_RowGUID", GetType(System.Boolean))
        Dim Formula As DataColumn = New DataColumn("Formula")
        Dim ColDescription As DataColumn = New DataColumn("Description")
        Dim Collation As DataColumn = New DataColumn("Collation")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {TableName, Owner, ObjectType, ColumnName, IsKeyField, DataType, Length, Precision, Scale, Allow_Nulls, Default_Value, Default_Owner, Default_Object, Rule, Rule_Owner, Is_Identity, Identity_Seed, Identity_Increment, Is_RowGUID, Formula, Collation, ColDescription})
        ' The key puts the owner first, unlike Tables, which puts the name first. Rows.Find must
        ' receive values in this order, for example Find(New Object() {"dbo", "Orders",
        ' "OrderID"}).
        DataSetTable.Constraints.Add("PrimaryKey", New DataColumn() {Owner, TableName, ColumnName}, True)
        ' ****** this must be added before the go to SetProblemFlag ****** '
        DataSetTable.PrimaryKey = New DataColumn() {Owner, TableName, ColumnName}
        DataSetTable.TableName = "Columns"
        TableName.AllowDBNull = False
        Owner.AllowDBNull = False
        ColumnName.AllowDBNull = False
    End Sub

    ''' <summary>
    ''' Builds "Constraints" with a unique key on table name, table owner and constraint name, so
    ''' the same constraint name may repeat across tables. Checked and Exclude are Boolean; Text is
    ''' a string.
    ''' </summary>
    Private Sub CreateConstraintsTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Constraints")
        Dim TableName As DataColumn = New DataColumn("TableName")
        Dim Owner As DataColumn = New DataColumn("TableOwner")
        Dim ConstraintName As DataColumn = New DataColumn("ConstraintName")
        Dim ConstraintText As DataColumn = New DataColumn("Text")
        Dim Checked As DataColumn = New DataColumn("Checked", GetType(System.Boolean))
        Dim Exclude As DataColumn = New DataColumn("Exclude", GetType(System.Boolean))
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {TableName, Owner, ConstraintName, ConstraintText, Checked, Exclude})
        DataSetTable.Constraints.Add("PrimaryKey", New DataColumn() {TableName, Owner, ConstraintName}, True)
        ' ****** this must be added before the go to SetProblemFlag ****** '
        DataSetTable.PrimaryKey = New DataColumn() {TableName, Owner, ConstraintName}
        TableName.AllowDBNull = False
        Owner.AllowDBNull = False
        ConstraintName.AllowDBNull = False
    End Sub
    ''' <summary>
    ''' Builds "Defaults", keyed by Name plus Owner. Its CreateDate is typed DateTime, unlike the
    ''' untyped CreateDate columns of Rules, StoredProcedures, Triggers, UserDefinedFunctions and
    ''' Views.
    ''' </summary>
    Private Sub CreateDefaultsTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Defaults")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim CreateDate As DataColumn = New DataColumn("CreateDate", GetType(System.DateTime))
        Dim DefaultText As DataColumn = New DataColumn("Text")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {Name, Owner, CreateDate, DefaultText, SQLScript})
        DataSetTable.Constraints.Add("PrimaryKey", New DataColumn() {Name, Owner}, True)
        ' ****** this must be added before the go to SetProblemFlag ****** '
        DataSetTable.PrimaryKey = New DataColumn() {Name, Owner}
        Name.AllowDBNull = False
        Owner.AllowDBNull = False

    End Sub

    ''' <summary>
    ''' Dependants has no primary key or unique constraint, so duplicate rows are accepted. AddRange
    ''' puts Owner ahead of Name, so the ordinals run DepFor, Owner, Name, ParentDep, Sequence and
    ''' then the Object columns.
    ''' </summary>
    Private Sub CreateDependantsTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Dependants")
        Dim DepFor As DataColumn = New DataColumn("DepFor")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim ParentDep As DataColumn = New DataColumn("ParentDep", GetType(System.Boolean))
        Dim Sequence As DataColumn = New DataColumn("Sequence", GetType(System.Int32))
        Dim ObjectName As DataColumn = New DataColumn("ObjectName")
        Dim ObjectOwner As DataColumn = New DataColumn("ObjectOwner")
        Dim ObjectType As DataColumn = New DataColumn("ObjectType")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {DepFor, Owner, Name, ParentDep, Sequence, ObjectName, ObjectOwner, ObjectType})
    End Sub

    ''' <summary>
    ''' Holds three type/name pairs plus a property name and value. All are strings and there is no
    ''' key, so any combination may repeat.
    ''' </summary>
    Private Sub CreateExtendedPropertiesTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("ExtendedProperties")
        Dim Level0Type As DataColumn = New DataColumn("Level0Type")
        Dim Level0Name As DataColumn = New DataColumn("Level0Name")
        Dim Level1Type As DataColumn = New DataColumn("Level1Type")
        Dim Level1Name As DataColumn = New DataColumn("Level1Name")
        Dim Level2Type As DataColumn = New DataColumn("Level2Type")
        Dim Level2Name As DataColumn = New DataColumn("Level2Name")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim PropValue As DataColumn = New DataColumn("Value")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {Level0Type, Level0Name, Level1Type, Level1Name, Level2Type, Level2Name, Name, PropValue})
    End Sub

    ''' <summary>
    ''' Indexes has no key, and it carries ColumnName next to the index-level fields, so several
    ''' rows may share one index Name. Size and FillFactor are Int32; FileGroup is declared String
    ''' explicitly, which matches the default.
    ''' </summary>
    Private Sub CreateIndexesTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Indexes")
        Dim ObjectType As DataColumn = New DataColumn("ObjectType")
        Dim ObjectOwner As DataColumn = New DataColumn("ObjectOwner")
        Dim ObjectName As DataColumn = New DataColumn("ObjectName")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Size As DataColumn = New DataColumn("Size", GetType(System.Int32))
        Dim FillFactor As DataColumn = New DataColumn("FillFactor", GetType(System.Int32))
        Dim IsOnComputed As DataColumn = New DataColumn("IsOnComputed", GetType(System.Boolean))
        Dim NoRecompute As DataColumn = New DataColumn("NoRecompute", GetType(System.Boolean))
        Dim Clustered As DataColumn = New DataColumn("Clustered", GetType(System.Boolean))
        Dim PrimaryKey As DataColumn = New DataColumn("PrimaryKey", GetType(System.Boolean))
        Dim UniqueIndx As DataColumn = New DataColumn("UniqueIndex", GetType(System.Boolean))
        Dim UniqueConst As DataColumn = New DataColumn("UniqueConstraint", GetType(System.Boolean))
        Dim Pad As DataColumn = New DataColumn("Pad", GetType(System.Boolean))
        Dim IgnoreDup As DataColumn = New DataColumn("Ignoredup", GetType(System.Boolean))
        Dim ColumnName As DataColumn = New DataColumn("ColumnName")
        ' "Order" is Boolean in this table, while the Keys table's "Order" column is an untyped
        ' string. Code that reads both must not treat them alike.
        Dim ColOrder As DataColumn = New DataColumn("Order", GetType(System.Boolean))
        Dim ColumnOrder As DataColumn = New DataColumn("ColumnOrder")
        Dim FileGroup As DataColumn = New DataColumn("FileGroup", GetType(String))
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(
          New DataColumn() {
            ObjectType, ObjectOwner, ObjectName, Name, Size, FillFactor,
            IsOnComputed, NoRecompute, Clustered, PrimaryKey,
            UniqueIndx, UniqueConst, Pad, IgnoreDup,
            ColumnName, ColOrder, ColumnOrder, FileGroup, SQLScript
          }
          )
    End Sub

    ''' <summary>
    ''' Builds "Keys" with no key constraint. AddRange puts ObjectOwner first, ahead of ObjectName
    ''' and Name, whatever the declaration order above.
    ''' </summary>
    Private Sub CreateKeysTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Keys")
        Dim KeyObjectName As DataColumn = New DataColumn("ObjectName")
        Dim KeyName As DataColumn = New DataColumn("Name")
        Dim ObjectOwner As DataColumn = New DataColumn("ObjectOwner")
        Dim Checked As DataColumn = New DataColumn("Checked", GetType(System.Boolean))
        Dim Clustered As DataColumn = New DataColumn("Clustered", GetType(System.Boolean))
        Dim ExcludeReplication As DataColumn = New DataColumn("ExcludeReplication", GetType(System.Boolean))
        Dim FillFactor As DataColumn = New DataColumn("FillFactor", GetType(System.Int32))
        Dim KeyColumn As DataColumn = New DataColumn("KeyColumn")
        Dim ReferencedColumn As DataColumn = New DataColumn("ReferencedColumn")
        Dim ReferencedTableName As DataColumn = New DataColumn("ReferencedTableName")
        Dim ReferencedTableOwner As DataColumn = New DataColumn("ReferencedTableOwner")
        Dim ReferencedKey As DataColumn = New DataColumn("ReferencedKey")
        Dim ColOrder As DataColumn = New DataColumn("Order")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(
          New DataColumn() {
            ObjectOwner, KeyObjectName, KeyName, Checked, Clustered,
            ExcludeReplication, FillFactor, KeyColumn, ReferencedColumn,
            ReferencedTableName, ReferencedTableOwner, ReferencedKey, ColOrder
          }
          )
    End Sub

    ''' <summary>
    ''' All Rules columns are untyped strings, including CreateDate, so dates stored here are held
    ''' as text, unlike in Tables and Defaults.
    ''' </summary>
    Private Sub CreateRulesTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Rules")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim CreateDate As DataColumn = New DataColumn("CreateDate")
        Dim RuleText As DataColumn = New DataColumn("Text")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {Name, Owner, CreateDate, RuleText, SQLScript})
    End Sub

    ''' <summary>
    ''' Every StoredProcedures column is an untyped string, including ID, Encrypted and StartUp, so
    ''' flag values are compared as text rather than as Boolean.
    ''' </summary>
    Private Sub CreateStoredProceduresTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("StoredProcedures")
        Dim ID As DataColumn = New DataColumn("ID")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim CreateDate As DataColumn = New DataColumn("CreateDate")
        Dim Encrypted As DataColumn = New DataColumn("Encrypted")
        Dim StartUp As DataColumn = New DataColumn("StartUp")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(New DataColumn() {ID, Name, Owner, CreateDate, Encrypted, StartUp, SQLScript})
    End Sub

    ''' <summary>
    ''' Rows here are matched to StoredProcedures only by value, because no DataRelation is
    ''' defined.
    ''' </summary>
    Private Sub CreateStoredProceduresParametersTable(ByRef LocalDataset As DataSet)
        Dim dstParameters As DataTable
        dstParameters = New DataTable("StoredProceduresParameters")
        Dim SProcID As DataColumn = New DataColumn("ID")
        Dim ParameterOrder As DataColumn = New DataColumn("Order")
        Dim ParameterName As DataColumn = New DataColumn("ParameterName")
        Dim DataType As DataColumn = New DataColumn("ParameterType")
        Dim Length As DataColumn = New DataColumn("ParameterLength")
        Dim OutputParameter As DataColumn = New DataColumn("OutputParameter")
        LocalDataset.Tables.AddRange(New DataTable() {dstParameters})
        ' Order and ParameterLength are untyped strings, so sorting a view on Order is textual:
        ' "10" sorts before "2".
        dstParameters.Columns.AddRange(New DataColumn() {SProcID, ParameterOrder, ParameterName, DataType, Length, OutputParameter})
    End Sub

    ''' <summary>
    ''' Builds "Triggers". TriggerFor, TriggerForOwner and TriggerForName are kept separate from
    ''' TriggerName and TriggerOwner. Insert, Update and Delete are strings, not Boolean, and there
    ''' is no key.
    ''' </summary>
    Private Sub CreateTriggersTable(ByRef LocalDataset As DataSet)
        Dim dstTriggers As DataTable
        dstTriggers = New DataTable("Triggers")
        Dim TriggerFor As DataColumn = New DataColumn("TriggerFor")
        Dim TriggeredOwner As DataColumn = New DataColumn("TriggerForOwner")
        Dim TriggeredName As DataColumn = New DataColumn("TriggerForName")
        Dim TriggerName As DataColumn = New DataColumn("TriggerName")
        Dim TriggerOwner As DataColumn = New DataColumn("TriggerOwner")
        Dim CreateDate As DataColumn = New DataColumn("CreateDate")
        Dim Insert As DataColumn = New DataColumn("Insert")
        Dim UpDate As DataColumn = New DataColumn("Update")
        Dim Delete As DataColumn = New DataColumn("Delete")
        Dim Type As DataColumn = New DataColumn("Type")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {dstTriggers})
        dstTriggers.Columns.AddRange(New DataColumn() {TriggerFor, TriggeredOwner, TriggeredName, TriggerName, TriggerOwner, CreateDate, Insert, UpDate, Delete, Type, SQLScript})
    End Sub

    ''' <summary>
    ''' UserDataTypes has no key, and every column is an untyped string, including Length,
    ''' NumericPrecision and NumericScale, so numeric comparisons on them need a conversion.
    ''' </summary>
    Private Sub CreateUserDataTypesTable(ByRef LocalDataset As DataSet)
        Dim dstTypes As DataTable
        dstTypes = New DataTable("UserDataTypes")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim AllowNulls As DataColumn = New DataColumn("AllowNulls")
        Dim AllowIdentity As DataColumn = New DataColumn("AllowIdentity")
        Dim DataType As DataColumn = New DataColumn("BaseType")
        Dim Length As DataColumn = New DataColumn("Length")
        Dim NumericPrecision As DataColumn = New DataColumn("NumericPrecision")
        Dim NumericScale As DataColumn = New DataColumn("NumericScale")
        Dim Rule As DataColumn = New DataColumn("Rule")
        Dim RuleOwner As DataColumn = New DataColumn("RuleOwner")
        Dim DefaultName As DataColumn = New DataColumn("Default")
        Dim DefaultOwner As DataColumn = New DataColumn("DefaultOwner")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {dstTypes})
        dstTypes.Columns.AddRange(
          New DataColumn() {
            Name, Owner, AllowNulls, AllowIdentity, DataType, Length, NumericPrecision,
            NumericScale, Rule, RuleOwner, DefaultName, DefaultOwner, SQLScript
          }
          )
    End Sub

    ''' <summary>
    ''' Every UserDefinedFunctions column is a string; IsDeterministic and IsSchemaBound hold text
    ''' flags, and the ID differs in type from the Int64 ID of Tables.
    ''' </summary>
    Private Sub CreateUserDefinedFunctionsTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("UserDefinedFunctions")
        Dim ID As DataColumn = New DataColumn("ID")
        Dim Name As DataColumn = New DataColumn("Name")
        Dim Owner As DataColumn = New DataColumn("Owner")
        Dim CreateDate As DataColumn = New DataColumn("CreateDate")
        Dim Encrypted As DataColumn = New DataColumn("Encrypted")
        Dim IsDeterministic As DataColumn = New DataColumn("IsDeterministic")
        Dim IsSchemaBound As DataColumn = New DataColumn("IsSchemaBound")
        Dim UDType As DataColumn = New DataColumn("Type")
        Dim SQLScript As DataColumn = New DataColumn("SQLScript")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(
          New DataColumn() {
            ID, Name, Owner, CreateDate, Encrypted,
            IsDeterministic, IsSchemaBound, UDType, SQLScript
          }
          )
    End Sub

    ''' <summary>
    ''' Builds "Views" with no key. Verified and ViewProblem are plain string columns alongside the
    ''' name, owner, date and script.
    ''' </summary>
    Private Sub CreateViewsTable(ByRef LocalDataset As DataSet)
        Dim DataSetTable As DataTable
        DataSetTable = New DataTable("Views")
        Dim ViewName As DataColumn = New DataColumn("Name")
        Dim ViewOwner As DataColumn = New DataColumn("Owner")
        Dim ViewDate As DataColumn = New DataColumn("CreateDate")
        Dim ViewSQL As DataColumn = New DataColumn("SQLScript")
        Dim Verified As DataColumn = New DataColumn("Verified")
        Dim ViewProblem As DataColumn = New DataColumn("ViewProblem")
        LocalDataset.Tables.AddRange(New DataTable() {DataSetTable})
        DataSetTable.Columns.AddRange(
          New DataColumn() {ViewName, ViewOwner, ViewDate, ViewSQL, Verified, ViewProblem}
        )
    End Sub

    ''<Summary>CreateTableStructure function will create all the tables required to hold
    ''all the database structure information which can then be used to generate a 
    ''Data Dictionary.</Summary>
    Private Sub CreateTableStructure(ByRef LocalDataset As DataSet)
        ' The Locale is set before any table is added, so each table takes en-AU from the DataSet.
        ' It governs the culture rules for string comparison, sorting and filtering in these
        ' tables, whatever the machine's own culture is.
        LocalDataset.Locale = New CultureInfo("en-AU")
        ' This call order fixes each table's position in the Tables collection: Databases is 0,
        ' Columns 1, Tables 2, Constraints 3, and so on up to Views at 15. A cancel between steps
        ' leaves only the tables created so far, and BuildDataSet then discards them.
        CreateDatabaseTable(LocalDataset)
        'Exit immediately if HasCanceled()
        If MSSQL.HasCanceled Then Exit Sub
        CreateColumnTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateTableTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateConstraintsTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateDefaultsTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateDependantsTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateExtendedPropertiesTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateIndexesTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateKeysTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateRulesTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateStoredProceduresTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateStoredProceduresParametersTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateTriggersTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateUserDataTypesTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateUserDefinedFunctionsTable(LocalDataset)
        If MSSQL.HasCanceled Then Exit Sub
        CreateViewsTable(LocalDataset)
    End Sub
#End Region

#Region " Process Database "
    ''' <summary>
    ''' LocalDataset is ByRef so that setting it to Nothing on a failed open reaches the caller's
    ''' own variable, not just a local copy.
    ''' </summary>
    Private Sub Process_DataBase(
      ByRef LocalDataset As DataSet,
      ByVal DatabaseServerName As String,
      ByVal DatabaseName As String,
      ByVal UserID As String,
      ByVal Password As String
    )

        Dim SQLServer As SQLDMO.SQLServer
        SQLServer = New SQLDMO.SQLServerClass
        ' LoginTimeout is assigned before Connect so that it applies to this login attempt.
        SQLServer.LoginTimeout = Configuration.ConnectionTimeout
        Try
            ' An empty or all-space UserID selects Windows login; any other value uses SQL login
            ' with Password. A Nothing UserID throws on Trim inside this Try and surfaces as the
            ' "Failed to login" exception below.
            If UserID.Trim.Length > 0 Then
                SQLServer.LoginSecure = False
                SQLServer.Connect(DatabaseServerName, UserID, Password)
            Else
                SQLServer.LoginSecure = True
                SQLServer.Connect(DatabaseServerName)
            End If
        Catch ex1 As SqlException
            'This Error "EXCEPTION_ACCESS_VIOLATION" and "EXCEPTION_PRIV_INSTRUCTION" will be raised when database failed to open.
            If ex1.Message.IndexOf("EXCEPTION_ACCESS_VIOLATION") >= 0 OrElse ex1.Message.IndexOf("EXCEPTION_PRIV_INSTRUCTION") >= 0 Then
                LocalDataset = Nothing
                Exit Sub
            End If
        Catch ex As Exception
            'This Error "EXCEPTION_ACCESS_VIOLATION" and "EXCEPTION_PRIV_INSTRUCTION" will be raised when database failed to open.
            If ex.Message.IndexOf("EXCEPTION_ACCESS_VIOLATION") >= 0 OrElse ex.Message.IndexOf("EXCEPTION_PRIV_INSTRUCTION") >= 0 Then
                LocalDataset = Nothing
                Exit Sub
            End If
            ' With server "SRV01" and message "Login failed", the text becomes "Failed to login to
            ' Server SRV01:", then a blank line, then "Login failed", then the inner exception's
            ' text on its own line. The {1} slot is reused for each line break, and the inner
            ' exception is formatted into the message rather than attached.
            Throw New Exception(String.Format("Failed to login to Server {0}:{1}{1}{2}{1}{3}", DatabaseServerName, Environment.NewLine, ex.Message, ex.InnerException))
        End Try

        Try
            ' Databases.Item throws when the name is not on the server. That error, like every
            ' other exception raised inside this Select, leaves through the Catch below.
            Select Case SQLServer.Databases.Item(DatabaseName).CompatibilityLevel

                Case SQLDMO.SQLDMO_COMP_LEVEL_TYPE.SQLDMOCompLevel_60

                Case SQLDMO.SQLDMO_COMP_LEVEL_TYPE.SQLDMOCompLevel_65
                    Throw New Exception("Database  " & DatabaseName & " is not a version 7, 2000 or 2005 database ")

                ' Each delegating branch closes the SQLDMO connection first. The processor
                ' receives only the DataSet, names and credentials, not this SQLServer object.
                Case SQLDMO.SQLDMO_COMP_LEVEL_TYPE.SQLDMOCompLevel_70
                    SQLServer.Close()
                    Dim MSSQL7 As MS_SQL_7 = New MS_SQL_7
                    MSSQL7.ProcessDB(LocalDataset, DatabaseServerName, DatabaseName, UserID, Password)

                Case SQLDMO.SQLDMO_COMP_LEVEL_TYPE.SQLDMOCompLevel_80
                    SQLServer.Close()
                    Dim MSSQL2000 As MS_SQL_2000
                    MSSQL2000 = New MS_SQL_2000
                    MSSQL2000.ProcessDB(LocalDataset, DatabaseServerName, DatabaseName, UserID, Password)

                ' Any compatibility level not matched above, such as a level-90 database, goes to
                ' the same MS_SQL_2000 processor as level 80.
                Case Else
                    SQLServer.Close()
                    Dim MSSQL2000 As MS_SQL_2000
                    MSSQL2000 = New MS_SQL_2000
                    MSSQL2000.ProcessDB(LocalDataset, DatabaseServerName, DatabaseName, UserID, Password)
            End Select
        Catch ex As Exception
            ' Every failure in this block, including the version 6.5 rejection, is rethrown with
            ' the "does not exist on this server" wording followed by the original message.
            ' Callers must read the appended text to tell the causes apart.
            Throw New Exception("Database  " & DatabaseName & " does not exist on this server " & DatabaseServerName & vbCrLf & ex.Message, ex.InnerException)
        End Try
    End Sub

#End Region

    Public Function IsSQLServer2005(ByVal ConnString As String) As Boolean
        Dim Conn As SqlConnection = Nothing
        Try
            Conn = New SqlConnection(ConnString)
            Dim cmd As New SqlCommand("SELECT @@VERSION", Conn)
            Conn.Open()

            Dim VerString As String = CType(cmd.ExecuteScalar(), String)

            ' A result shorter than 29 characters, a Nothing result, or any connection or query
            ' error raises inside this Try and is swallowed. In those cases the function returns
            ' False at the end instead of throwing.
            Return Char.IsNumber(CChar(VerString.Substring(28, 1)))

        Catch ex As Exception
        Finally
            ' The Finally block runs even after the Return above, so an open connection is closed
            ' on both the success path and the failure path.
            If Conn IsNot Nothing AndAlso Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return False
    End Function

End Class
