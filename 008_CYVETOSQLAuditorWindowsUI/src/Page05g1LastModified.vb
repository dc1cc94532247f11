Option Compare Text

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Schema
Imports FuelAdvance.Components.Windows.Wizards

''' <summary>
''' Wizard page that builds a LastModified-column script, with an optional update trigger, for one
''' table or for every table without the column.
''' </summary>
Public Class Page05g1LastModified
    Inherits MainContentWizardPage

    ''' <summary>
    ''' Name used to fetch the same rule object in both Next_Init and Next_Action.
    ''' </summary>
    Const LASTMODIFIED_RULEID As String = "RuleTableMissingLastModified"

    Private _title As String = "LastModified Column"
    Private _description As String = "Run the script in Query Analyzer to add a LastModified column, kept up to date by an update trigger, to the tables of this database."

    Private WithEvents radThisTable As New RadioButton
    Private cboTable As New ComboBox
    Private radAllTable As New RadioButton
    Private grpColumnName As New GroupBox
    Private txtColumnName As New TextBox
    Private chkAddUpdateTrigger As New CheckBox
    Private lblStatus As New Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Title = _title
        Me.Description = _description
        Me.BackButtonState.Enabled = False
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        radThisTable.Text = "&This table:"
        radThisTable.SetBounds(24, 140, 120, 22)
        cboTable.DropDownStyle = ComboBoxStyle.DropDownList
        cboTable.SetBounds(150, 140, 300, 21)
        radAllTable.SetBounds(24, 170, 420, 22)
        radAllTable.Checked = True
        grpColumnName.Text = "LastModified column name"
        grpColumnName.SetBounds(24, 205, 426, 85)
        txtColumnName.SetBounds(12, 22, 300, 21)
        chkAddUpdateTrigger.Text = "Add an &update trigger that sets the column when a row changes"
        chkAddUpdateTrigger.SetBounds(12, 52, 400, 22)
        chkAddUpdateTrigger.Checked = True
        grpColumnName.Controls.Add(txtColumnName)
        grpColumnName.Controls.Add(chkAddUpdateTrigger)
        lblStatus.SetBounds(24, 205, 426, 40)
        lblStatus.Visible = False
        Me.Controls.AddRange(New Control() {radThisTable, cboTable, radAllTable, grpColumnName, lblStatus})
        Me.Name = "Page05g1LastModified"
        Me.ResumeLayout(False)
    End Sub

    Private Function Next_Init() As Boolean
        Dim rule As RuleTableMissingLastModified = CType(clsLocalDataHandling.GetRuleByName(LASTMODIFIED_RULEID), RuleTableMissingLastModified)
        txtColumnName.Text = rule.LastModifiedColumnName

        ' The tables listed are those without a column of the chosen name.
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        cboTable.Items.Clear()
        For Each tableCurr As SQLSchemaTable In db.Tables
            Dim hasColumn As Boolean = False
            For Each columnCurr As SQLSchemaColumn In tableCurr.Columns
                ' Option Compare Text makes this comparison case-insensitive, so a column named
                ' "lastmodified" counts as present for "LastModified".
                If columnCurr.Name = txtColumnName.Text Then hasColumn = True
            Next
            If Not hasColumn Then cboTable.Items.Add(tableCurr.Name)
        Next
        ' Preselects the first table so "This table" always has a value when the combo holds any
        ' items.
        If cboTable.Items.Count > 0 Then cboTable.SelectedIndex = 0
        ' For example, 3 tables lacking the column out of 10 gives "Tables without LastModified (3
        ' of 10 tables)".
        radAllTable.Text = String.Format("Tables &without {0} ({1} of {2} tables)", txtColumnName.Text, cboTable.Items.Count, db.Tables.Count)

        ' With nothing to fix, the message replaces the column-name group and Next stays off.
        lblStatus.Visible = (cboTable.Items.Count = 0)
        ' The label and the group share the same bounds at (24, 205), so exactly one of them is
        ' shown.
        grpColumnName.Visible = Not lblStatus.Visible
        lblStatus.Text = String.Format("Congratulations! Each table already has a {0} column.", txtColumnName.Text)
        radThisTable.Enabled = (cboTable.Items.Count > 0)
        ' "All tables" is checked by default, so the combo stays disabled until "This table" is
        ' chosen.
        cboTable.Enabled = radThisTable.Enabled AndAlso radThisTable.Checked
        ' Next is enabled only when at least one table lacks the column.
        Me.NextButtonState.Enabled = radThisTable.Enabled
        Return True
    End Function

    Private Function Next_Action() As Boolean
        Dim execStartTime As Date = Date.Now
        ' Returns False without building a script when the column name is blank or only spaces.
        If txtColumnName.Text.Trim = String.Empty Then Return False

        Dim rule As RuleTableMissingLastModified = CType(clsLocalDataHandling.GetRuleByName(LASTMODIFIED_RULEID), RuleTableMissingLastModified)
        ' Writes the edited, trimmed name back to the rule before generating, so the script uses
        ' that name.
        rule.LastModifiedColumnName = txtColumnName.Text.Trim
        Dim sqlScript As String
        If radThisTable.Checked Then
            If cboTable.Text = String.Empty Then Return False
            sqlScript = rule.GenerateScriptLastModified(cboTable.Text, chkAddUpdateTrigger.Checked)
        Else
            ' An empty table name asks the rule for the script covering every table.
            sqlScript = rule.GenerateScriptLastModified(String.Empty, chkAddUpdateTrigger.Checked)
        End If

        ' When the analysis dialog returns Yes, the wizard form closes. Control then goes back to
        ' the rules result page, which is refreshed, or to the job tree, depending on
        ' gWizardFromPageRulesResult.
        If QueryAnalysisForm.ShowQueryAnalysis(Me.ParentForm, sqlScript, True, Date.Now.Subtract(execStartTime)) = DialogResult.Yes Then
            Me.ParentForm.Close()
            If CYVETOGeneral.gWizardFromPageRulesResult Then
                Startup.Page05a2RulesResult.Next_Init()
            Else
                Startup.Page04JobSelection.trvWizards.Select()
                Startup.StartupForm.Select()
            End If
        End If
        Return True
    End Function

    Private Sub radThisTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radThisTable.CheckedChanged
        ' Keeps the combo's enabled state in step with the "This table" choice after Next_Init has
        ' set it.
        cboTable.Enabled = radThisTable.Checked
    End Sub

    Public Overrides Function SetNextPage(ByVal e As WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        ' No TargetPage is set here. Next builds and shows the script through Next_Action instead.
        Next_Action()
    End Sub

End Class
