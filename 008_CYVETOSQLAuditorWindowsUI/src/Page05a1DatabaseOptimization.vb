' Shows the audit rules in a grid bound to the shared rule table, lets the user tick which rules
' to run, and on Next either runs the ticked rules under a progress form or skips straight to the
' results page. Grid checkbox edits go to both the bound row and the matching rule in
' CYVETOGeneral.RuleCollection, and a three-state select-all checkbox and the Next button are
' recalculated after each change. Two bar chart columns show agreement and implementation
' popularity, filled from rule statistics when a usage-data request completes. Page_Enter reloads
' the table and restores the row last selected on this page or on the results page. Option Compare
' Text makes every = and <> string comparison in this file case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.SqlAuditorMessageBox
Imports System.Windows.Forms
Imports CYVETO.Framework.WindowsUI.Threading
Imports CYVETO.SQLAuditor.Business.DataAnalysis.RuleUsageLoggingWebService
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports System.Data.SqlClient
Imports FuelAdvance.Components.Windows.Wizards

Partial Public Class Page05a1DatabaseOptimization
    Inherits MainContentWizardPage

    Private _title As String = "Rules"                                  'page tilte
    Private _description As String = "Choose the rules you want to check against your database." 'page description
    ''' <summary>
    ''' Shared, so the Proceed/Skip choice survives a new page instance: LoadRules copies it into
    ''' the radio buttons and Next_Action writes radProcess.Checked back.
    ''' </summary>
    Private Shared m_Proceed As Boolean = True

#Region " Rules Data Table Column Name "
    ''' <summary>
    ''' Set by Next_Action to whether the progress form ended with Cancel.
    ''' </summary>
    Private isRuleCheckCanceled As Boolean = False
    Private ruleIdColumnName As String = "RuleId"
    Private titleColumnName As String = "Title"
    Private categoryColumnName As String = "CategoryName"
    Private urlColumnName As String = "ReasonUrl"
    Private descriptionColumnName As String = "Description"
    Private hasToBeProcessedColumnName As String = "HasToBeProcessed"
    Private appendIsCommendRuleColumnName As String = "IsCommendRule"
    Private currentSelectedRuleColumnName As String = "CurrentSelectedRule"
    Private AgreePopulationColumnName As String = "Agree Population"
    Private ImplementationPopulationColumnName As String = "Implementation Population"
    Private NotesColumnName As String = "Notes"
#End Region

#Region " Controls Used to Rule Selecting"

    ''' <summary>
    ''' Outcomes of CompareSchemaVersions: a difference was found, none was found, or a SqlException
    ''' was reported to the user.
    ''' </summary>
    Public Enum SchemaVersionStatus
        UpdateRequired
        UpdateNotRequired
        ProcessError
    End Enum

#End Region

#Region " Custom Controls used to Rule Selecting "

    ''' <summary>
    ''' Built in Init and inserted into dgvRule; their Index values address the popularity cells in
    ''' SetPopularityDetailState and the tooltip handler, and SetPopularityState toggles their
    ''' visibility.
    ''' </summary>
    Private m_agreementBarChartColumn As BarChartColumn
    Private m_implementationBarChartColumn As BarChartColumn

#End Region

#Region " DataTable Object Used to Rule Selecting "

    'Rule DataTable
    Private tblRules As Business.QryRulesAll.qryRulesAllDataTable

#End Region

#Region " Process Rules and Option"

    Private getOptionsColumnName As String = "GetOptions"
    ''' <summary>
    ''' True only while CheckBoxSelectAll_Click runs one of the select, restore or clear routines.
    ''' </summary>
    Private ClickFromCheckBox As Boolean = False
#End Region

#Region "Properties"

    ''' <summary>
    ''' RuleId to reselect on Page_Enter; written by Page_Leave and by the results page's
    ''' AfterCurrentCellChanged event through SyncCurrentSelectRow.
    ''' </summary>
    Private m_lastSelectedRule As String = String.Empty

    Public ReadOnly Property SelectedRuleId() As String
        Get
            ' Needs a current row; the cell is located by the display position of the RuleId
            ' column.
            Return dgvRule.CurrentRow.Cells(colRuleID.DisplayIndex).Value.ToString()
        End Get
    End Property

#End Region

#Region "Page initialize and load"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Passing False starts a request without attaching the callback and leaves
        ' m_isRetrivingUsageData False, so the first Page_Enter can still start a request whose
        ' completion updates the grid.
        RetrieveRuleUsageData(False)
        Init()
    End Sub

    'Initialization
    Private Sub Init()
        Me.Title = _title
        Me.Description = _description
        Me.Resizable = True
        Me.ResizeRedraw = True
        ' The page is resizable, so the shared status bar shows a sizing grip.
        Startup.StartupForm.TheStatusBar.SizingGrip = True

        'Agressive pop up control
        m_agreementBarChartColumn = New BarChartColumn()
        m_agreementBarChartColumn.FillFromColor = Color.FromArgb(6, 68, 6)
        m_agreementBarChartColumn.FillToColor = Color.FromArgb(20, 190, 20)
        ' Bound to the ProcessPercent field of tblRules; the P0 format shows a fraction as a whole
        ' percentage, so 0.734 appears as 73 %.
        m_agreementBarChartColumn.DataPropertyName = "ProcessPercent"
        m_agreementBarChartColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        m_agreementBarChartColumn.Width = 80
        m_agreementBarChartColumn.MinimumWidth = 80
        m_agreementBarChartColumn.HeaderText = "Agreement"
        m_agreementBarChartColumn.DefaultCellStyle.Format = "P0"

        m_implementationBarChartColumn = New BarChartColumn()
        m_implementationBarChartColumn.FillFromColor = Color.FromArgb(6, 68, 6)
        m_implementationBarChartColumn.FillToColor = Color.FromArgb(20, 190, 20)
        m_implementationBarChartColumn.DataPropertyName = "ImplementPercent"
        m_implementationBarChartColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        m_implementationBarChartColumn.Width = 80
        m_implementationBarChartColumn.MinimumWidth = 80
        m_implementationBarChartColumn.DefaultCellStyle.Format = "P0"
        m_implementationBarChartColumn.HeaderText = "Implementation"

        dgvRule.Columns.Insert(5, m_implementationBarChartColumn)
        ' Both columns are inserted at position 5: the Implementation column goes in first and is
        ' pushed to 6 when Agreement is inserted, so Agreement sits left of Implementation.
        dgvRule.Columns.Insert(5, m_agreementBarChartColumn)

        m_implementationBarChartColumn.SortMode = DataGridViewColumnSortMode.Automatic
        m_agreementBarChartColumn.SortMode = DataGridViewColumnSortMode.Automatic
        ' Returns without doing anything while ActiveHost is Nothing, which can be the case during
        ' construction; Page_Enter calls it again once the page is hosted.
        SetPopularityState()

        'Load Rules
        LoadRules()

        ' Shows the first row of the default view, or clears the text when the table is empty.
        FillRuleDescription(0)

        ' Keeps m_lastSelectedRule in step with the row chosen on the results page, so returning
        ' here reopens on that rule.
        AddHandler Startup.Page05a2RulesResult.AfterCurrentCellChanged, AddressOf SyncCurrentSelectRow
    End Sub

    ''' <summary>
    ''' The order matters: the table must be loaded before binding, and the ticks must be reset to
    ''' the saved selection before the select-all state is computed from the collection's counts.
    ''' </summary>
    Private Sub LoadRules()
        'Load Average usage data
        LoadRuleData()

        'Bind rules data to Gridview
        dgvRule.AutoGenerateColumns = False
        ' With AutoGenerateColumns off, only the designer columns and the two bar chart columns
        ' appear. Binding to DefaultView makes grid row n the same as DefaultView(n), which
        ' FillRuleDescription relies on.
        dgvRule.DataSource = tblRules.DefaultView

        radProcess.Checked = m_Proceed
        radSkip.Checked = Not m_Proceed

        'SelectAll Checkbox control setting
        CheckBoxSelectAll.ThreeState = True

        'Set rules check state to current selected state
        btnSelectCurrent_Click()

        'Set state of SelectAll checkbox ("tri-state" checkbox - normal: checked, unchecked, doesn't matters)
        ChangeCheckBoxSelectAllState()
    End Sub

    ''' <summary>
    ''' Replaces tblRules with the collection's display table. AcceptChanges marks every row
    ''' unchanged, so later merges start from a clean state.
    ''' </summary>
    Private Sub LoadRuleData()
        'Load test rules to tblRules datasource
        tblRules = Business.CYVETOGeneral.RuleCollection.RuleTableForDisplay
        AdjustRuleTable()

        tblRules.AcceptChanges()
    End Sub

    Private Sub AdjustRuleTable()
        For Each rowRule As QryRulesAll.qryRulesAllRow In tblRules.Rows

        Next
    End Sub
    Function GetMockupData() As String
        Dim iRand As Single
        ' Int truncates before dividing, so the value has one decimal place: Rnd 0.4567 gives
        ' Int(456.7) = 456, then 45.6, and the result looks like "45.6% (12345)".
        iRand = Int(Rnd() * 1000) / 10
        Return iRand.ToString + "% (" + Int(Rnd() * 100000).ToString + ")"
    End Function

    Function GetMockupNotes() As String
        Dim iRand As Single
        iRand = Int(Rnd() * 1000)
        ' iRand is a non-negative whole number, so Mod 4 gives 0 to 3 and picks one of the four
        ' texts: 637 Mod 4 = 1 gives "Too hard to implement".
        Select Case iRand Mod 4
            Case 0
                Return "I Don't Agree"
            Case 1
                Return "Too hard to implement"
            Case 2
                Return "I Don't know"
            Case 3
                Return "Ignored/Not important to me"
            Case Else
                Return String.Empty
        End Select
    End Function

#End Region

#Region " Data Binding Events and Methods "

    'After rules reloaded (changes of local language), reload them also on this selection page
    Public Sub ReloadRules()
        ' Runs the full LoadRules sequence, which also resets the ticks to the last saved
        ' selection.
        LoadRules()
    End Sub
    '	Changed value of rules selecting..
    '	sender: DBGrid
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
                Handles dgvRule.CellValueChanged
        ' Acts only on real rows (the header is -1) and on column 0, the checkbox column.
        If (e.RowIndex >= 0) AndAlso (e.ColumnIndex = 0) Then
            Dim hasToBeProcessed As Boolean = CType(Me.dgvRule.Rows(e.RowIndex).Cells(colEnabled.Index).Value, Boolean)

            If sender IsNot Nothing Then
                'Set state of SelectAll checkbox ("tri-state" checkbox - normal: checked, unchecked, doesn't matters)
                ChangeCheckBoxSelectAllState()
                'Save changed to Rule object
                Dim ruleSortOrder As Integer = CInt(Me.dgvRule.Rows(e.RowIndex). _
                    Cells(colSortIndex.Index).Value.ToString())

                CYVETOGeneral.RuleCollection.GetRule(ruleSortOrder).Selected = hasToBeProcessed

                ' Rescans the grid so Next is enabled only while at least one rule is ticked.
                SetButtonState()
            End If
        End If
    End Sub

    'Handle current cell changed event
    'sender: datagrid
    Private Sub OnCurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) _
                Handles dgvRule.CurrentCellChanged
        ' CurrentCell is Nothing while the grid is empty or being rebound.
        If dgvRule.CurrentCell IsNot Nothing Then
            FillRuleDescription(dgvRule.CurrentCell.RowIndex)
        End If
    End Sub

    Private Sub SyncCurrentSelectRow(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender's string form is taken as the RuleId to remember.
        m_lastSelectedRule = sender.ToString()
    End Sub

    Private Sub GetToLastSelectedRow()
        'Scroll to last selected row
        If m_lastSelectedRule <> String.Empty Then
            ' Linear scan by RuleId, compared case-insensitively. Nothing happens if the id is
            ' empty or no row matches.
            For Each currentDataGridViewRow As DataGridViewRow In dgvRule.Rows
                If currentDataGridViewRow.Cells(colRuleID.Name).Value.ToString() = m_lastSelectedRule Then
                    ' Selecting the checkbox cell of the matching row makes it the grid's
                    ' selection when the page opens.
                    currentDataGridViewRow.Cells(colEnabled.DisplayIndex).Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub dgvRule_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRule.CellContentClick
        ' Clicks on the header row are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim columnName As String = dgvRule.Columns(e.ColumnIndex).Name

        ' Column names are compared case-insensitively because of Option Compare Text.
        If columnName = colMore.Name Then
            'Open the link in default web browser
            Process.Start(Me.dgvRule.Rows(e.RowIndex).Cells(colReasonURL.Index).Value.ToString)
        ElseIf e.ColumnIndex = colOptionButton.Index Then
            ' A rule whose option cell holds no text has no options form to open.
            If Not Me.dgvRule.Rows(e.RowIndex).Cells(colOptionButton.Name).Value.ToString() = String.Empty Then
                ' The options form is keyed by the rule's sort index.
                NewOptionsForm.ShowOptions(CInt(Me.dgvRule.Rows(e.RowIndex).Cells(colSortIndex.Name).Value))
            End If
        ElseIf e.ColumnIndex = colVote.Index Then
            'open vote form
            Dim ruleId As String = CType(dgvRule.Rows(e.RowIndex).Cells(colRuleID.Index).Value, System.String)
            Dim rule As Business.Rules.SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule(ruleId)
            Dim vote As VoteForm = New VoteForm(rule)
            ' ShowDialog blocks until the vote form closes, so the agreement state read next
            ' reflects the vote.
            vote.ShowDialog()
            If rule.RuleAgreementState <> ERuleAgreement.NoVote Then
                ' Refreshes only this row's bar values and tooltips, and only when a vote was
                ' cast.
                SetPopularityDetailState(e.RowIndex)
            End If
        End If
    End Sub

    Private Sub dgvResult_DataBindingComplete(ByVal sender As Object, _
        ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvRule.DataBindingComplete
        ' Runs after every rebind: the More link's tooltip shows the rule's URL, and option cells
        ' that have text get a "Configure Options" hint.
        For i As Integer = 0 To dgvRule.Rows.Count - 1
            dgvRule.Rows(i).Cells(colMore.Index).ToolTipText = Me.dgvRule.Rows(i).Cells(colReasonURL.Index).Value.ToString()

            If Me.dgvRule.Rows(i).Cells(colOptionButton.Index).Value.ToString() <> String.Empty Then
                dgvRule.Rows(i).Cells(colOptionButton.DisplayIndex).ToolTipText = "Configure Options"
            Else

            End If
        Next
    End Sub

#End Region

#Region " Initialization and Next Step "
    Private Function Next_Init() As Boolean
        ' Re-enables the wizard menus; the result is always True, so SetNextPage always allows the
        ' move.
        Startup.StartupForm.SetWizardsMenuState(True)
        Return True
    End Function

    ''' <summary>
    ''' Proceed saves the ticked rules and runs them under the progress form; only a run that ends
    ''' with Yes moves on. Skip keeps the results of the last run.
    ''' </summary>
    Private Function Next_Action(ByVal e As WizardButtonClickedEventArgs) As Boolean
        ' The choice is stored before the Skip check, so it is remembered whichever button is
        ' selected.
        m_Proceed = radProcess.Checked
        If radSkip.Checked Then Return True

        ' The ticks must be saved before the run so the progress form processes exactly what is
        ' ticked.
        SaveRulesSelection()
        ' While this is True, GetRuleAnalysisDataSetCallback merges counts but skips AcceptChanges
        ' and the grid refresh during the run.
        m_isProcessingRule = True
        Dim result As DialogResult = RefreshSchemaProcess.ShowProgressForm(Me.ParentForm, False, True)
        m_isProcessingRule = False
        isRuleCheckCanceled = (result = DialogResult.Cancel)
        ' Marks any row edits made during the run as unchanged.
        tblRules.AcceptChanges()
        ' No or Cancel from the progress form keeps the wizard on this page.
        Return result = DialogResult.Yes
    End Function

#End Region

#Region " Button Handles "

    Private Sub FillRuleDescription(ByVal currentRowIndex As Integer)
        ' An empty table clears the description instead of indexing the view.
        If tblRules.Count = 0 Then
            txtDescription.Text = ""
        Else
            Dim rule As Business.QryRulesAll.qryRulesAllRow = _
                CType(tblRules.DefaultView(currentRowIndex).Row, Business.QryRulesAll.qryRulesAllRow)
            ' Adds a final period when it is missing, e.g. title "X", description "Check indexes"
            ' and URL u give "Rule X:", a new line, then "Check indexes. More on u".
            txtDescription.Text = _
                String.Format("Rule {0}:{1}{2} More on {3}", _
                              rule.Title, Environment.NewLine, _
                              IIf(rule.Description.EndsWith("."), rule.Description, (rule.Description + ".")), _
                              rule.ReasonURL)
        End If
    End Sub

#Region "Rule Selection"

    Private Sub CheckBoxSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSelectAll.Click
        ' By the time Click fires, the checkbox has already moved to its next state, so the new
        ' state decides the action.
        ClickFromCheckBox = True
        'based on state of checkbox it is to select all, deselect all or set to current selection
        If Me.CheckBoxSelectAll.CheckState = CheckState.Checked Then
            btnSelectAll_Click()
        ElseIf Me.CheckBoxSelectAll.CheckState = CheckState.Indeterminate Then
            btnSelectCurrent_Click()
        Else
            btnDeselectAll_Click()
        End If
        ClickFromCheckBox = False
    End Sub

    ''' <summary>
    ''' Compares two counts from the collection: 0 selected gives Unchecked, as many selected as
    ''' enabled gives Checked, and anything between, e.g. 3 of 10, gives Indeterminate.
    ''' </summary>
    Private Sub ChangeCheckBoxSelectAllState()
        Dim numberOfSelectedRules As Integer
        numberOfSelectedRules = CYVETOGeneral.RuleCollection.GetNumberOfSelectedRules

        If numberOfSelectedRules = 0 Then
            CheckBoxSelectAll.CheckState = CheckState.Unchecked
        Else
            If numberOfSelectedRules = CYVETOGeneral.RuleCollection.GetNumberOfEnabledRules Then
                CheckBoxSelectAll.CheckState = CheckState.Checked
            Else
                CheckBoxSelectAll.CheckState = CheckState.Indeterminate
            End If
        End If
    End Sub

    '	Set all items to be selected.
    Private Sub btnSelectAll_Click()
        ' Each row and its rule object, found by sort order, are updated together so the grid and
        ' the collection agree. AcceptChanges then leaves no pending edits.
        For Each row As Business.QryRulesAll.qryRulesAllRow In tblRules.Rows
            row.HasToBeProcessed = True
            CYVETOGeneral.RuleCollection.GetRule(row.SortOrder).Selected = True
        Next
        tblRules.AcceptChanges()

        SetButtonState()
        AdjustRuleTable()
    End Sub

    '	Set all items to their current selection.
    Private Sub btnSelectCurrent_Click()
        For Each row As Business.QryRulesAll.qryRulesAllRow In tblRules.Rows
            ' CurrentSelected holds the selection saved by SaveRulesSelection, so this restores
            ' the last saved ticks.
            row.HasToBeProcessed = row.CurrentSelected
            CYVETOGeneral.RuleCollection.GetRule(row.SortOrder).Selected = row.CurrentSelected
        Next
        tblRules.AcceptChanges()

        SetButtonState()
        AdjustRuleTable()
    End Sub

    '	Set all items to be deselected.
    Private Sub btnDeselectAll_Click()
        For Each row As Business.QryRulesAll.qryRulesAllRow In tblRules.Rows
            row.HasToBeProcessed = False
            CYVETOGeneral.RuleCollection.GetRule(row.SortOrder).Selected = False
        Next
        tblRules.AcceptChanges()

        SetButtonState()
        AdjustRuleTable()
    End Sub

    ''' <summary>
    ''' Copies the ticks into CurrentSelected and into each rule, found here by RuleID, then
    ''' persists them through SaveToRuleTable.
    ''' </summary>
    Private Sub SaveRulesSelection()
        For Each row As Business.QryRulesAll.qryRulesAllRow In tblRules.Rows
            row.CurrentSelected = row.HasToBeProcessed
            Dim rule As SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule(row.RuleID)
            rule.Selected = row.HasToBeProcessed
        Next
        CYVETOGeneral.RuleCollection.SaveToRuleTable()
    End Sub
#End Region


    ''' <summary>
    ''' Refreshes a temporary schema table, then runs three scalar queries in turn. The first
    ''' nonzero count difference or positive added/modified or deleted count returns UpdateRequired,
    ''' e.g. counts 0, 0, 2 are caught by the third check.
    ''' </summary>
    Private Function CompareSchemaVersions() As SchemaVersionStatus
        'server
        Dim serverName As String
        'database
        Dim databaseName As String

        'was a SchemaVersion update performed? If so, the Schema Version screen should be shown at the end of the 
        'rules selection process
        Dim wasSchemaVersionUpdateDone As Boolean = False
        ' Only SqlException is handled here; any other exception reaches the caller.
        Try

            'get server and database
            serverName = WorkingDatabaseSettings.ServerName
            databaseName = WorkingDatabaseSettings.DatabaseName

            ' The temporary table must be filled before the three comparison queries read from it.
            clsLocalDataHandling.PopulateSchemaTable("schemaVersionTemp", "PopulateVersion", "All", True)

            'check for structure changes
            Dim value As Integer
            value = Convert.ToInt32(clsLocalDataHandling.GetScalarFromAccessDB("qrySchemaVersion_DifferenceInCountOfObjects", CommandType.StoredProcedure))

            If value <> 0 Then
                Return SchemaVersionStatus.UpdateRequired
            End If

            'check for modified objects
            value = Convert.ToInt32(clsLocalDataHandling.GetScalarFromAccessDB("qrySchemaVersion_CountOfAddedModifiedObjects", CommandType.StoredProcedure))

            If value > 0 Then
                Return SchemaVersionStatus.UpdateRequired
            End If

            'check for deleted objects
            value = Convert.ToInt32(clsLocalDataHandling.GetScalarFromAccessDB("qrySchemaVersion_CountOfDeletedObjects", CommandType.StoredProcedure))

            If value > 0 Then
                Return SchemaVersionStatus.UpdateRequired
            End If

            Return SchemaVersionStatus.UpdateNotRequired

        Catch ex As SqlException
            Dim errorMessage As String

            ' These three numbers are handled as the server being unreachable, and the message
            ' names the server.
            If ex.Number = 17 OrElse _
               ex.Number = 233 OrElse _
               ex.Number = 17142 Then

                errorMessage = _
                    "Could not connect to SQL Server '" & serverName & "'" & Environment.NewLine & _
                    Environment.NewLine & _
                    "Please check:" & Environment.NewLine & _
                    "-  the service is running;" & Environment.NewLine & _
                    "-  you have access rights"

                SqlAuditorMessageBox.ShowErrorMsg(errorMessage, Nothing, False)
            ElseIf ex.Number = 4060 Then
                'Login failed

                If databaseName = CYVETOGeneral.SAMPLES_DB_NAME Then
                    ' The sample database name gets a hint to rebuild the samples; any other
                    ' database gets an availability hint.
                    errorMessage = _
                        "Could not connect to database '" _
                        & databaseName & "'" & Environment.NewLine & Environment.NewLine & _
                        "Please use 'Tools->Refresh samples' to re-create samples database"

                    SqlAuditorMessageBox.ShowErrorMsg(errorMessage, Nothing, False)
                Else
                    'Database not accessible.
                    errorMessage = _
                        "Could not connect to database '" _
                        & databaseName & "'" & Environment.NewLine & Environment.NewLine & _
                        "Please, check it is available."
                    SqlAuditorMessageBox.ShowErrorMsg(errorMessage, Nothing, False)
                End If
            Else
                'Schema version
                errorMessage = _
                    "There was a problem schema version of database '" & databaseName & "'" & _
                    " on SQL Server '" & serverName & "'"

                ' Only this branch passes the exception to the message box, so its details are
                ' shown.
                SqlAuditorMessageBox.ShowErrorMsg(errorMessage, ex, False)
            End If
            ' Every handled SqlException path shows a message before this value is returned.
            Return SchemaVersionStatus.ProcessError
        End Try


    End Function


    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        If Next_Init() Then
            'Set continue process
            Return True
        Else
            Return False
        End If
    End Function

    'Go to next step or log to error log.
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        ' The timer starts before Next_Action, so the recorded time includes the progress form and
        ' any timeout prompt.
        Dim startProcessingTime As DateTime = DateTime.Now
        If Next_Action(e) Then
            ' The counts drive the wording: 1 gives "1 rule has timed out", 3 gives "3 rules have
            ' timed out".
            If CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 0 Then
                Dim message As String = String.Format("Warning: {0} rule{1} {2} timed out. Do you want to increase the timeout value now? " + _
                                            "{3}{3}Yes - Return to set timeout value now; (recommended){3}" + _
                                            "No - Go to next page;", CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber, _
                                             IIf(CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 1, "s", String.Empty), _
                                             IIf(CYVETOGeneral.RuleCollection.ProcessingTimeoutRulesNumber > 1, "have", "has"), Environment.NewLine)

                ' Yes sends the wizard to the data source page, Cancel returns without setting a
                ' target, and No falls through to the results page.
                Dim msgResult As DialogResult = WaringYesNoCancel(message)
                If msgResult = Windows.Forms.DialogResult.Yes Then
                    'Return to the data source page to set the timeout value
                    e.TargetPage = Startup.Page02DataSource
                    Exit Sub
                ElseIf msgResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            ' The results page's own SetNextPage decides whether the move and the time bookkeeping
            ' happen.
            If Startup.Page05a2RulesResult.SetNextPage(e) Then
                e.TargetPage = Startup.Page05a2RulesResult

                Startup.Page05a2RulesResult.AddTimeTaken(DateTime.Now.Subtract(startProcessingTime))
                Startup.Page05a2RulesResult.SetTimeTakenCaption()

                'Reset time taken for rules
                ResetTimeTaken()
            End If
        End If
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Back always goes to the schema processing page, whatever page came before.
        e.TargetPage = Startup.Page03ProcessSchema
    End Sub


#End Region

#Region "Page event handlers"

#Region "Page load and enter"
    'on page load set position and visibility of the SelectAll checkbox
    Protected Overrides Sub Page_Load()
        ' Places the select-all checkbox over the grid's top-left corner, 6 pixels in from the
        ' grid's top and left edges.
        CheckBoxSelectAll.Left = dgvRule.Left + 6
        CheckBoxSelectAll.Top = dgvRule.Top + 6
        CheckBoxSelectAll.Visible = True
    End Sub

    'when page entered refresh rule data (they can be changed on Page 05a2RuleResults) and settings for popularities.
    'Use last selected rule information to open page on last selected cell
    Protected Overrides Sub Page_Enter()
        ' Runs the popularity toggle now that the page is hosted, reloads the table, requests
        ' usage data with the callback attached, restores the last row, and only then lets the
        ' base class set the Next button.
        SetPopularityState()
        LoadRuleData()
        RetrieveRuleUsageData(True)
        GetToLastSelectedRow()
        'get enable and set next button state
        MyBase.Page_Enter()
    End Sub
#End Region

    'On page leave store last selected rule -> if navigate back to this page (it would be on last selected cell and ruleId)
    Protected Overrides Sub Page_Leave(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Stores nothing when no cell is current or the header is current.
        If dgvRule.CurrentCell IsNot Nothing AndAlso dgvRule.CurrentCell.RowIndex >= 0 Then
            m_lastSelectedRule = dgvRule.Rows(dgvRule.CurrentCell.RowIndex).Cells(colRuleID.Name).Value.ToString()
        End If
    End Sub

#End Region

#Region "User Insight Additions"

#Region "RetrieveRuleUsageData"

    ''' <summary>
    ''' Blocks a new request while one with an attached callback is still pending; it is set only
    ''' when a callback is attached and cleared when that callback runs.
    ''' </summary>
    Private m_isRetrivingUsageData As Boolean = False

    Public Sub RetrieveRuleUsageData(Optional ByVal actionCallback As Boolean = True)
        If Not m_isRetrivingUsageData Then
            ' Each call works on its own clone of the singleton, so the handler is attached to
            ' that clone only.
            Dim dataAnalysisManager As DataAnalysisManager = _
                DataAnalysisManager.SingleTonDataAnalysisManager.Clone

            If actionCallback Then
                AddHandler dataAnalysisManager.RetrievedRuleUsageDataSetCompleted, AddressOf GetRuleAnalysisDataSetCallback
                m_isRetrivingUsageData = True
            End If

            dataAnalysisManager.RetrieveRuleUsageDataTable(True)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the request failed or returned no result. The merged values come from the
    ''' rule objects in the collection.
    ''' </summary>
    Private Sub GetRuleAnalysisDataSetCallback(ByVal sender As Object, ByVal e As GetRuleAnalysisDataSetWithContactIDCompletedEventArgs)
        m_isRetrivingUsageData = False
        If e.Error Is Nothing Then
            If e.Result IsNot Nothing Then
                For Each usageRow As Business.QryRulesAll.qryRulesAllRow In tblRules.Rows
                    ' Rows whose ProcessPercent is -1 are left untouched.
                    If Not (usageRow.ProcessPercent = -1) Then
                        Dim rule As Business.Rules.SQLAuditorRuleBase = _
                            Business.CYVETOGeneral.RuleCollection.GetRule(usageRow.RuleIntID)

                        If rule IsNot Nothing Then
                            ' Counts only ever increase: a row at 5 with a rule at 8 becomes 8,
                            ' while a row at 9 stays 9.
                            If rule.SelectedTimes > usageRow.ProcessedTimes Then
                                usageRow.ProcessedTimes = rule.SelectedTimes
                            End If

                            If rule.ImplementTimes > usageRow.ImplementTimes Then
                                usageRow.ImplementTimes = rule.ImplementTimes
                            End If

                            ' The percentages are replaced only for rules the user has voted on.
                            If rule.RuleAgreementState <> ERuleAgreement.NoVote Then
                                usageRow.ProcessPercent = rule.RuleAgreementPercent
                                usageRow.ImplementPercent = rule.RuleImplementationPercent
                            End If
                        End If
                    End If
                Next

                If Not m_isProcessingRule Then
                    tblRules.AcceptChanges()
                    dgvRule.Update()
                End If
            End If
        End If
    End Sub

#End Region


    Private m_isProcessingRule As Boolean = False

#Region "DataGridView"

    Private Sub dgvRule_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles dgvRule.CurrentCellDirtyStateChanged
        ' Committing the checkbox edit as soon as it becomes dirty makes CellValueChanged fire on
        ' the click, not when the cell is left.
        If dgvRule.IsCurrentCellDirty Then
            If dgvRule.SelectedCells(0).ColumnIndex = 0 Then
                dgvRule.CommitEdit(DataGridViewDataErrorContexts.Commit)
                SetButtonState()
                ChangeCheckBoxSelectAllState()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the tick state from the grid cells, not from the collection, and stops at the first
    ''' ticked row.
    ''' </summary>
    Private Sub SetButtonState()
        Dim hasRuleSelected As Boolean = False

        For i As Integer = 0 To dgvRule.Rows.Count - 1
            If CBool(dgvRule.Rows(i).Cells(colEnabled.Index).Value) Then
                hasRuleSelected = True
                Exit For
            End If
        Next

        NextButtonState.Enabled = hasRuleSelected
    End Sub

    ''' <summary>
    ''' Writes the rule's percentages into this row's bar cells and sets tooltips from its counts,
    ''' or a prompt to vote when no vote exists.
    ''' </summary>
    Private Sub SetPopularityDetailState(ByVal rowIndex As Integer)
        Dim rule As Business.Rules.SQLAuditorRuleBase = _
            Business.CYVETOGeneral.RuleCollection.GetRule(dgvRule.Rows(rowIndex).Cells(colRuleID.Index).Value.ToString)

        dgvRule.Rows(rowIndex).Cells(m_agreementBarChartColumn.Index).Value = rule.RuleAgreementPercent
        dgvRule.Rows(rowIndex).Cells(m_implementationBarChartColumn.Index).Value = rule.RuleImplementationPercent

        If rule.RuleAgreementState = ERuleAgreement.NoVote Then
            dgvRule.Rows(rowIndex).Cells(m_agreementBarChartColumn.Index).ToolTipText = "Vote for stats"
            dgvRule.Rows(rowIndex).Cells(m_implementationBarChartColumn.Index).ToolTipText = "Vote for stats"
        Else
            dgvRule.Rows(rowIndex).Cells(m_agreementBarChartColumn.Index).ToolTipText = _
                String.Format("{0} agreements in {1} votes", rule.AgreeTimes, rule.TotalTimes)
            dgvRule.Rows(rowIndex).Cells(m_implementationBarChartColumn.Index).ToolTipText = _
                String.Format("{0} implementations in {1} processing", rule.ImplementTimes, rule.SelectedTimes)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides both bar chart columns according to Configuration.EnablePopularity.
    ''' </summary>
    Public Sub SetPopularityState()
        'controls null, if this happens, then exit seting
        If Me.ActiveHost Is Nothing Then
            Return
        End If

        If Configuration.EnablePopularity Then
            m_agreementBarChartColumn.Visible = True
            m_implementationBarChartColumn.Visible = True

        Else
            m_agreementBarChartColumn.Visible = False
            m_implementationBarChartColumn.Visible = False
        End If
    End Sub

    Private Sub dgvRule_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) _
                Handles dgvRule.CellToolTipTextNeeded
        Dim rowIndex As Integer = e.RowIndex

        ' Tooltips are worked out on each hover from the rule in the collection, so they follow
        ' votes without a rebind.
        If rowIndex >= 0 Then
            Dim rule As Business.Rules.SQLAuditorRuleBase = _
            Business.CYVETOGeneral.RuleCollection.GetRule(dgvRule.Rows(rowIndex).Cells(colRuleID.Index).Value.ToString)

            If rule.RuleAgreementState = ERuleAgreement.NoVote Then
                If e.ColumnIndex = m_agreementBarChartColumn.Index Then
                    e.ToolTipText = _
                        String.Format("Vote for agreement Stat.")
                ElseIf e.ColumnIndex = m_implementationBarChartColumn.Index Then
                    e.ToolTipText = _
                        String.Format("Vote for implementation Stat.")
                End If
            Else
                If e.ColumnIndex = m_agreementBarChartColumn.Index Then
                    e.ToolTipText = _
                        String.Format("{0} agreements in {1}", rule.AgreeTimes, rule.TotalTimes)
                ElseIf e.ColumnIndex = m_implementationBarChartColumn.Index Then
                    e.ToolTipText = _
                        String.Format("{0} implementations in {1}", rule.ImplementTimes, rule.SelectedTimes)
                End If
            End If
        End If
    End Sub

    Private Sub dgvRule_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvRule.CellFormatting
        If e.RowIndex >= 0 Then
            ' Titles containing "tools>options" in any case display "Options" in the option
            ' column, e.g. "Set the timeout in Tools>Options".
            If e.ColumnIndex = colOptionButton.Index AndAlso CStr(dgvRule.Rows(e.RowIndex).Cells(colRuleTitle.Index).Value).ToLower.IndexOf("tools>options") >= 0 Then
                e.Value = "Options"
            End If
            ' The Vote and More cells show their column's link text.
            If e.ColumnIndex = colVote.Index OrElse e.ColumnIndex = colMore.Index Then
                ' The Vote and More cells always display the link text of their column, whatever
                ' value is bound.
                e.Value = CType(dgvRule.Columns(e.ColumnIndex), DataGridViewLinkColumn).Text
            End If
        End If
    End Sub

    Private Sub txtDescription_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtDescription.LinkClicked
        ' The shell opens the clicked link with the default handler.
        Process.Start(e.LinkText)
    End Sub

    'Resizing the rule title column.
    Private Sub dgvRule_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvRule.SizeChanged
        ' Adds up the widths of the displayed columns so the title column can take the remaining
        ' space.
        Dim others As Integer = 0
        Dim dataGridColumn As DataGridViewColumn

        For Each dataGridColumn In dgvRule.Columns
            If dataGridColumn.Displayed Then others = others + dataGridColumn.Width
        Next

        ' Reserves 20 pixels when vertical scroll bars are enabled, otherwise 2.
        Dim scrollBarWidth As Integer = IIf((dgvRule.ScrollBars And ScrollBars.Vertical) <> 0, 20, 2)
        If dgvRule.Width > others + scrollBarWidth Then
            ' With a grid width of 900, displayed columns totalling 700 including a 200-wide
            ' title, and vertical scroll bars enabled, the title becomes 900 - 500 - 20 = 380. The
            ' condition means the title is only ever widened.
            colRuleTitle.Width = dgvRule.Width - (others - colRuleTitle.Width) - scrollBarWidth
        End If
    End Sub

#End Region

#End Region

End Class
