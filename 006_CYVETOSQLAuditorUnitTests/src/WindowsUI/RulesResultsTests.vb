Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.WindowsUI

Namespace WindowsUITests

''' <summary>
''' The rules page's run, the results page's report and Process All's script, as the pages call
''' them in "No database" mode, over a copy of the local data file.
''' </summary>
<TestFixture()> _
Public Class RulesResultsTests
    Inherits DataFileFixture

    ''' <summary>
    ''' Runs before each test in this fixture. It reassigns Selected on every rule in the collection
    ''' rather than only setting two, so any rule an earlier test selected is cleared and each test
    ''' starts with exactly these two selected.
    ''' </summary>
    <SetUp()> _
    Public Sub SelectTwoRulesInNoDatabaseMode()
        Configuration.IsNoDatabaseSelected = True
        For Each r As SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
            r.Selected = (r.RuleID = "RuleObjectNameHasSpace" OrElse r.RuleID = "RuleTableMissingPrimaryKey")
        Next
    End Sub

    <Test()> _
    Public Sub RulesPageRunRecordsSelectedRulesUnderTheProgressForm()
        ' Yes is the result the refresh-and-process helper must hand back; any other result fails
        ' here, before any count is read.
        Assert.AreEqual(DialogResult.Yes, RefreshSchemaProcess.RefreshSchemaAndProcessRuleForUnitTest(False, True))

        ' The counts add up: 2 rows for names with spaces plus 1 for the table without a primary
        ' key gives the 3 rows of tblReport below.
        Assert.AreEqual(2, Rule("RuleObjectNameHasSpace").RuleReportGeneratedResult.RecordsAffected)
        Assert.AreEqual(1, Rule("RuleTableMissingPrimaryKey").RuleReportGeneratedResult.RecordsAffected)
        Assert.AreEqual(3, CInt(clsLocalDataHandling.GetScalarFromAccessDB("SELECT COUNT(*) FROM tblReport", CommandType.Text)))
        ' RecordAffected is compared as text through ToString, so the test holds whether the
        ' column comes back as a number or a string.
        Assert.AreEqual("1", clsLocalDataHandling.GetScalarFromAccessDB("SELECT RecordAffected FROM tblRule WHERE RuleID = 'RuleTableMissingPrimaryKey'", CommandType.Text).ToString())
        ' SetUp did not select this rule, so it must stay unprocessed; this shows the run skips
        ' unselected rules.
        Assert.IsFalse(Rule("RuleTableMissingTimestamp").IsProcessed)
        ' Only the two selected rules found anything, so exactly two display rows have Problems
        ' above zero.
        Assert.AreEqual(2, CYVETOGeneral.RuleCollection.RuleTableForDisplay.Select("Problems > 0").Length)
    End Sub

    ''' <summary>The rules page, sorted by a column header, describes the rule of the row clicked.</summary>
    <Test()> _
    Public Sub SortedRulesPageDescribesTheClickedRow()
        Dim page As Page05a1DatabaseOptimization = CType(WizardsTests.Startup("Page05a1DatabaseOptimization"), Page05a1DatabaseOptimization)
        Dim grid As DataGridView = CType(GetType(Page05a1DatabaseOptimization).GetProperty("dgvRule", WizardsTests.Members).GetValue(page, Nothing), DataGridView)
        Dim title As DataGridViewColumn = CType(GetType(Page05a1DatabaseOptimization).GetProperty("colRuleTitle", WizardsTests.Members).GetValue(page, Nothing), DataGridViewColumn)
        grid.Sort(title, System.ComponentModel.ListSortDirection.Descending)
        ' Clearing CurrentCell first makes the next assignment a real change, even if the sort
        ' already left row 0 current.
        grid.CurrentCell = Nothing
        grid.CurrentCell = grid.Rows(0).Cells(title.Index)

        Dim description As RichTextBox = CType(GetType(Page05a1DatabaseOptimization).GetProperty("txtDescription", WizardsTests.Members).GetValue(page, Nothing), RichTextBox)
        ' The expected prefix comes from the sorted first row's own title, so a description taken
        ' from the row's unsorted position would fail.
        StringAssert.StartsWith("Rule " & grid.Rows(0).Cells(title.Index).Value.ToString() & ":", description.Text)
    End Sub

    ''' <summary>The data set that the report form hands to the report: one rule's rows, or all of them.</summary>
    <Test()> _
    Public Sub ReportFormReportsTheRuleRowsAndReportAllEveryRow()
        ' Processing the selected rules first fills the report rows that GetReport reads.
        Assert.IsTrue(New RulesEngine().ProcessRules(True))
        Dim getReport As Reflection.MethodInfo = GetType(ReportForm).GetMethod("GetReport", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        Using form As New ReportForm
            ' A rule ID asks for that rule's rows only; String.Empty asks for every rule's rows.
            Dim one As DataTable = CType(getReport.Invoke(form, New Object() {"RuleTableMissingPrimaryKey"}), DataSet).Tables(0)
            Dim all As DataTable = CType(getReport.Invoke(form, New Object() {String.Empty}), DataSet).Tables(0)

            Assert.AreEqual(1, one.Rows.Count)
            Assert.AreEqual("Order Details", one.Rows(0)("Name"))
            ' In "No database" mode, the server-and-database column holds this notice instead of a
            ' server name.
            Assert.AreEqual("You are running on no Database mode.", one.Rows(0)(EConfigurationFields.ServerAndDatabaseName.ToString()))
            ' 3 rows, one per report row of the two selected rules (2 + 1).
            Assert.AreEqual(3, all.Rows.Count)
        End Using
    End Sub

    <Test()> _
    Public Sub ProcessAllJoinsTheScriptOfEachRuleWithProblems()
        ' The ntext rule is disabled in a copy that is not registered: its one row is the notice.
        Dim ntext As SQLAuditorRuleBase = Rule("RuleDatatypeNtextToText")
        ' The rule is selected on top of SetUp's two, so this run processes it as well.
        ntext.Selected = True
        Assert.IsTrue(New RulesEngine().ProcessRules(True))
        Assert.AreEqual(ERuleStatus.RedCross, ntext.Status)
        Dim spaces As SQLAuditorRuleBase = Rule("RuleObjectNameHasSpace")
        ' The status is forced to RedCross, the status of a rule with problems, whatever the run
        ' left there.
        spaces.Status = ERuleStatus.RedCross
        ' isCancelled starts True, so the assertion below shows that Start wrote False back
        ' through its ByRef argument.
        Dim isCancelled As Boolean = True

        ' The list order sets the script order: spaces opens the script and ntext closes it.
        Dim script As String = GenerateScriptProgressWorker.Start(New ArrayList(New Object() {spaces, ntext}), isCancelled)

        Assert.IsFalse(isCancelled)
        ' RuleIntID is padded to two digits, so 5 gives "Begin of rule 05".
        StringAssert.StartsWith("Print 'Begin of rule " & spaces.RuleIntID.ToString.PadLeft(2, "0"c), script)
        StringAssert.Contains("[Customer List]", script)
        StringAssert.Contains("[Order Details]", script)
        StringAssert.Contains("disabled in the unregistered version", script)
        StringAssert.Contains("Print 'End of rule " & ntext.RuleIntID.ToString.PadLeft(2, "0"c), script)
    End Sub

    ''' <summary>Two limitation links of the run-script notice, one after the other, each show their own rule.</summary>
    <Test()> _
    Public Sub EachLimitationLinkOfTheNoticeShowsItsOwnRule()
        Dim rules As New ArrayList
        For Each ruleID As String In New String() {"RuleObjectNameHasSpace", "RuleTableMissingPrimaryKey"}
            ' Each rule gets distinct text, so the two texts shown can be told apart and matched
            ' to their rows.
            Rule(ruleID).HTMLMessageWhyScriptCantAlwaysRun = "The script of " & ruleID & " cannot always run."
            rules.Add(Rule(ruleID))
        Next
        Dim taskForm As TaskForm = CType(WizardsTests.Startup("TaskForm"), TaskForm)
        Dim limitation As Reflection.PropertyInfo = GetType(PageQueryLimitation).GetProperty("txtScriptLimitation", WizardsTests.Members)
        Dim shown As New List(Of String)
        ' Each link shows the task form as a dialog; the timer notes the text shown and closes it.
        Dim closer As New Timer
        ' A WinForms Timer ticks every 100 ms by default. Stopping it on the first tick makes each
        ' Start give exactly one tick, which runs inside the task form's modal loop. Closing that
        ' form ends ShowDialog and lets the reflected click return.
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    shown.Add(CType(limitation.GetValue(PageQueryLimitation.SingleTonPage, Nothing), RichTextBox).Text)
                                    taskForm.Close()
                                End Sub

        Using notice As New RunScriptNoticeForm
            notice.SetSkippedRulesDataSource(rules)
            Dim more As DataGridViewColumn = CType(GetType(RunScriptNoticeForm).GetProperty("colMore", WizardsTests.Members).GetValue(notice, Nothing), DataGridViewColumn)
            For row As Integer = 0 To 1
                closer.Start()
                ' The handler is private, so it is invoked directly. Its sender is Nothing, and
                ' the event args name the More column and the row, as a click on that cell would.
                GetType(RunScriptNoticeForm).GetMethod("dgvSkippedRules_CellContentClick", WizardsTests.Members).Invoke(notice, New Object() {Nothing, New DataGridViewCellEventArgs(more.Index, row)})
            Next
        End Using

        ' The order matters: the second link must show the second rule, not repeat the first.
        CollectionAssert.AreEqual(New String() {"The script of RuleObjectNameHasSpace cannot always run.", "The script of RuleTableMissingPrimaryKey cannot always run."}, shown)
    End Sub

End Class

End Namespace
