Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules

Namespace Rules

''' <summary>
''' Runs rules, and keeps their votes and options, over a copy of the local data file.
''' </summary>
<TestFixture()> _
Public Class RulesEngineTests
    Inherits DataFileFixture

    ''' <summary>Selects the given rules only and runs them through the engine.</summary>
    Private Shared Function Run(ByVal ParamArray ruleIDs() As String) As Boolean
        ' Every rule is set, so any rule not named is deselected rather than left as an earlier
        ' test had it.
        For Each r As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
            r.Selected = Array.IndexOf(ruleIDs, r.RuleID) >= 0
        Next
        ' True means the run finished; the tests assert on it before reading the report.
        Return New RulesEngine().ProcessRules(True)
    End Function

    ''' <summary>The sorted names of the tblReport rows that a rule recorded.</summary>
    Private Shared Function ReportNames(ByVal ruleID As String) As String()
        ' Callers compare the whole array with AreEqual, so both order and count matter.
        Dim table As New DataTable
        ' ORDER BY Name sorts the rows, so expected arrays are written in sorted order.
        clsLocalDataHandling.GetTableFromAccessDB(table, "SELECT Name FROM tblReport WHERE RuleID = '" & ruleID & "' ORDER BY Name", CommandType.Text)
        Dim names As New List(Of String)
        ' Duplicates are kept, one entry per report row.
        For Each row As DataRow In table.Rows
            names.Add(row("Name").ToString())
        Next
        Return names.ToArray()
    End Function

    ''' <summary>
    ''' A run cancelled from its first check must leave the selected rule unprocessed and write
    ''' nothing to the report.
    ''' </summary>
    <Test()> _
    Public Sub ProcessRulesStopsWhenCancelled()
        Dim engine As New RulesEngine
        ' The delegate returns True on every call, so the engine sees a cancel from the start.
        engine.RuleCancel = Function() True
        Rule("RuleTableMissingPrimaryKey").Selected = True

        ' ProcessRules returns False when cancelled.
        Assert.IsFalse(engine.ProcessRules(True))

        Assert.IsFalse(Rule("RuleTableMissingPrimaryKey").IsProcessed)
        Assert.IsEmpty(ReportNames("RuleTableMissingPrimaryKey"))
    End Sub

    ''' <summary>
    ''' In the unregistered copy, running a rule disabled in that version writes a single notice row
    ''' in place of its findings.
    ''' </summary>
    <Test()> _
    Public Sub UnregisteredCopyRecordsNoticeInsteadOfDisabledRulesReport()
        Assert.IsTrue(Run("RuleObjectNameIsReservedWord"))

        Dim summary As Object = clsLocalDataHandling.GetScalarFromAccessDB("SELECT Summary FROM tblReport WHERE RuleID = 'RuleObjectNameIsReservedWord'", CommandType.Text)
        StringAssert.Contains("disabled in the unregistered version", summary.ToString())
        ' RecordsAffected counts that single notice row.
        Assert.AreEqual(1, Rule("RuleObjectNameIsReservedWord").RuleReportGeneratedResult.RecordsAffected)
    End Sub

    ''' <summary>
    ''' Both sample relationships lack ON DELETE CASCADE. The missing rule reports both and the
    ''' using rule reports none, and the script recreates each with a delete cascade but no update
    ''' cascade.
    ''' </summary>
    <Test()> _
    Public Sub ScriptGenerateRecreatesEachRelationshipWithCascadeDelete()
        ' Not the recommended choice, so it is off until the Options form's choice enables it.
        Rule("RuleRelationMissingOnDeleteCascade").Enabled = True
        Assert.IsTrue(Run("RuleRelationMissingOnDeleteCascade", "RuleRelationUsingOnDeleteCascade"))
        Dim script As String = Rule("RuleRelationMissingOnDeleteCascade").ScriptGenerate()
        Dim body As String = script.Substring(script.IndexOf("*/"))

        Assert.AreEqual(New String() {"fk_OrderDetails_Orders", "fk_Orders_tblCustomers"}, ReportNames("RuleRelationMissingOnDeleteCascade"))
        Assert.IsEmpty(ReportNames("RuleRelationUsingOnDeleteCascade"))
        StringAssert.Contains("DROP CONSTRAINT [fk_Orders_tblCustomers]", body)
        ' The recreated key lays out its column list on tabbed lines before the REFERENCES clause.
        StringAssert.Contains(vbTab & "[CustomerID]" & Environment.NewLine & vbTab & ") REFERENCES [dbo].[tblCustomers]", body)
        ' One ON DELETE CASCADE for each of the two reported relationships.
        Assert.AreEqual(2, body.Split(New String() {"ON DELETE CASCADE"}, StringSplitOptions.None).Length - 1)
        StringAssert.DoesNotContain("ON UPDATE CASCADE", body)
    End Sub

    ''' <summary>
    ''' A procedure named with the system prefix is renamed to the naming prefix, rather than left
    ''' with a note to rename it manually.
    ''' </summary>
    <Test()> _
    Public Sub SystemPrefixRuleScriptsRenameToNamingPrefix()
        Assert.IsTrue(Run("RuleProcStartsWithSystemPrefix"))
        Dim script As String = Rule("RuleProcStartsWithSystemPrefix").ScriptGenerate()

        ' sp_GetOrders is the only procedure in the sample schema with that prefix.
        Assert.AreEqual(New String() {"sp_GetOrders"}, ReportNames("RuleProcStartsWithSystemPrefix"))
        StringAssert.Contains("[uspGetOrders]", script)
        StringAssert.DoesNotContain("rename 'sp_GetOrders' manually", script)
    End Sub

    ''' <summary>
    ''' Character columns with no empty-string check constraint are reported by both rules, which
    ''' are run together.
    ''' </summary>
    <Test()> _
    Public Sub EmptyStringCheckRulesReportCharColumnsWithoutConstraints()
        ' Of each group of choices only the recommended rule is enabled.
        Rule("RuleCharAllowNullNoEmptyString").Enabled = True
        ' Both rules must be enabled, or the run skips whichever one is not.
        Rule("RuleCharNoEmptyStringCheckConstraint").Enabled = True
        ' Each rule writes its own rows, read back separately below.
        Assert.IsTrue(Run("RuleCharAllowNullNoEmptyString", "RuleCharNoEmptyStringCheckConstraint"))

        ' The sample schema has no constraints; key and relationship columns are left out.
        Assert.AreEqual(New String() {"Order Details", "Orders", "tblCustomers", "tblCustomers", "tblCustomers"}, ReportNames("RuleCharAllowNullNoEmptyString"))
        ' This rule reports two names, against five rows in the list above.
        Assert.AreEqual(New String() {"Orders", "tblCustomers"}, ReportNames("RuleCharNoEmptyStringCheckConstraint"))
    End Sub

    ''' <summary>
    ''' The key column is looked for once per table, as table name plus the chosen suffix, even when
    ''' a table's columns are stored out of order.
    ''' </summary>
    <Test()> _
    Public Sub ConsistentKeyColumnIsLookedForOncePerTableWithTheChosenSuffix()
        ' Read after the other tables' columns, as when one table's schema is read again.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO schemaColumns (ObjectOwner, ObjectName, Name, ObjectType, [Key], Datatype) VALUES ('dbo', 'tblCustomers', 'tblCustomersKey', 'Table', True, 'int')", CommandType.Text)
        ' The cast gives access to the rule's own options object.
        Dim keyRule As RuleColumnConsistentPrimaryKey = CType(Rule("RuleColumnConsistentPrimaryKey"), RuleColumnConsistentPrimaryKey)

        ' With the default suffix, tblCustomers has no matching key and is reported with the other
        ' three tables.
        Assert.IsTrue(Run("RuleColumnConsistentPrimaryKey"))
        Assert.AreEqual(New String() {"Order Details", "Orders", "tblCustomers", "tblEmployeeTerritoriesHistory"}, ReportNames("RuleColumnConsistentPrimaryKey"))

        ' Both settings change: IsDefaultSuffix False makes the rule use OtherSuffix.
        keyRule.MyRuleOption.OtherSuffix = "Key"
        keyRule.MyRuleOption.IsDefaultSuffix = False
        Assert.IsTrue(Run("RuleColumnConsistentPrimaryKey"))
        ' tblCustomersKey matches the Key suffix, so tblCustomers drops out and three tables
        ' remain.
        Assert.AreEqual(New String() {"Order Details", "Orders", "tblEmployeeTerritoriesHistory"}, ReportNames("RuleColumnConsistentPrimaryKey"))
        ' The expected column name is the table name plus the suffix: Orders and Key give
        ' OrdersKey.
        Assert.AreEqual("Column [OrdersKey] does not exist.", clsLocalDataHandling.GetScalarFromAccessDB("SELECT Summary FROM tblReport WHERE Name = 'Orders'", CommandType.Text))
        ' Calling ReportGenerate directly counts the same three findings.
        Assert.AreEqual(3, keyRule.ReportGenerate().RecordsAffected)
    End Sub

    ''' <summary>
    ''' A column with its own collation must be reported with that collation, not the database's.
    ''' </summary>
    <Test()> _
    Public Sub ColumnCollationFindingShowsTheColumnsOwnCollation()
        ' Notes is given French_CI_AS; the sample's other columns serve as the comparison.
        clsLocalDataHandling.ModifyDataInAccessDB("INSERT INTO [schemaColumns] ([ObjectOwner], [ObjectName], [Name], [ObjectType], [Key], [Datatype], [Length], [Precision], [Scale], [Allow_Nulls], " & _
            "[Default_Value], [Default_Object], [Default_Owner], [Rule], [Rule_Owner], [Identity], [Identity_Seed], [Identity_Increment], [Is_RowGUID], [Formula], [Collation], [Description], [Order], " & _
            "[RecCount], [UniqueCount], [UniquePercentage], [IsClusteredIndexCandidate], [EmptyNotNULLStringCount]) " & _
            "VALUES ('dbo', 'tblCustomers', 'Notes', 'Table', False, 'nvarchar', 100, 0, 0, True, '', False, '', '', '', False, 0, 0, False, '', 'French_CI_AS', '', 5, 3, 3, 100, False, 0)", CommandType.Text)

        Assert.IsTrue(Run("RuleDbCollationVsUserDefinedCollation"))
        ' The LIKE pattern picks out the Notes finding among the rule's rows.
        Dim summary As Object = clsLocalDataHandling.GetScalarFromAccessDB("SELECT Summary FROM tblReport WHERE Summary LIKE '%Notes%'", CommandType.Text)

        StringAssert.StartsWith("[tblCustomers].[Notes] collation [French_CI_AS] is different", summary.ToString())
        ' The script repeats the same wording as the report summary.
        StringAssert.Contains("[tblCustomers].[Notes] collation [French_CI_AS] is different", Rule("RuleDbCollationVsUserDefinedCollation").ScriptGenerate())
    End Sub

    ''' <summary>
    ''' A second vote on the same key replaces the first: agree, then disagree, leaves AgreeTimes
    ''' where it began and raises DisagreeTimes by one.
    ''' </summary>
    <Test()> _
    Public Sub ChangedVoteMovesTheCount()
        Dim voted As SQLAuditorRuleBase = Rule("RuleTableMissingPrimaryKey")
        ' Start counts come from the data file copy, so the asserts below compare against them
        ' rather than against fixed numbers.
        Dim agree As Integer = voted.AgreeTimes
        Dim disagree As Integer = voted.DisagreeTimes

        ' The first argument, 7, is the same key that GetLastVote reads below.
        voted.Vote(7, ERuleAgreement.Agree, String.Empty)
        voted.Vote(7, ERuleAgreement.Disagree, String.Empty)

        Assert.AreEqual(agree, voted.AgreeTimes)
        Assert.AreEqual(disagree + 1, voted.DisagreeTimes)
        Assert.AreEqual(ERuleAgreement.Disagree, RuleVoteCachedDataBusiness.GetLastVote(voted.RuleIntID, 7))
    End Sub

    ''' <summary>
    ''' Rule options saved with the collection must come back in a collection built anew from the
    ''' data file.
    ''' </summary>
    <Test()> _
    Public Sub RuleOptionSavedWithTheRulesIsLoadedWithThemAgain()
        Dim saved As RuleColumnConsistentPrimaryKey = CType(Rule("RuleColumnConsistentPrimaryKey"), RuleColumnConsistentPrimaryKey)
        saved.MyRuleOption.OtherSuffix = "Key"
        saved.MyRuleOption.IsDefaultSuffix = False
        ' What the Options form's OK does; the next start makes the rules anew.
        CYVETOGeneral.RuleCollection.SaveAll()
        ' A new collection reads the options from the data file rather than reusing the rule
        ' objects changed above.
        Dim loaded As RuleColumnConsistentPrimaryKey = CType(New SQLAuditorRuleCollection().GetRule("RuleColumnConsistentPrimaryKey"), RuleColumnConsistentPrimaryKey)
        Dim suffix As String = loaded.MyRuleOption.OtherSuffix
        Dim isDefault As Boolean = loaded.MyRuleOption.IsDefaultSuffix
        ' The loaded values are read before ResetRuleOptions, so the asserts check what was
        ' loaded.
        loaded.ResetRuleOptions()

        Assert.AreEqual("Key", suffix)
        Assert.IsFalse(isDefault)
    End Sub

End Class

End Namespace
