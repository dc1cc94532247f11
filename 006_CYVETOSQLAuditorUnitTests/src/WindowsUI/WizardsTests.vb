Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Wizards
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.WindowsUI
Imports FuelAdvance.Components.Windows.Wizards
Imports System.Reflection

Namespace WindowsUITests

''' <summary>
''' The jobs of the Wizards menu, as their pages call them, over a copy of the local data file.
''' </summary>
<TestFixture()> _
Public Class WizardsTests
    Inherits DataFileFixture

    ''' <summary>The table list and first candidate column that the index wizard's pages 1 and 2 offer.</summary>
    Private Shared Function CandidateColumn(ByVal strategy As IndexStrategy, ByVal tableName As String) As String
        ' tables starts as Nothing and is filled through the argument of GetTableList; columns is
        ' filled the same way below.
        Dim tables As DataTable = Nothing
        strategy.GetTableList(tables)
        ' The strategy's own row filter narrows the list to the tables the wizard offers. The
        ' named table must come first, or the test fails before any column is read.
        tables.DefaultView.RowFilter = strategy.TableListRowFilter
        Assert.AreEqual(tableName, tables.DefaultView(0)("TableName"))
        Dim columns As DataTable = Nothing
        strategy.GetColumnList(columns, tableName)
        ' Candidate columns are sorted by ColumnName and the first is taken. If no column is a
        ' candidate, indexing (0) throws, which is why the clustered test widens its band first.
        Return columns.Select("IsCandidate = True", "ColumnName")(0)("ColumnName").ToString()
    End Function

    ''' <summary>
    ''' These are the options the script call receives: the PRIMARY filegroup, a fill factor of "0"
    ''' as text, and IsClustered True, which is what makes the script say PRIMARY KEY CLUSTERED.
    ''' </summary>
    Private Shared Function IndexSettings() As Hashtable
        Dim settings As New Hashtable
        settings.Add("FileGroup", "PRIMARY")
        settings.Add("FillFactor", "0")
        settings.Add("IsClustered", True)
        Return settings
    End Function

    ''' <summary>
    ''' One flag set covers public and non-public, static and instance members. It reaches the
    ''' Startup module's fields and methods as well as the private controls of pages and forms, and
    ''' it is Friend so RulesResultsTests can use it too.
    ''' </summary>
    Friend Const Members As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance

    ''' <summary>A page or form of the program's Startup module, made as the program makes them at start.</summary>
    Friend Shared Function Startup(ByVal name As String) As Object
        ' The data layer's connection string is pointed at the local data file on every call,
        ' before any page is made or returned.
        CYVETO.SQLAuditor.RAD.Common.CommonFactory.ConnectionString = CYVETOGeneral.gstrCnnStrAccessAuditorData
        Dim startupModule As Type = GetType(TaskForm).Assembly.GetType("CYVETO.SQLAuditor.WindowsUI.Startup")
        ' CreatePages runs only while the TaskForm field is still Nothing. Later calls reuse the
        ' same page objects, so state one test leaves on a page is seen by the next.
        If startupModule.GetField("TaskForm", Members).GetValue(Nothing) Is Nothing Then startupModule.GetMethod("CreatePages", Members).Invoke(Nothing, Nothing)
        ' name must match a field of Startup; if it does not, GetField returns Nothing and
        ' GetValue throws.
        Return startupModule.GetField(name, Members).GetValue(Nothing)
    End Function

    ''' <summary>Shows the page on the task form and presses its Next or Back button; returns the page shown then.</summary>
    Private Shared Function Press(ByVal page As WizardPage, ByVal button As String) As WizardPage
        Dim form As TaskForm = CType(Startup("TaskForm"), TaskForm)
        form.WizardHost.ActivePage = page
        ' The form is shown so the wizard buttons are visible, since PerformClick does nothing on
        ' a control that cannot be selected. It is hidden again afterwards.
        form.Show()
        If button = "Back" Then form.WizardHost.BackButton.PerformClick() Else form.WizardHost.NextButton.PerformClick()
        form.Hide()
        ' After the click, ActivePage is the page navigated to, or the same page if it refused to
        ' move.
        Return form.WizardHost.ActivePage
    End Function

    Private Shared Function ScriptShown() As String
        Dim analyzer As PageQueryAnalyzer = CType(Startup("PageQueryAnalyzer"), PageQueryAnalyzer)
        Return CType(GetType(PageQueryAnalyzer).GetProperty("txtScript", Members).GetValue(analyzer, Nothing), TextBox).Text
    End Function

    ''' <summary>The tasks page, reached with a web-link task remembered, then a task without a link chosen.</summary>
    <Test()> _
    Public Sub TasksPageReselectsTheRememberedTaskAndShowsEachTasksOwnDetails()
        Dim page As Page04JobSelection = CType(Startup("Page04JobSelection"), Page04JobSelection)
        ' LastSelectNodeText is Shared, so setting it acts as a task remembered from an earlier
        ' visit to the page.
        GetType(Page04JobSelection).GetField("LastSelectNodeText", Members).SetValue(Nothing, "SQL Auditor Rules")
        Assert.IsTrue(page.SetNextPage(New WizardButtonClickedEventArgs))
        Dim tree As TreeView = CType(GetType(Page04JobSelection).GetProperty("trvWizards", Members).GetValue(page, Nothing), TreeView)
        Assert.AreEqual("SQL Auditor Rules", tree.SelectedNode.Text)
        ' The remembered node is reselected and drawn blue, the colour of a web-link task.
        Assert.AreEqual(Color.Blue, tree.SelectedNode.ForeColor)

        ' The first child of the first root node is a task without a link, so its details label
        ' must come out empty.
        tree.SelectedNode = tree.Nodes(0).Nodes(0)
        Assert.AreEqual("Runs the selected rules over the schema and shows what each found.", page.Controls.Find("lblDescription", True)(0).Text)
        Assert.AreEqual(String.Empty, page.Controls.Find("lblDetails", True)(0).Text)
    End Sub

    ''' <summary>The main window's Rules menu, built before anything gave the data layer its connection, lists the data file's links.</summary>
    <Test()> _
    Public Sub MainWindowBuiltFirstListsTheDataFilesRuleLinks()
        ' The connection string is emptied so the main window is built before Startup has set it.
        ' Its Rules menu must still read the data file's links.
        CYVETO.SQLAuditor.RAD.Common.CommonFactory.ConnectionString = String.Empty
        Using form As New NewMainForm
            Dim rules As ToolStripMenuItem = CType(GetType(NewMainForm).GetProperty("mLink", Members).GetValue(form, Nothing), ToolStripMenuItem)
            Assert.AreEqual("SQL Auditor Rules", rules.DropDownItems(0).Text)
        End Using
    End Sub

    ''' <summary>The results page's Wizard button, for a rule whose title starts with its wizard's phrase and for the shipped last-modified rule.</summary>
    <Test()> _
    Public Sub ResultsPageOpensEachRulesOwnWizard()
        Dim page As Page05a2RulesResult = CType(Startup("Page05a2RulesResult"), Page05a2RulesResult)
        ' The title is changed to start with the primary key wizard's phrase, which is the case
        ' this pass checks.
        clsLocalDataHandling.GetRuleByName("RuleTableMissingPrimaryKey").RuleTitle = "Primary key on every table"
        Dim form As TaskForm = CType(Startup("TaskForm"), TaskForm)
        Dim shown As New List(Of Type)
        ' ExecuteWizard shows the task form modally. The tick records the active page's type, then
        ' sets DialogResult to Cancel, which ends the modal loop so the call returns.
        Dim closer As New Timer
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    shown.Add(form.WizardHost.ActivePage.GetType())
                                    form.DialogResult = DialogResult.Cancel
                                End Sub
        For Each ruleID As String In New String() {"RuleTableMissingPrimaryKey", "RuleTableMissingLastModified"}
            ' Each rule is set to RedCross, the status of a rule with problems, before its Wizard
            ' button press.
            clsLocalDataHandling.GetRuleByName(ruleID).Status = CYVETO.SQLAuditor.Common.ERuleStatus.RedCross
            closer.Start()
            GetType(Page05a2RulesResult).GetMethod("ExecuteWizard", Members).Invoke(page, New Object() {"Wizard", ruleID})
            ' The timer is stopped after each return, so no tick is left pending between the two
            ' rules.
            closer.Stop()
        Next
        ' The types are expected in rule order, so each rule must open its own wizard.
        CollectionAssert.AreEqual(New Type() {GetType(Page05c1PrimaryKey), GetType(Page05g1LastModified)}, shown)
    End Sub

    <Test()> _
    Public Sub PrimaryKeyWizardScriptsTheChosenColumn()
        ' The column is the first candidate that page 2 would offer for Order Details.
        Dim column As String = CandidateColumn(New PrimaryKeyStrategy, "Order Details")
        Dim rule As RuleTableMissingPrimaryKey = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingPrimaryKey"), RuleTableMissingPrimaryKey)
        Dim script As String = rule.ScriptGenerate("Order Details", column, IndexSettings())
        StringAssert.Contains("ALTER TABLE [dbo].[Order Details]", script)
        StringAssert.Contains("PRIMARY KEY CLUSTERED", script)
        StringAssert.Contains("[" & column & "]", script)
    End Sub

    ''' <summary>The shared script page, first for a key column of a table whose key is not clustered, then for the column that page 2 offers of a table without a key.</summary>
    <Test()> _
    Public Sub ClusteredIndexWizardScriptsEachPassForItsOwnTable()
        ' Every sample column is 100% unique, outside the default 10-40% band, so the user widens it.
        Dim strategy As New ClusteredIndexStrategy
        strategy.ClusteredExcandidateMax = 100
        Dim column As String = CandidateColumn(strategy, "Order Details")
        Dim page As Page05d3ClusteredIndexScript = CType(Startup("Page05d3ClusteredIndexScript"), Page05d3ClusteredIndexScript)
        Dim scripts As New List(Of String)
        ' There are two passes over the same page object. The first uses a table whose key is not
        ' clustered, with its key column; the second uses Order Details with the offered candidate
        ' column.
        For Each pass As String() In New String()() {New String() {"tblEmployeeTerritoriesHistory", "EmployeeID"}, New String() {"Order Details", column}}
            ' The private table and column fields are set directly, as the earlier wizard pages
            ' would set them.
            GetType(Page05d3ClusteredIndexScript).GetField("m_strTableName", Members).SetValue(page, pass(0))
            GetType(Page05d3ClusteredIndexScript).GetField("m_strColumnName", Members).SetValue(page, pass(1))
            Assert.IsTrue(page.SetNextPage(New WizardButtonClickedEventArgs))
            Assert.IsInstanceOf(Of PageQueryAnalyzer)(Press(page, "Next"))
            ' The script is read from the analyzer after each pass, because the next pass
            ' overwrites it.
            scripts.Add(ScriptShown())
        Next
        StringAssert.Contains("Recreating Primary Key as a Clustered Index", scripts(0))
        StringAssert.Contains("CLUSTERED INDEX", scripts(1))
        StringAssert.Contains("[Order Details]", scripts(1))
        StringAssert.Contains("[" & column & "]", scripts(1))
        ' The second script must not carry over the first pass's primary-key text, which shows
        ' that each pass is scripted for its own table only.
        StringAssert.DoesNotContain("Primary Key", scripts(1))
    End Sub

    <Test()> _
    Public Sub TimestampWizardScriptsTablesWithoutTimestamp()
        Dim tables As DataTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.GetTablesWithoutTimestampColumn()
        ' The sample has 3 tables without a timestamp column.
        Assert.AreEqual(3, tables.Rows.Count)
        Dim rule As RuleTableMissingTimestamp = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingTimestamp"), RuleTableMissingTimestamp)
        Dim script As String = rule.GenerateScriptTimeStamp(String.Empty)
        StringAssert.Contains("ALTER TABLE [Orders]", script)
        ' The script covers Orders but not tblCustomers.
        StringAssert.DoesNotContain("[tblCustomers]", script)
    End Sub

    <Test()> _
    Public Sub RelationshipsWizardScriptsEveryRelationshipWithTheChosenOptions()
        ' Besides both relationship names, the only option asserted is ON UPDATE CASCADE, which
        ' comes from "Update" and the four change settings.
        Dim script As String = RuleRelationshipCheck.GenerateScriptRelationshipsChange("Relationships", "Update", "", True, _
            PropertyChangeType.SetFalse, PropertyChangeType.SetTrue, PropertyChangeType.SetTrue, PropertyChangeType.SetFalse)
        StringAssert.Contains("fk_Orders_tblCustomers", script)
        StringAssert.Contains("fk_OrderDetails_Orders", script)
        StringAssert.Contains("ON UPDATE CASCADE", script)
    End Sub

    ''' <summary>With the sample's two foreign keys removed, step 2 ticks both columns and step 3, the relationships page, scripts them.</summary>
    <Test()> _
    Public Sub ForeignKeyWizardScriptsTheTickedColumnsThroughTheRelationshipsPage()
        ' No server is here, so step 3 reads no server version only in "No database" mode.
        CYVETO.SQLAuditor.Common.Configuration.IsNoDatabaseSelected = True
        Using cnn As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
            cnn.Open()
            ' Deleting every row of schemaKeys in the local data file removes the sample's two
            ' foreign keys, so step 2 finds both columns without a relationship.
            Dim cmd As New OleDb.OleDbCommand("DELETE FROM [schemaKeys]", cnn)
            cmd.ExecuteNonQuery()
        End Using
        Dim intro As WizardPage = CType(Startup("Page05f1ForeignKeyIntro"), WizardPage)
        ' Next and then Back must return the intro page object itself, not a copy.
        Assert.AreSame(intro, Press(Press(intro, "Next"), "Back"))
        Dim columns As WizardPage = Press(intro, "Next")
        Assert.IsInstanceOf(Of Page05f2ForeignKeyColumn)(columns)
        Dim options As WizardPage = Press(columns, "Next")
        Assert.IsInstanceOf(Of Page05b1Relationships)(options)
        Assert.IsInstanceOf(Of PageQueryAnalyzer)(Press(options, "Next"))

        Dim script As String = ScriptShown()
        StringAssert.Contains("Run this script to add relationships", script)
        ' Constraint names follow the FK_table_column_referencedtable_referencedcolumn pattern, so
        ' Orders.CustomerID referencing tblCustomers.CustomerID gives
        ' FK_Orders_CustomerID_tblCustomers_CustomerID.
        StringAssert.Contains("[FK_Orders_CustomerID_tblCustomers_CustomerID] FOREIGN KEY", script)
        StringAssert.Contains("[FK_Order Details_OrderID_Orders_OrderID] FOREIGN KEY", script)
        StringAssert.Contains(") REFERENCES [dbo].[Orders]", script)
    End Sub

    <Test()> _
    Public Sub LastModifiedWizardScriptsTablesWithoutTheColumn()
        Dim rule As RuleTableMissingLastModified = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingLastModified"), RuleTableMissingLastModified)
        ' The new column takes the chosen name, DateUpdated, while its default constraint is still
        ' named DF_table_LastModified.
        rule.LastModifiedColumnName = "DateUpdated"
        Dim script As String = rule.GenerateScriptLastModified(String.Empty, True)
        StringAssert.Contains("ADD [DateUpdated] DateTime NOT NULL CONSTRAINT [DF_Orders_LastModified]", script)
        ' tblCustomers is left out of the script.
        StringAssert.DoesNotContain("DF_tblCustomers_LastModified", script)
        ' The script is upper-cased, so the trigger check holds whatever case the script uses.
        StringAssert.Contains("TRIGGER", script.ToUpper())
    End Sub

End Class

End Namespace
