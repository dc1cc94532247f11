Imports NUnit.Framework
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules

''' <summary>
''' Runs rules over a copy of the local data file NorreTorData2002.mdb, whose sample schema stands in
''' for a database read from SQL Server.
''' </summary>
<TestFixture()> _
Public Class RulesEngineTests

    Private dataFile As String

    <SetUp()> _
    Public Sub UseCopyOfDataFile()
        dataFile = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".mdb")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorreTorData2002.mdb"), dataFile)
        CYVETOGeneral.gstrCnnStrAccessAuditorData = ConnectionStringMaker.GetOleDbAccessConnectionString(dataFile)
        CYVETOGeneral.SQLServerCurr = New SQLSchemaServer(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        CYVETOGeneral.RuleCollection = New SQLAuditorRuleCollection
    End Sub

    <TearDown()> _
    Public Sub DeleteCopy()
        CYVETOGeneral.RuleCollection = Nothing
        IO.File.Delete(dataFile)
    End Sub

    Private Shared Function Rule(ByVal ruleID As String) As SQLAuditorRuleBase
        Return CYVETOGeneral.RuleCollection.GetRule(ruleID)
    End Function

    ''' <summary>Selects the given rules only and runs them through the engine.</summary>
    Private Shared Function Run(ByVal ParamArray ruleIDs() As String) As Boolean
        For Each r As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
            r.Selected = Array.IndexOf(ruleIDs, r.RuleID) >= 0
        Next
        Return New RulesEngine().ProcessRules(True)
    End Function

    ''' <summary>The sorted names of the tblReport rows that a rule recorded.</summary>
    Private Shared Function ReportNames(ByVal ruleID As String) As String()
        Dim table As New DataTable
        clsLocalDataHandling.GetTableFromAccessDB(table, "SELECT Name FROM tblReport WHERE RuleID = '" & ruleID & "' ORDER BY Name", CommandType.Text)
        Dim names As New List(Of String)
        For Each row As DataRow In table.Rows
            names.Add(row("Name").ToString())
        Next
        Return names.ToArray()
    End Function

    <Test()> _
    Public Sub ProcessRulesRecordsEachSelectedRuleWithItsCount()
        Dim engine As New RulesEngine
        Dim announced As New List(Of String)
        AddHandler engine.RuleBeforeProcessing, Sub(sender, e) announced.Add(e.RuleIDCurrent & " " & e.RuleProcessedCount & "/" & e.RuleSelectedCount)
        For Each r As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
            r.Selected = (r.RuleID = "RuleObjectNameHasSpace" OrElse r.RuleID = "RuleTableMissingPrimaryKey")
        Next

        Assert.IsTrue(engine.ProcessRules(True))

        Assert.AreEqual(New String() {"RuleObjectNameHasSpace 0/2", "RuleTableMissingPrimaryKey 1/2"}, announced.ToArray())
        Assert.AreEqual(New String() {"Customer List", "Order Details"}, ReportNames("RuleObjectNameHasSpace"))
        Assert.AreEqual(New String() {"Order Details"}, ReportNames("RuleTableMissingPrimaryKey"))
        Assert.AreEqual(2, Rule("RuleObjectNameHasSpace").RuleReportGeneratedResult.RecordsAffected)
        Assert.AreEqual("1", clsLocalDataHandling.GetScalarFromAccessDB("SELECT RecordAffected FROM tblRule WHERE RuleID = 'RuleTableMissingPrimaryKey'", CommandType.Text).ToString())
        Assert.IsFalse(Rule("RuleTableMissingTimestamp").IsProcessed)
        Assert.IsEmpty(ReportNames("RuleTableMissingTimestamp"))
    End Sub

    <Test()> _
    Public Sub ProcessRulesStopsWhenCancelled()
        Dim engine As New RulesEngine
        engine.RuleCancel = Function() True
        Rule("RuleTableMissingPrimaryKey").Selected = True

        Assert.IsFalse(engine.ProcessRules(True))

        Assert.IsFalse(Rule("RuleTableMissingPrimaryKey").IsProcessed)
        Assert.IsEmpty(ReportNames("RuleTableMissingPrimaryKey"))
    End Sub

    <Test()> _
    Public Sub UnregisteredCopyRecordsNoticeInsteadOfDisabledRulesReport()
        Assert.IsTrue(Run("RuleObjectNameIsReservedWord"))

        Dim summary As Object = clsLocalDataHandling.GetScalarFromAccessDB("SELECT Summary FROM tblReport WHERE RuleID = 'RuleObjectNameIsReservedWord'", CommandType.Text)
        StringAssert.Contains("disabled in the unregistered version", summary.ToString())
        Assert.AreEqual(1, Rule("RuleObjectNameIsReservedWord").RuleReportGeneratedResult.RecordsAffected)
    End Sub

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
        StringAssert.Contains(vbTab & "[CustomerID]" & Environment.NewLine & vbTab & ") REFERENCES [dbo].[tblCustomers]", body)
        Assert.AreEqual(2, body.Split(New String() {"ON DELETE CASCADE"}, StringSplitOptions.None).Length - 1)
        StringAssert.DoesNotContain("ON UPDATE CASCADE", body)
    End Sub

    <Test()> _
    Public Sub SystemPrefixRuleScriptsRenameToNamingPrefix()
        Assert.IsTrue(Run("RuleProcStartsWithSystemPrefix"))
        Dim script As String = Rule("RuleProcStartsWithSystemPrefix").ScriptGenerate()

        Assert.AreEqual(New String() {"sp_GetOrders"}, ReportNames("RuleProcStartsWithSystemPrefix"))
        StringAssert.Contains("[uspGetOrders]", script)
        StringAssert.DoesNotContain("rename 'sp_GetOrders' manually", script)
    End Sub

    <Test()> _
    Public Sub ChangedVoteMovesTheCount()
        Dim voted As SQLAuditorRuleBase = Rule("RuleTableMissingPrimaryKey")
        Dim agree As Integer = voted.AgreeTimes
        Dim disagree As Integer = voted.DisagreeTimes

        voted.Vote(7, ERuleAgreement.Agree, String.Empty)
        voted.Vote(7, ERuleAgreement.Disagree, String.Empty)

        Assert.AreEqual(agree, voted.AgreeTimes)
        Assert.AreEqual(disagree + 1, voted.DisagreeTimes)
        Assert.AreEqual(ERuleAgreement.Disagree, RuleVoteCachedDataBusiness.GetLastVote(voted.RuleIntID, 7))
    End Sub

End Class

End Namespace
