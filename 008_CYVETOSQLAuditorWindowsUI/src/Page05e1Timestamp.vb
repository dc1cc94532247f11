' Two wizard pages sit here: one generates a script that adds a timestamp column to tables lacking
' one, and the other introduces the foreign key wizard. The timestamp page is filled when the
' wizard arrives at it (SetNextPage calls Next_Init). On Next it reconciles the chosen column name
' with the stored standard name, saves it, builds the script through the timestamp rule and shows
' it in the query analysis form. Option Compare Text makes the string comparisons in both classes
' case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.WindowsUI.DBCheck
Imports CYVETO.Framework.WindowsUI.DragDrop
Imports CYVETO.SQLAuditor.Business.DTS
Imports CYVETO.Framework
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.WindowsUI.Setting
Imports CYVETO.Framework.WindowsUI.Options
Imports CYVETO.Framework.Utilities
Imports CYVETO.SQLAuditor.WindowsUI.Dialogs
Imports CYVETO.Framework.WindowsUI.Threading
Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.Framework.WindowsUI.WizardForms

#Region "Page 05e1 - Add Timestamp"
Public Class Page05e1Timestamp

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        StatusControl1.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Middle
        StatusControl1.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Small

        Init()
    End Sub

#End Region

    Const TIMESTAMP_COLUMN_NAME As String = "TimestampColumnName"
    Const TIMESTAMP_COLUMN_NAME_DEFAULT As String = "CYVETOTimestamp"
    Const TIMESTAMP_RULEID As String = "RuleTableMissingTimestamp"

    Private _title As String = "Timestamp"
    Private _description As String = "Run the script in Query Analyzer to create consistant timestamps this entire database."
    Private ruleToFix As SQLAuditorRuleBase


    ''' <summary>
    ''' Back is disabled, so the wizard cannot step back from this page.
    ''' </summary>
    Private Sub Init()
        Me.Title = _title
        Me.Description = _description

        Me.BackButtonState.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs each time the page is entered, so the table list and counts are rebuilt from the
    ''' current database on every visit.
    ''' </summary>
    Private Function Next_Init() As Boolean
        ' populate the table list box
        Dim myTables As DataTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.GetTablesWithoutTimestampColumn()
        cboTable.DataSource = myTables
        cboTable.DisplayMember = "TableName"

        txtTimestampColumnName.Text = Convert.ToString(clsLocalDataHandling.AppSettingsSelect(TIMESTAMP_COLUMN_NAME, TIMESTAMP_COLUMN_NAME_DEFAULT))
        ' The & gives the radio button an Alt+W shortcut; with 3 of 10 tables lacking the column
        ' it reads "Tables without timestamp (3 of 10 tables)".
        radAllTable.Text = String.Format("Tables &without timestamp ({0} of {1} tables)", cboTable.Items.Count, CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.Count)

        ' When no table needs a timestamp, the status message takes the place of the column-name
        ' group.
        If myTables.Rows.Count = 0 Then
            StatusControl1.Location = grpTimestampColumnName.Location
            ' Centres the status control vertically on the hidden group: a group at Top 100 with
            ' Height 80 and a status Height of 40 gives 100 + (80 - 40) / 2 = 120.
            StatusControl1.Top = CInt(grpTimestampColumnName.Top + (grpTimestampColumnName.Height - StatusControl1.Height) / 2)
            radAllTable.Checked = True
            StatusControl1.Visible = True
            grpTimestampColumnName.Visible = False
            StatusControl1.StatusMessage = "Congratulations! Each table already has a Timestamp column."
        Else
            StatusControl1.Visible = False
            grpTimestampColumnName.Visible = True
        End If

        ' With zero tables the single-table choice, the combo and Next are all disabled, leaving
        ' only the already checked all-tables option.
        radThisTable.Enabled = (myTables.Rows.Count > 0)
        cboTable.Enabled = radThisTable.Enabled
        Me.NextButtonState.Enabled = radThisTable.Enabled

        Me.Refresh()
        Return True
    End Function

    ''' <summary>
    ''' Returns False only on Cancel, which stops Next_Action before any script is built.
    ''' </summary>
    Private Function SynchronizeTimestampColumnNames() As Boolean
        Dim standardColumnName As String = Convert.ToString(clsLocalDataHandling.GetScalarFromAccessDB("qryOptionStandardColumns_Timestamp", CommandType.StoredProcedure))
        ' The comparison ignores case, so names differing only in letter case do not trigger the
        ' prompt.
        If standardColumnName <> txtTimestampColumnName.Text Then
            Dim standardColumnNameChangeAnswer As DialogResult = MessageBox.Show(Me, "Standard timestamp column name '" & standardColumnName & _
            "' doesn't match the name '" & txtTimestampColumnName.Text & "' specified in this wizard." & Environment.NewLine & Environment.NewLine & _
            "Would you like to change '" & standardColumnName & "' to '" & txtTimestampColumnName.Text & "'", _
            Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Select Case standardColumnNameChangeAnswer
                Case DialogResult.Cancel
                    Return False

                Case DialogResult.No
                    ' don't prompt again - not required

                Case DialogResult.Yes
                    ' change standard column name
                    Dim sqlCode As String = String.Format("UPDATE tblOptionStandardColumns SET ColumnName = '{0}' WHERE Datatype='timestamp';", txtTimestampColumnName.Text.Replace("'", "''"))
                    clsLocalDataHandling.ModifyDataInAccessDB(sqlCode, CommandType.Text)

            End Select
        End If

        ' Reached on both Yes and No, so the wizard's name is remembered as the default for the
        ' next visit either way.
        clsLocalDataHandling.AppSettingsUpdate(TIMESTAMP_COLUMN_NAME, txtTimestampColumnName.Text)

        Return True
    End Function

    Private Function Next_Action() As Boolean
        Dim ExecStartTime As Date = Date.Now

        If SynchronizeTimestampColumnNames() = False Then
            Return False

        Else
            Dim sqlScript As String = String.Empty
            ' The rule is looked up by its name and cast to the timestamp rule type so its script
            ' generator can be called.
            Dim ruleToApply As RuleTableMissingTimestamp = CType(clsLocalDataHandling.GetRuleByName(TIMESTAMP_RULEID), RuleTableMissingTimestamp)

            If radThisTable.Checked Then
                If cboTable.Text <> "" Then
                    sqlScript = ruleToApply.GenerateScriptTimeStamp(cboTable.Text)
                Else
                    ' With the single-table option but no table text, this exits with the default
                    ' False and shows no script.
                    Exit Function
                End If
            Else
                ' String.Empty is passed instead of a table name for the all-tables choice.
                sqlScript = ruleToApply.GenerateScriptTimeStamp(String.Empty)
            End If

            Dim ExecFinishTime As Date = Date.Now
            ' The measured span covers the name check, including any time the prompt was open,
            ' plus script generation.
            Dim execTimespan As TimeSpan = ExecFinishTime.Subtract(ExecStartTime)
            ' Only a Yes result from the query analysis form closes the wizard and hands control
            ' back to another screen.
            If QueryAnalysisForm.ShowQueryAnalysis(Me.ParentForm, sqlScript, True, execTimespan) = System.Windows.Forms.DialogResult.Yes Then
                ' close the wizard form
                Me.ParentForm.Close()
                ' The global flag decides where the user returns: the rules result page is
                ' re-initialised, or focus goes back to the job tree on the startup form.
                If CYVETOGeneral.gWizardFromPageRulesResult Then
                    Startup.Page05a2RulesResult.Next_Init()
                Else
                    ' reset the focus to the treeview
                    Startup.Page04JobSelection.trvWizards.Select()
                    Startup.StartupForm.Select()
                End If
            End If
            Return True

        End If
    End Function

    ''' <summary>
    ''' Keeps the combo usable only while a single table is chosen.
    ''' </summary>
    Private Sub radThisTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radThisTable.CheckedChanged
        If radThisTable.Checked Then
            cboTable.Enabled = True
        Else
            cboTable.Enabled = False
        End If
    End Sub

    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Return Next_Init()
    End Function

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        ' Next_Action runs after the base handling; its return value changes nothing here.
        If Next_Action() Then
        End If

    End Sub

End Class
#End Region

#Region " Page 05f1 - Foreign Key Intro "
Public Class Page05f1ForeignKeyIntro

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Init()
    End Sub

#End Region

    Private _title As String = "Foreign Key Relationships Wizard"
    Private _description As String = "This Wizard identifies columns miss FOREIGN KEY constraints and suggests relationships, where possible."


    Private Sub Init()
        Me.Title = _title
        Me.Description = _description

        Me.BackButtonState.Enabled = False
    End Sub

    Private Sub lnklblDescription_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblDescription.LinkClicked
        lnklblDescription.LinkVisited = True
        ' The link is opened only when the resource holds a value; Process.Start hands it to the
        ' shell's default handler.
        If Not My.Resources.SQLAuditorMessageResource.DatabaseDesignStandardsURL Is Nothing Then
            System.Diagnostics.Process.Start(My.Resources.SQLAuditorMessageResource.DatabaseDesignStandardsURL)
        End If
    End Sub

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        Dim ExecStartTime As Date = Date.Now

        ' The next page prepares itself first; only if that succeeds does the wizard move to it
        ' and add the preparation time, measured from before the call, to its time-taken caption.
        If Startup.Page05f2ForeignKeyColumn.SetNextPage(e) Then
            e.TargetPage = Startup.Page05f2ForeignKeyColumn
            Startup.Page05f2ForeignKeyColumn.AddTimeTaken(Date.Now.Subtract(ExecStartTime))
            Startup.Page05f2ForeignKeyColumn.SetTimeTakenCaption()
        End If
    End Sub
End Class
#End Region
