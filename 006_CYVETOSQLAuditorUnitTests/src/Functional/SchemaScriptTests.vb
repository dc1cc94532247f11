Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Common

Namespace Functional
''' <summary>
''' Scripts that rules build from the schema kept in a copy of the local data file.
''' </summary>
<TestFixture()> _
Public Class SchemaScriptTests
    Inherits DataFileFixture

    ''' <summary>
    ''' Views owned by someone other than dbo must be rebuilt from the SQLScript stored in
    ''' schemaViews. The owner is switched to dbo, and the object name is taken from the Name
    ''' column, not from the script text.
    ''' </summary>
    <Test()> _
    Public Sub ViewsOfAnotherOwnerAreRecreatedUnderDboFromTheirStoredScripts()
        ' A one-line header whose select list holds a qualified column, and a view renamed on the
        ' server, whose script still holds its former name.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaViews] ([Owner], [Name], [CreateDate], [SQLScript], [Verified], [ViewProblem]) " & _
            "VALUES ('sales', 'vwOrders', #2002-06-01#, 'CREATE VIEW sales.vwOrders AS SELECT o.OrderID FROM dbo.Orders o', True, '')", CommandType.Text)
        ' This row's script says [sales].[Customer Names] but its Name is 'Client List', so the
        ' expected statement names [dbo].[Client List] and keeps the bracketed form of the stored
        ' script.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaViews] ([Owner], [Name], [CreateDate], [SQLScript], [Verified], [ViewProblem]) " & _
            "VALUES ('sales', 'Client List', #2002-06-01#, 'CREATE VIEW [sales].[Customer Names] AS SELECT CompanyName FROM dbo.tblCustomers', True, '')", CommandType.Text)

        ' No rules run comes before this call; the two views inserted above are the ones the
        ' expected statements name.
        Dim script As String = Rule("RuleObjectIsOwnedByDbo").ScriptGenerate()

        ' The qualified column o.OrderID and the dbo.Orders alias in the select list must come
        ' through unchanged; only the view's own owner is replaced.
        StringAssert.Contains("CREATE VIEW dbo.vwOrders AS SELECT o.OrderID FROM dbo.Orders o", script)
        StringAssert.Contains("CREATE VIEW [dbo].[Client List] AS SELECT CompanyName FROM dbo.tblCustomers", script)
    End Sub

    ''' <summary>
    ''' Tables without the standard rowguid column must get it added as ROWGUIDCOL. Orders already
    ''' has a rowguid column of type int, so it gets an ALTER COLUMN instead, without ROWGUIDCOL.
    ''' </summary>
    <Test()> _
    Public Sub StandardRowguidColumnIsAddedAsRowGuidButAlteredWithout()
        ' The option row makes rowguid a uniqueidentifier, 16 long, with default (newid()), and
        ' AllowNulls False, which is where NOT NULL in the expected ALTER COLUMN comes from.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [tblOptionStandardColumns] ([ColumnName], [Datatype], [DefaultValue], [AllowNulls], [Description], [WithCheck], [DataLength]) " & _
            "VALUES ('rowguid', 'uniqueidentifier', '(newid())', False, '', False, 16)", CommandType.Text)
        ' Orders holds a rowguid column of another type, which is altered; the other three tables
        ' get the column added.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], " & _
            "[Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], " & _
            "[RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) " & _
            "VALUES ('dbo', 'Orders', 'rowguid', 'Table', False, 'int', 4, 10, 0, False, '', False, '', '', '', False, 0, 0, False, '', '', '', 6, 3, 3, 100, False, 0)", CommandType.Text)

        ' The script is built from the option row and schemaColumns as they stand after the
        ' inserts above.
        Dim script As String = Rule("RuleTableMissingStandardColumns").ScriptGenerate()

        ' Orders' existing column is int in schemaColumns, so it is changed to the option's type
        ' rather than added again.
        StringAssert.Contains("ALTER COLUMN [rowguid] uniqueidentifier NOT NULL", script)
        ' One ROWGUIDCOL for each ADD, and none for the ALTER COLUMN.
        Assert.AreEqual(3, script.Split(New String() {"ADD [rowguid]"}, StringSplitOptions.None).Length - 1)
        ' Splitting on a marker gives one more piece than there are occurrences, so Length - 1
        ' counts them; three ADDs give four pieces, and three ROWGUIDCOLs must match them.
        Assert.AreEqual(3, script.Split(New String() {"ROWGUIDCOL"}, StringSplitOptions.None).Length - 1)
    End Sub

    ''' <summary>
    ''' A column whose collation differs must be scripted with COLLATE placed between its type and
    ''' its NULL clause.
    ''' </summary>
    <Test()> _
    Public Sub NewColumnOfAnotherCollationHasCollateRightAfterItsType()
        ' The column object comes from the schema loaded out of this test's copy of the data file
        ' by the fixture's setup.
        Dim column As Schema.SQLSchemaColumn = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables("tblCustomers").Columns("City")
        column.Collation = "SQL_Latin1_General_CP1_CI_AS"

        ' The nvarchar(15) length and the NULL clause come from the sample schema's City column;
        ' only the collation is set here.
        StringAssert.Contains("ADD [City] nvarchar(15) COLLATE SQL_Latin1_General_CP1_CI_AS NULL", column.Script(Schema.SQLScriptType.Create))
    End Sub

    ''' <summary>
    ''' An unchecked foreign key that cascades on update must keep both properties when the
    ''' not-for-replication rule recreates it.
    ''' </summary>
    <Test()> _
    Public Sub UncheckedForeignKeyIsRecreatedWithItsCascade()
        ' fk_Orders_tblCustomers is not checked.
        clsLocalDataHandling.ModifyDataInAccessDB("UPDATE [schemaKeys] SET [IsUpdateCascade] = True WHERE [Name] = 'fk_Orders_tblCustomers'", CommandType.Text)

        ' The rule's script drops and recreates the key; the UPDATE above gives that key the
        ' cascade the script must carry over.
        Dim script As String = Rule("RuleRelationMissingNotForReplication").ScriptGenerate()

        ' The recreated key keeps the update cascade set above.
        StringAssert.Contains("ON UPDATE CASCADE", script)
        ' Leaving the key unchecked after recreating it needs this NOCHECK statement.
        StringAssert.Contains("NOCHECK CONSTRAINT [fk_Orders_tblCustomers]", script)
    End Sub

    ''' <summary>
    ''' The owner argument to Script replaces the object's own owner in the names it writes, for a
    ''' procedure's drop and create and for a view's drop.
    ''' </summary>
    <Test()> _
    Public Sub ProcedureAndViewAreScriptedUnderTheOwnerPassedIn()
        ' The schema of the current database, read from this test's copy of the data file.
        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

        ' uspGetCustomer is scripted under sales here.
        StringAssert.Contains("DROP PROCEDURE [sales].[uspGetCustomer]", db.StoredProcedures("uspGetCustomer").Script(Schema.SQLScriptType.Drop, "sales"))
        StringAssert.Contains("CREATE PROCEDURE [sales].[uspGetCustomer]", db.StoredProcedures("uspGetCustomer").Script(Schema.SQLScriptType.Create, "sales"))
        ' The view name holds a space and is bracketed along with the owner.
        StringAssert.Contains("DROP VIEW [sales].[Customer List]", db.Views("Customer List").Script(Schema.SQLScriptType.Drop, "sales"))
    End Sub

    ''' <summary>
    ''' Both data rules must write an UPDATE that names the table under its own owner, sales, rather
    ''' than dbo.
    ''' </summary>
    <Test()> _
    Public Sub LeadingSpaceAndEmptyLineUpdatesNameTheTablesOwner()
        ' ID 105 ties this table to the tblReport rows below, whose ObjectID is 105.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaTables] ([Owner], [Name], [ID], [CreateDate], [DataSpaceUsed], [Rows], [SQLScript]) VALUES ('sales', 'Accounts', 105, #2002-06-01#, 0, 2, '')", CommandType.Text)
        ' Each pass adds the report row for one rule only and checks that rule's script alone.
        For Each ruleID As String In New String() {"RuleDataStartsWithSpace", "RuleDataStartsWithEmptyLine"}
            ' The row that the rule's report step writes for a column of sales.Accounts.
            clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID], [ParentName], [ObjectName]) " & _
                "VALUES (105, 'Accounts.Note', 1, '2 record(s)', '" & ruleID & "', 'Accounts', 'Note')", CommandType.Text)

            ' The owner comes from the schemaTables row found through ObjectID; the report row
            ' itself carries only the names.
            StringAssert.Contains("UPDATE [sales].[Accounts]", Rule(ruleID).ScriptGenerate())
        Next
    End Sub

    ''' <summary>
    ''' When a datetime key and the column that references it both change, the referenced table's
    ''' primary key must be added again before the foreign key that points at it.
    ''' </summary>
    <Test()> _
    Public Sub DatetimeChangeRecreatesTheReferencedKeyBeforeItsForeignKey()
        ' The rows that the report step writes when the key column and the column that references it
        ' are both datetime; the referencing table comes first.
        For Each tableName As String In New String() {"Order Details", "Orders"}
            ' ObjectID 0, with the column name OrderID in Summary, is the form the comment above
            ' describes the report step writing.
            clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [tblReport] ([ObjectID], [Name], [CategoryID], [Summary], [RuleID]) " & _
                "VALUES (0, '" & tableName & "', 1, 'OrderID', 'RuleDatatypeDatetimeToSmalldatetime')", CommandType.Text)
        Next

        ' Both tables are in tblReport for this rule, with Order Details first.
        Dim script As String = Rule("RuleDatatypeDatetimeToSmalldatetime").ScriptGenerate()

        ' IndexOf returns -1 when the text is missing, so the Greater check below also proves the
        ' key statement is there.
        Dim key As Integer = script.IndexOf("ADD CONSTRAINT [pk_Orders] PRIMARY KEY")
        Assert.Greater(key, 0)
        ' If the foreign key text were missing, its IndexOf would be -1 and this check would fail
        ' as well.
        Assert.Less(key, script.IndexOf("[fk_OrderDetails_Orders] FOREIGN KEY"))
    End Sub

    ''' <summary>
    ''' The non-clustered index prefix must be read from the options and compared without regard to
    ''' case.
    ''' </summary>
    <Test()> _
    Public Sub IndexPrefixSetInOptionsIsMatchedInAnyCase()
        ' The row is changed in memory; Finally puts 'ix_' back whatever happens in the Try.
        Dim row As NamingConventionsDataSet.tblOptionNamingConventionsRow = NamingConventions.NonClusteredIndexRow
        row.PrefixValue = "IX_"
        Try
            ' ReportGenerate writes this rule's findings to tblReport, which the counts below
            ' read.
            Rule("RuleObjectPrefixViolatesConvention").ReportGenerate()
            Dim script As String = Rule("RuleObjectPrefixViolatesConvention").ScriptGenerate()

            ' With the prefix IX_, ix_Orders_RowID passes despite the case difference, so it is
            ' neither reported nor dropped.
            Assert.AreEqual(0, clsLocalDataHandling.GetScalarFromAccessDB("SELECT COUNT(*) FROM tblReport WHERE Name = 'ix_Orders_RowID'", CommandType.Text))
            StringAssert.DoesNotContain("DROP INDEX", script)

            ' The prefix is the one set in the options, not the shipped default.
            row.PrefixValue = "idx_"
            ' idx_ does not match ix_Orders_RowID, so generating the report again now records the
            ' index.
            Rule("RuleObjectPrefixViolatesConvention").ReportGenerate()
            Assert.AreEqual(1, clsLocalDataHandling.GetScalarFromAccessDB("SELECT COUNT(*) FROM tblReport WHERE Name = 'ix_Orders_RowID'", CommandType.Text))
        Finally
            ' Restores 'ix_' on the row, so later tests do not see the idx_ set above.
            row.PrefixValue = "ix_"
        End Try
    End Sub

    ''' <summary>
    ''' An index over two columns is kept as two schemaIndexes rows sharing the name and script, yet
    ''' it must be dropped and recreated only once.
    ''' </summary>
    <Test()> _
    Public Sub IndexOverTwoColumnsIsDroppedAndRecreatedOnce()
        For Each column As String In New String() {"CustomerID", "OrderDate"}
            ' Only ColumnName differs between the two rows; OrdersByCustomer lacks the index
            ' prefix, so the rule acts on it.
            clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaIndexes] ([ObjectType], [ObjectOwner], [ObjectName], [Name], [ColumnName], [Clustered], [PrimaryKey], [UniqueIndex], [UniqueConstraint], [SQLScript]) " & _
                "VALUES ('Table', 'dbo', 'Orders', 'OrdersByCustomer', '" & column & "', False, False, False, False, 'CREATE NONCLUSTERED INDEX [OrdersByCustomer] ON [dbo].[Orders] ([CustomerID], [OrderDate])')", CommandType.Text)
        Next

        ' The script is built from both rows of the index.
        Dim script As String = Rule("RuleObjectPrefixViolatesConvention").ScriptGenerate()

        ' Counted with Split, as elsewhere; two DROP INDEX statements would mean one per stored
        ' row.
        Assert.AreEqual(1, script.Split(New String() {"DROP INDEX"}, StringSplitOptions.None).Length - 1)
        ' Split is case-sensitive, so only the lower-case create text is counted, not the
        ' upper-case SQLScript stored in the rows.
        Assert.AreEqual(1, script.Split(New String() {"create nonclustered index"}, StringSplitOptions.None).Length - 1)
    End Sub

    ''' <summary>
    ''' When the dependencies of a view or procedure cannot be read, the prefix rule writes a
    ''' cannot-rename note instead of renaming it.
    ''' </summary>
    <Test()> _
    Public Sub PrefixRenameLeavesViewsAndProceduresWhoseDependenciesCannotBeRead()
        ' GetOrderCount lacks the procedure prefix, so the rule would rename it to
        ' uspGetOrderCount.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaStoredProcedures] ([ID], [Name], [Owner], [CreateDate], [Encrypted], [StartUp], [SQLScript]) " & _
            "VALUES (303, 'GetOrderCount', 'dbo', #2002-06-01#, False, False, 'CREATE PROCEDURE [dbo].[GetOrderCount] AS SELECT COUNT(*) FROM dbo.Orders')", CommandType.Text)
        ' No server answers there, so sp_depends fails.
        WorkingDatabaseSettings.CnnString = "Data Source=127.0.0.1,1;Initial Catalog=Northwind;User ID=sa;Password=x;Connect Timeout=2"

        ' The failed dependency lookup changes only these two entries, which the asserts below
        ' check.
        Dim script As String = Rule("RuleObjectPrefixViolatesConvention").ScriptGenerate()

        ' Customer List comes from the sample schema, and the vw prefix is added to the name.
        StringAssert.Contains("Cannot renaming view [Customer List] to [vwCustomer List]", script)
        ' The inserted procedure is left as it is, with a note naming the new name it would have
        ' had.
        StringAssert.Contains("Cannot renaming stored procedure [GetOrderCount] to [uspGetOrderCount]", script)
    End Sub

End Class

End Namespace
