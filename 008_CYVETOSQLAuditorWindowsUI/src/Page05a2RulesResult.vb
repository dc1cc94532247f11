' Shows the results of a rule-checking run as a grid of rules, and lets the user open reports,
' option dialogs, reason links, wizards or generated scripts for them. Loading runs through
' SetNextPage into Next_Init, which filters and sorts the shared rule table, fills the summary
' captions, binds the grid, copies each row's status back into its rule object and turns the
' "process all" menu on or off. Grid events then add icons and tooltips, and each change of
' current row refreshes the action buttons through SetButtonState. Single-rule actions go through
' ExecuteWizard and batch actions through ProcessScriptsForAllRule; both end in
' GotoQueryAnalyzerPage, which shows the task form modally and refreshes the schema when it
' returns Yes. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive.
Option Compare Text

Imports CYVETO.Framework.WindowsUI
Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules

Public Class Page05a2RulesResult
    Inherits CYVETO.SQLAuditor.WindowsUI.MainContentWizardPage


#Region "Declaration"
    Private Const cintCOLUMN_RULEID = 0
    Private Const cintCOLUMN_RULESTATUS = 1
    Private Const cintCOLUMN_RULETITLE = 3
    Private Const cintCOLUMN_RULECATEGORY = 2
    Private Const cintCOLUMN_RULEPROBLEMS = 4
    Private Const cintCOLUMN_RULEWIZARD = 5

    Private _title As String = "Results"
    Private _description As String = "Below is a summary of the Rule Violations in your database," _
                                    & Environment.NewLine & "'Report' will preview a list of each of the Rule Violations."

    ''' <summary>
    ''' Names of columns in the rule table; SortOrderColumnName is the key that Next_Init sorts the
    ''' displayed rows by.
    ''' </summary>
    Private SortOrderColumnName As String = "SortOrder"
    Private RuleTitleColumnName As String = "Title"
    Private ReasonURLColumnName As String = "ReasonURL"
    Private CategoryNameColumnName As String = "CategoryName"
    Private StatusColumnName As String = "Status"
    Private ProblemsColumnName As String = "Problems"
    Private WizardDescriptionColumnName As String = "WizardDescription"
    Private DescriptionColumnName As String = "Description"
    Private RuleIdColumnName As String = "RuleId"
    Private WizardTypeNameForInformation As String = "information"
    Private WizardTypeNameForScript As String = "sql"
    Private WizardTypeNameForWizard As String = "wizard"

    ''' <summary>
    ''' Grid column names, used to reach cells by name rather than by position, for example the rule
    ''' id cell in the button handlers and the reason URL in the link and tooltip code.
    ''' </summary>
    Private DataGridViewColumnNameForRuleId As String = "colRuleId"
    Private DataGridViewColumnNameForWizardDescription As String = "colWizard"
    Private DataGridViewColumnNameForProblems As String = "colProblems"
    Private DataGridViewColumnNameForReasonURL As String = "colReasonURL"
    Private DataGridViewColumnNameForImageStatus As String = "colStatus"
    Private DataGridViewColumnNameForMore As String = "colMore"
    Private DataGridViewColumnNameForDescription As String = "colDescription"
#End Region

#Region "Constructor"
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Call Init()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub Init()
        Me.Title = _title
        Me.Description = _description
        Me.Resizable = True
        Me.ResizeRedraw = True
        Me.statusControlState.StatusIconAlign = VerticalAlignment.Bottom

    End Sub

    ''' <summary>
    ''' Reads the display table and the processed totals from the shared rule collection, binds
    ''' them, then syncs rule state from the grid. It always returns True.
    ''' </summary>
    Friend Function Next_Init() As Boolean
        Dim rulesResults As Business.CYVETOGeneral.RuleCheckingResults
        Dim RulesTable As Business.QryRulesAll.qryRulesAllDataTable = Business.CYVETOGeneral.RuleCollection.RuleTableForDisplay
        rulesResults = Business.CYVETOGeneral.RuleCollection.RuleProcessedResult
        'Suppressed the records which are disabled so that they are not shown to the user 
        'If the user explicitly disable the rules then it is assumed that they do not want to see it in the result screen nor do they want to fix it.
        'By suppressing it from the result screen, the user interface will get less complicated from disabled rules and the user will focus on the required rules only

        'Enable or disable "Process All Rules" menu item according to if the exist script can be processed
        Dim dv As DataView = RulesTable.DefaultView
        ' Only rows whose Status is below 3 are shown, so a status of 3 drops out of the grid, and
        ' of the status tooltips only the values 0 and 2 are used.
        dv.RowFilter = "Status<3"
        dv.Sort = Me.SortOrderColumnName
        ' The captions come from the run totals, not from the filtered view, so the counts include
        ' rules that the filter hides.
        SetStateCaption(rulesResults)
        Dim scriptsCount As Integer = 0
        CreateResultDataGridView(dv)
        ' Each rule object takes its status from the bound grid cell, and a rule counts as
        ' script-ready when it runs a script, needs no schema refresh and is a red cross. For
        ' example, three red-cross script rules, one of which needs a refresh, give a count of 2
        ' and the menu is enabled. Cells are indexed by each column's DisplayIndex, so these
        ' lookups assume display order equals column order.
        For indexOfDGV As Integer = 0 To dgvResult.Rows.Count - 1
            Dim strRuleID As String = dgvResult.Rows(indexOfDGV).Cells(Me.colRuleID.DisplayIndex).Value.ToString
            Dim currentRule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(strRuleID)
            currentRule.Status = CType(dgvResult.Rows(indexOfDGV).Cells(Me.colStatus.DisplayIndex).Value, ERuleStatus)
            If currentRule.IsRunScript AndAlso currentRule.NeedToRefreshSchemaBeforeGenerateScript = False AndAlso currentRule.Status = ERuleStatus.RedCross Then
                scriptsCount += 1
            End If
        Next
        Startup.StartupForm.SetProcessAllRuleMenuEnabled(scriptsCount > 0)
        ' This is the end page of its flow, so Next stays disabled; OnNextClicked is also
        ' overridden to do nothing.
        Me.NextButtonState.Enabled = False
        Return True

    End Function

    Private Sub SetStateCaption(ByVal result As Business.CYVETOGeneral.RuleCheckingResults)
        ' Pads the one-space string to six characters, so every caption starts with six spaces
        ' before its count.
        Dim paddingString As String = " ".PadLeft(6, " ")
        Me.lblGood.Text = String.Format("{0}{1} Good", paddingString, result.GoodNumber)
        ' The plural "s" is added only above 1, so both 0 and 1 give "Problem", e.g. "0 Problem",
        ' "1 Problem", "2 Problems".
        Me.lblProblems.Text = String.Format("{0}{1} Problem{2}", paddingString, result.ProblemsNumber, IIf(result.ProblemsNumber > 1, "s", ""))
        Me.lblSkipped.Text = String.Format("{0}{1} Disabled", paddingString, result.NotSelectedNumber)
        Me.lblGood.Enabled = result.GoodNumber > 0
        Me.lblProblems.Enabled = result.ProblemsNumber > 0
        Me.lblSkipped.Enabled = result.NotSelectedNumber > 0

        ' Problems take priority over skipped rules, which take priority over the pass state. For
        ' example, 0 problems and 2 skipped gives "2 rules was skipped ..." with the Skipped
        ' state. The Disabled label counts NotSelectedNumber, while this message counts
        ' SkippedNumber.
        If result.ProblemsNumber > 0 Then
            Me.statusControlState.StatusMessage = "Your database needs cleaning up, action all the red crosses."
            Me.statusControlState.State = StatusControlStates.Error
        ElseIf result.SkippedNumber > 0 Then
            Me.statusControlState.StatusMessage = String.Format("{0} rule{1} was skipped as per dialog, strong recommend you check the rule{1} again.", result.SkippedNumber, CStr(IIf(result.SkippedNumber > 1, "s", "")))
            Me.statusControlState.State = StatusControlStates.Skipped
        Else
            Me.statusControlState.StatusMessage = "WOW all green ticks! Your database is healthy, no action required."
            Me.statusControlState.State = StatusControlStates.Pass
        End If

        ' Both report buttons depend on the overall problem count here; SetButtonState later sets
        ' btnReport again for each selected rule.
        Me.btnReportAll.Enabled = result.ProblemsNumber > 0
        Me.btnReport.Enabled = result.ProblemsNumber > 0
    End Sub


    ''' <summary>
    ''' With AutoGenerateColumns off, only the designer's columns appear. Setting the DataSource
    ''' raises DataBindingComplete, which fills in the tooltips, before the loop below runs.
    ''' </summary>
    Private Sub CreateResultDataGridView(ByVal dv As DataView)
        Me.dgvResult.AutoGenerateColumns = False
        Me.dgvResult.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.dgvResult.DataSource = dv
        Dim idOfSelectedRule As String = Startup.Page05a1DatabaseOptimization.SelectedRuleId

        ' Preselects the row whose rule id matches the one chosen on the optimization page,
        ' stopping at the first match; if none matches, nothing is selected.
        For Each row As DataGridViewRow In dgvResult.Rows
            If row.Cells(Me.colRuleID.DisplayIndex).Value.ToString = idOfSelectedRule Then
                row.Selected = True
                Exit For
            End If
        Next

    End Sub

    Private Sub dgvResult_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvResult.CellFormatting
        ' A status from 0 to 3 is replaced by the image at that index in the image list; any other
        ' value is left as it is.
        If e.ColumnIndex = Me.colStatus.DisplayIndex Then
            Dim value As Integer = CInt(Me.dgvResult.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Dim isValidValue As Boolean = (value >= 0 AndAlso value <= 3)
            If isValidValue Then
                e.Value = newimglstStatus.Images(value)
            End If
        End If
        ' The action icon follows the rule's result type. Any other type leaves the cell value
        ' unchanged, and the rule is looked up again on every format of the cell.
        If e.ColumnIndex = Me.colScriptIcon.DisplayIndex Then
            Dim rule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(Me.dgvResult.Rows(e.RowIndex).Cells(Me.colRuleID.DisplayIndex).Value.ToString)
            If rule.GeneratedResultType = EGeneratedRuleResult.Information Then
                e.Value = My.Resources.SQLAuditorMessageResource.SqlInformation
            ElseIf rule.GeneratedResultType = EGeneratedRuleResult.Script Then

                e.Value = My.Resources.SQLAuditorMessageResource.ScriptIcon
            ElseIf rule.GeneratedResultType = EGeneratedRuleResult.Wizard Then
                e.Value = My.Resources.SQLAuditorMessageResource.table_sql_run
            End If
        End If
    End Sub

    Private Sub dgvResult_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvResult.CellContentClick
        ' A negative row index means the header was clicked, so there is no row to act on.
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = Me.colOption.Index Then
            ' An empty Option cell means the rule has no options; otherwise the options dialog is
            ' opened with the row's sort order value.
            If Not Me.dgvResult.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString = String.Empty Then
                NewOptionsForm.ShowOptions(CInt(Me.dgvResult.Rows(e.RowIndex).Cells(Me.colSortOrder.DisplayIndex).Value))
            End If
        ElseIf Me.dgvResult.Columns(e.ColumnIndex).Name = DataGridViewColumnNameForMore Then
            ' Process.Start hands the reason URL to the shell, which opens it with the associated
            ' program.
            Process.Start(dgvResult.Rows(e.RowIndex).Cells(DataGridViewColumnNameForReasonURL).Value.ToString)
        End If
    End Sub


    ''' <summary>
    ''' Runs on every change of current row. Report needs at least one affected record. Each action
    ''' button also needs a processed rule of the matching result type, so at most one of
    ''' Information, Script and Wizard is enabled at a time. The context menu copies these states
    ''' when it opens.
    ''' </summary>
    Private Sub SetButtonState(ByVal ruleID As String)
        Dim rule As SQLAuditorRuleBase = Business.CYVETOGeneral.RuleCollection.GetRule(ruleID)
        Dim intNumberOfProblems As Integer = rule.RuleReportGeneratedResult.RecordsAffected
        Me.btnReport.Enabled = intNumberOfProblems > 0
        Me.btnInfomation.Enabled = rule.IsProcessed AndAlso rule.GeneratedResultType = Common.EGeneratedRuleResult.Information AndAlso intNumberOfProblems > 0
        Me.btnScript.Enabled = rule.IsProcessed AndAlso rule.GeneratedResultType = Common.EGeneratedRuleResult.Script AndAlso intNumberOfProblems > 0
        Me.btnWizard.Enabled = rule.IsProcessed AndAlso rule.GeneratedResultType = Common.EGeneratedRuleResult.Wizard AndAlso intNumberOfProblems > 0
        Me.txtDescription.Text = String.Format("Rule {0}:{1}{2}", rule.RuleTitle, Environment.NewLine, rule.RuleDescription)
    End Sub

    Private Sub MakeReport(ByVal strRuleID As String)

        ' The Finally block puts the default cursor back even when loading or showing the report
        ' throws.
        Try
            Business.CYVETOSound.playSound(Business.CYVETOGeneral.SoundType.OKNextButtonClicked)
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Creates the shared collection on first use so the indexer below has something to
            ' read from.
            If Business.CYVETOGeneral.RuleCollection Is Nothing Then Business.CYVETOGeneral.RuleCollection = New Business.Rules.SQLAuditorRuleCollection
            Dim rule As IRule = Business.CYVETOGeneral.RuleCollection(strRuleID)

            Dim form As New ReportForm
            form.ShowInTaskbar = False
            form.RuleID = rule.RuleID
            form.ShowDialog(Me)
        Finally
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared flag that marks wizard use as coming from this page, then acts only when the
    ''' rule is a red cross; for any other status, only the flag and the sound happen.
    ''' </summary>
    Private Sub ExecuteWizard(ByVal strWizard As String, ByVal strRuleID As String)
        Business.CYVETOGeneral.gWizardFromPageRulesResult = True

        Business.CYVETOSound.playSound(Business.CYVETOGeneral.SoundType.OKNextButtonClicked)
        Dim rule As SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(strRuleID)
        Dim startTime As Date

        If rule.Status = ERuleStatus.RedCross Then
            'Resolved: when user clicks on 'Script' button after he has clicked 'Next' button some where else in the program, it gives following error - 'Securable class 'LOGIN' not supported in this version of the SQL Server.'
            Business.CYVETOGeneral.SQLServerCurr.Databases.Current.ResetObjectNameCollection()

            ' Information and Script rules both open the query page. When the rule has a message
            ' saying why its script can't always run, an empty script is passed and
            ' GotoQueryAnalyzerPage shows the limitation page for the rule instead.
            If rule.GeneratedResultType = EGeneratedRuleResult.Information OrElse rule.GeneratedResultType = EGeneratedRuleResult.Script Then
                startTime = Date.Now
                GotoQueryAnalyzerPage(IIf(rule.HTMLMessageWhyScriptCantAlwaysRun = String.Empty, rule.ScriptGenerate, String.Empty).ToString, rule.IsRunScript, startTime, rule)
            Else
                ' Wizard-type rules choose their wizard from words in the rule title.
                NewStartWizard(rule.RuleTitle)
            End If


        End If
    End Sub

    Private Sub NewStartWizard(ByVal rule As String)
        ' A title matching none of the three phrases opens the clustered index wizard.
        If rule.ToLower.IndexOf("timestamp column") >= 0 Then
            Startup.Page04JobSelection.StartWizard(Startup.Page05e1Timestamp)
        ElseIf rule.ToLower.IndexOf("lastmodified column") >= 0 Then
            Startup.Page04JobSelection.StartWizard(Startup.Page05g1LastModified)
        ElseIf rule.ToLower.IndexOf("primary key") >= 0 Then
            Startup.Page04JobSelection.StartWizard(Startup.Page05c1PrimaryKey)
        Else
            Startup.Page04JobSelection.StartWizard(Startup.Page05d1ClusteredIndex)
        End If

    End Sub

    ''' <summary>
    ''' Like MakeReport, but no RuleID is set on the form and the cursor is not changed.
    ''' </summary>
    Private Sub btnReportAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportAll.Click
        Business.CYVETOSound.playSound(Business.CYVETOGeneral.SoundType.OKNextButtonClicked)
        If Business.CYVETOGeneral.RuleCollection Is Nothing Then Business.CYVETOGeneral.RuleCollection = New Business.Rules.SQLAuditorRuleCollection
        Dim form As New ReportForm

        form.ShowInTaskbar = False
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The page is loaded through this override; whatever Next_Init returns is passed back.
    ''' </summary>
    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

#Region "KT_SQLAUDITOR-1: Provide ability to 'Action All' valid scripts at once"
    ''' <summary>
    ''' Its signature fits an EventHandler, so a menu item can call it. It collects red-cross Script
    ''' rules and splits them into those ready to run and those that can't run unattended, asks the
    ''' user to confirm, then generates one combined script.
    ''' </summary>
    Public Sub ProcessScriptsForAllRule(ByVal sender As Object, ByVal e As EventArgs)
        Business.CYVETOGeneral.gWizardFromPageRulesResult = True
        Dim startTime As DateTime = Date.Now
        Dim rulesForProcess As New ArrayList
        Dim rulesCantRunScript As New ArrayList
        For indexOfDGV As Integer = 0 To dgvResult.Rows.Count - 1
            Dim strRuleID As String = dgvResult.Rows(indexOfDGV).Cells(Me.colRuleID.DisplayIndex).Value.ToString
            Dim currentRule As SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(strRuleID)
            ' Status is copied from the grid, as in Next_Init, before the rule is tested.
            currentRule.Status = CType(dgvResult.Rows(indexOfDGV).Cells(Me.colStatus.DisplayIndex).Value, ERuleStatus)
            If currentRule.GeneratedResultType = EGeneratedRuleResult.Script AndAlso currentRule.Status = ERuleStatus.RedCross Then
                ' This parses as (Trim = String.Empty) = False, which is true when the trimmed
                ' message is not blank. For example, a message of "   " trims to empty, so that
                ' rule is not blocked by this test.
                If currentRule.NeedToRefreshSchemaBeforeGenerateScript OrElse currentRule.HTMLMessageWhyScriptCantAlwaysRun.Trim = String.Empty = False Then
                    rulesCantRunScript.Add(currentRule)
                ElseIf currentRule.Status = ERuleStatus.RedCross Then
                    rulesForProcess.Add(currentRule)
                End If
            End If
        Next
        ' When neither list has any rules, nothing is shown and nothing runs.
        If rulesForProcess.Count > 0 OrElse rulesCantRunScript.Count > 0 Then

            ' Starts as Cancel, so any path that doesn't end in Yes skips processing.
            Dim resultOfWarning As DialogResult = DialogResult.Cancel
            If rulesCantRunScript.Count > 0 Then

                ' The notice form is given the blocked rules and the count of ready ones. On Yes,
                ' whatever rules it returns in AppendRulesToProcess join the batch.
                Dim frm As New RunScriptNoticeForm

                frm.GenericRuleNumber = rulesForProcess.Count
                frm.SetSkippedRulesDataSource(rulesCantRunScript)
                resultOfWarning = frm.ShowDialog(Me.ParentForm)
                If resultOfWarning = DialogResult.Yes Then
                    For Each rule As SQLAuditorRuleBase In frm.AppendRulesToProcess
                        rulesForProcess.Add(rule)
                    Next
                End If


            Else
                Dim warningMessage As String
                ' With no blocked rules, a plain Yes/No warning shows how many rules will be
                ' processed.
                warningMessage = String.Format(My.Resources.SQLAuditorMessageResource.ConfirmMessageFormatForProcessAllRules, rulesForProcess.Count, Environment.NewLine)
                resultOfWarning = SqlAuditorMessageBox.WaringYesNo(warningMessage)

            End If
            If resultOfWarning = DialogResult.Yes Then

                ' Generation goes ahead only if the worker leaves isCancel as False.
                Dim isCancel As Boolean = True
                Business.CYVETOGeneral.SQLServerCurr.Databases.Current.ResetObjectNameCollection()


                Dim allScript As String = GenerateScriptProgressWorker.Start(rulesForProcess, isCancel)
                If isCancel = False Then
                    ' Puts a header with the rule count in front of the combined script, and
                    ' passes no rule so that the query analyzer branch is taken. The time taken is
                    ' measured from startTime, which was set before the dialogs, so it includes
                    ' the time spent confirming.
                    GotoQueryAnalyzerPage(String.Format(My.Resources.SQLAuditorMessageResource.PrefixMessageFormatForAllScripts, rulesForProcess.Count, Environment.NewLine) & allScript, True, startTime)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' With no rule, or a rule whose can't-run message is empty, the script goes to the query
    ''' analyzer page with Back disabled. Otherwise the limitation page is built for that rule and
    ''' made active. Both branches record the elapsed time since start and then show the task form
    ''' modally.
    ''' </summary>
    Private Sub GotoQueryAnalyzerPage(ByVal script As String, ByVal isScript As Boolean, ByVal start As DateTime, Optional ByVal rule As Business.Rules.SQLAuditorRuleBase = Nothing)

        If rule Is Nothing OrElse rule.HTMLMessageWhyScriptCantAlwaysRun = String.Empty Then

            Startup.PageQueryAnalyzer.SetQueryAnalysisNextPage(Startup.TaskForm.WizardHost, script, isScript, isScript)
            Startup.PageQueryAnalyzer.SetLastPage(Nothing)
            Startup.PageQueryAnalyzer.BackButtonState.Enabled = False
            Startup.PageQueryAnalyzer.AddTimeTaken(DateTime.Now.Subtract(start))
            Startup.PageQueryAnalyzer.SetTimeTakenCaption()
        Else
            PageQueryLimitation.CreateSingleTon(rule)
            Startup.TaskForm.WizardHost.ActivePage = PageQueryLimitation.SingleTonPage
            PageQueryLimitation.SingleTonPage.AddTimeTaken(DateTime.Now.Subtract(start))
            PageQueryLimitation.SingleTonPage.SetTimeTakenCaption()

        End If
        ' The schema is refreshed only when the task form closes with Yes.
        If Startup.TaskForm.ShowDialog(Startup.StartupForm) = DialogResult.Yes Then
            Startup.Page04JobSelection.RefreshSchema()
        End If
    End Sub


#End Region


    ''' <summary>
    ''' The empty override means the base Next handling never runs from this page.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)


    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Set after the base call, so Back always goes to the optimization page whatever target
        ' the base set.
        e.TargetPage = Startup.Page05a1DatabaseOptimization
    End Sub

    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()
        If Me.dgvResult.Rows.Count > 0 Then
            ' Moving to the first cell can raise CurrentCellChanged, which refreshes the button
            ' states for that rule.
            Me.dgvResult.CurrentCell = Me.dgvResult.Rows(0).Cells(0)

            Me.dgvResult.Select()
        End If

    End Sub

    Protected Overrides Sub Page_Leave(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.Page_Leave(sender, e)
        ' Stops the batch menu from staying on once this page is left.
        Startup.StartupForm.SetProcessAllRuleMenuEnabled(False)
        If Not Me.dgvResult.CurrentRow Is Nothing Then
            ' Subscribers receive the current row's rule id as the sender and the page's cancel
            ' arguments as the event args.
            RaiseEvent AfterCurrentCellChanged(Me.dgvResult.CurrentRow.Cells(Me.colRuleID.Name).Value, e)
        End If
    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        If Not Me.dgvResult.CurrentRow Is Nothing Then
            Dim ruleId As String = Me.dgvResult.CurrentRow.Cells(DataGridViewColumnNameForRuleId).Value.ToString
            MakeReport(ruleId)
        End If

    End Sub

    ''' <summary>
    ''' One handler serves the three action buttons and their three menu items. The exact type check
    ''' takes the caption from a Button or a ToolStripMenuItem and removes the mnemonic marker, so
    ''' "&amp;Script" becomes "Script" in the warning.
    ''' </summary>
    Private Sub ToolStripMenuItemInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWizard.Click, ToolStripMenuItemInformation.Click, ToolStripMenuItemSQL.Click, btnScript.Click, btnWizard.Click, btnInfomation.Click
        If Common.Configuration.IsNoDatabaseSelected Then
            Dim menuName As String = String.Empty
            If sender.GetType Is GetType(System.Windows.Forms.Button) Then menuName = CType(sender, System.Windows.Forms.Button).Text.Replace("&", "")
            If sender.GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then menuName = CType(sender, System.Windows.Forms.ToolStripMenuItem).Text.Replace("&", "")
            Business.SqlAuditorMessageBox.Warning(String.Format("You can't run '{0}' as you are using No Database Mode which is for browsing application only.", menuName))
        ElseIf Not Me.dgvResult.CurrentRow Is Nothing Then
            ' The row's rule id picks the rule; ExecuteWizard then chooses the action from that
            ' rule's result type.
            ExecuteWizard(Me.dgvResult.CurrentRow.Cells(DataGridViewColumnNameForWizardDescription).Value.ToString, Me.dgvResult.CurrentRow.Cells(DataGridViewColumnNameForRuleId).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Runs once the menu is open. The action items copy the button states that SetButtonState set,
    ''' and Copy needs at least one selected cell.
    ''' </summary>
    Private Sub ContextMenuExecute_Opening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuExecute.Opened
        Me.ToolStripMenuItemCopy.Enabled = dgvResult.GetCellCount(DataGridViewElementStates.Selected) > 0
        Me.ToolStripMenuItemInformation.Enabled = Me.btnInfomation.Enabled
        Me.ToolStripMenuItemSQL.Enabled = Me.btnScript.Enabled
        Me.ToolStripMenuItemWizard.Enabled = Me.btnWizard.Enabled
    End Sub

    Private Sub dgvResult_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvResult.CurrentCellChanged
        If Not Me.dgvResult.CurrentRow Is Nothing Then
            SetButtonState(Me.dgvResult.CurrentRow.Cells(DataGridViewColumnNameForRuleId).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Runs after each binding and sets the static tooltips: the reason URL on More, the
    ''' description wrapped at 60 characters, and a status tooltip.
    ''' </summary>
    Private Sub dgvResult_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvResult.DataBindingComplete

        For indexForDataGridView As Integer = 0 To dgvResult.Rows.Count - 1
            Dim rule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colRuleID.DisplayIndex).Value.ToString)


            Me.dgvResult.Rows(indexForDataGridView).Cells(DataGridViewColumnNameForMore).ToolTipText = Me.dgvResult.Rows(indexForDataGridView).Cells(DataGridViewColumnNameForReasonURL).Value.ToString

            Me.dgvResult.Rows(indexForDataGridView).Cells(DataGridViewColumnNameForDescription).ToolTipText = CYVETO.SQLAuditor.Common.StringHelper.FormattingStringForToolTipText(Me.dgvResult.Rows(indexForDataGridView).Cells(DataGridViewColumnNameForDescription).Value.ToString, 60, True)

            ' Status 2 shows the rule's report summary, and status 0 shows a problem count, e.g. 1
            ' gives "Found 1 problem" and 3 gives "Found 3 problems".
            If CInt(Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colStatus.Index).Value) = 2 Then
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colStatus.Index).ToolTipText = rule.RuleReportGeneratedResult.Summary
            ElseIf CInt(Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colStatus.Index).Value) = 0 Then
                Dim intNumberOfProblems As Integer
                intNumberOfProblems = rule.RuleReportGeneratedResult.RecordsAffected
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colStatus.Index).ToolTipText = String.Format("Found {0} problem{1}", intNumberOfProblems, IIf(intNumberOfProblems > 1, "s", String.Empty))
            End If
            If rule.GeneratedResultType = CYVETO.SQLAuditor.Common.EGeneratedRuleResult.Information Then
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colScriptIcon.DisplayIndex).ToolTipText = "Information"
            ElseIf rule.GeneratedResultType = CYVETO.SQLAuditor.Common.EGeneratedRuleResult.Script Then
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colScriptIcon.DisplayIndex).ToolTipText = "SQL Script"
            ElseIf rule.GeneratedResultType = CYVETO.SQLAuditor.Common.EGeneratedRuleResult.Wizard Then
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colScriptIcon.DisplayIndex).ToolTipText = "Run Wizard"
            Else
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colScriptIcon.DisplayIndex).ToolTipText = String.Empty
            End If

            ' Only rules with a non-empty Option cell get the "Configure Options" hint.
            If Not Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colOption.Name).Value.ToString = String.Empty Then
                Me.dgvResult.Rows(indexForDataGridView).Cells(Me.colOption.Index).ToolTipText = "Configure Options"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds tooltips on demand for the description and script limitation columns; rows below zero
    ''' are headers and are skipped.
    ''' </summary>
    Private Sub dgvResult_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles dgvResult.CellToolTipTextNeeded
        If e.RowIndex < 0 Then
            Return
        End If

        If e.ColumnIndex = Me.colDescription.DisplayIndex Then
            e.ToolTipText = CYVETO.SQLAuditor.Common.StringHelper.FormattingStringForToolTipText(Me.dgvResult.Rows(e.RowIndex).Cells(DataGridViewColumnNameForDescription).Value.ToString, 60, False, True)
        ElseIf e.ColumnIndex = Me.colScriptLimitation.Index Then
            Dim rule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase
            rule = Business.clsLocalDataHandling.GetRuleByName(Me.dgvResult.Rows(e.RowIndex).Cells(Me.colRuleID.DisplayIndex).Value.ToString)
            ' A pending schema refresh outranks the can't-always-run note, and a rule with neither
            ' gets no tooltip.
            If rule.NeedToRefreshSchemaBeforeGenerateScript Then
                e.ToolTipText = CYVETO.SQLAuditor.Common.StringHelper.FormattingStringForToolTipText(rule.NeedToRefreshSchemaString, 60, False, True)
            ElseIf rule.HTMLMessageWhyScriptCantAlwaysRun <> String.Empty Then
                e.ToolTipText = CYVETO.SQLAuditor.Common.StringHelper.FormattingStringForToolTipText("This script can't always run. Click 'Script' button for more information.", 60, False, True)
            Else
                e.ToolTipText = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised from Page_Leave with the current rule id as the sender.
    ''' </summary>
    Public Event AfterCurrentCellChanged As EventHandler

    ''' <summary>
    ''' Exactly one of the status panel and the description box is visible: checking the box shows
    ''' the description.
    ''' </summary>
    Private Sub chkShowDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDetails.CheckedChanged
        Me.statusControlState.Visible = Not chkShowDetails.Checked
        Me.txtDescription.Visible = Not Me.statusControlState.Visible
    End Sub

    Private Sub ToolStripMenuItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCopy.Click
        ' The copied text comes from the current row's rule even when other cells are selected,
        ' and it has five lines: category, title, reason URL, description and last process time.
        If Me.dgvResult.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                Dim rule As CYVETO.SQLAuditor.Business.Rules.SQLAuditorRuleBase = Business.clsLocalDataHandling.GetRuleByName(Me.dgvResult.Rows(Me.dgvResult.CurrentRow.Index).Cells(Me.colRuleID.DisplayIndex).Value.ToString)
                Dim clipboardText As New System.Text.StringBuilder
                clipboardText.AppendLine(rule.CategoryName)
                clipboardText.AppendLine(rule.RuleTitle)
                clipboardText.AppendLine(rule.ReasonURL)
                clipboardText.AppendLine(rule.RuleDescription)
                clipboardText.AppendLine(String.Format("Time taken of last process: {0}", rule.ProcessTimeTakenString))
                Clipboard.SetText(clipboardText.ToString)
            Catch ex As Runtime.InteropServices.ExternalException
                CYVETO.SQLAuditor.Business.SqlAuditorMessageBox.ShowError("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub
End Class
