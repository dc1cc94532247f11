Option Compare Text

Imports FuelAdvance.Components.Windows

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Wizards

Partial Public Class Page05c3PrimaryKeyScript

    ''' <summary>
    ''' Title
    ''' </summary>
    Private _title As String = "Primary Key"

    ''' <summary>
    ''' Description
    ''' </summary>
    Private _description As String = "Run the script in Query Analyzer to create Primary Key on the table"

    Private Const PRIMARYKEY_RULEID As String = "RuleTableMissingPrimaryKey"
    
    'Table name and column nama
	Friend m_strTableName As String
    Friend m_strColumnName As String


    'Does the table have a primary key
    Private tableHasPrimaryKey As Boolean = False
    Private isPrimaryKeyColumn As Boolean = False
    Private primarykeyIsClustered As Boolean = False
    Private indexSettings As New Hashtable
    Private ruleToFix As Rules.SQLAuditorRuleBase
   
    Friend m_IndexStrategy As IndexStrategy

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Init()
    End Sub

#Region " init() - event procedures"

    ''' <summary>
    ''' Sets the labels, header
    ''' </summary>
    Private Sub Init()

        ' Set the properties
        Title = _title
        Description = _description

        ' Show or hide the leave empty check box
        SetCheckBoxVisible()
    End Sub


#End Region

#Region " Next_Init() - initialize values for this page "

    ''' <summary>
    ''' Initialize the value on this form.
    ''' </summary>
    Private Function Next_Init() As Boolean

        'Display the table name and the column name
        txtTable.Text = m_strTableName
        txtColumn.Text = m_strColumnName

        'Set the filegroup list
        Dim strFileGroup As String
        cboFileGroup.DataSource = SQLSchemaIndexList.GetIndexFileGroupList(strFileGroup)
        ' Shows the filegroup held in strFileGroup after the list is bound. An existing primary
        ' key found below replaces it.
        cboFileGroup.Text = strFileGroup

        'Are there existing primary key and index for this table??
        Dim oTable As SQLSchemaTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(m_strTableName)

        Dim oIndex As SQLSchemaIndex
        ' Settings from an existing primary key replace the defaults. If several indexes are
        ' primary keys, the last one wins.
        For Each oIndex In oTable.Indexes
            If oIndex.IsPrimaryKey Then

                'Display the existing primary key settings
                cboFileGroup.Text = oIndex.FileGroup
                txtFillFactor.Text = oIndex.FillFactor.ToString()

                ' Option Compare Text makes these name comparisons case-insensitive. A clustered
                ' key on another table or column selects non-clustered.
                If oIndex.ObjectName = m_strTableName And _
                    oIndex.ColumnName = m_strColumnName And _
                    oIndex.IsClustered Then

                    optClustered.Checked = True
                Else
                    optNonClustered.Checked = True
                End If
            End If
        Next
        Return True

    End Function

#End Region

#Region " Next_Action() - Handle the action needed "

    Private Function Next_Action() As Boolean

        'Handle the action needed
        Dim currentTime As DateTime = DateTime.Now

        'Get the primary key setting
        If indexSettings.ContainsKey("FileGroup") Then
            indexSettings("FileGroup") = cboFileGroup.Text
        Else
            indexSettings.Add("FileGroup", cboFileGroup.Text)
        End If
        ' An empty fill factor is sent as "0", so the script always gets a number.
        If Len(txtFillFactor.Text & "") = 0 Then
            txtFillFactor.Text = "0"
        End If
        If indexSettings.ContainsKey("FillFactor") Then
            indexSettings("FillFactor") = txtFillFactor.Text
        Else
            indexSettings.Add("FillFactor", txtFillFactor.Text)
        End If
        If indexSettings.ContainsKey("IsClustered") Then
            indexSettings("IsClustered") = optClustered.Checked
        Else
            indexSettings.Add("IsClustered", optClustered.Checked)
        End If

        Dim ruleToFix As Rules.RuleTableMissingPrimaryKey = clsLocalDataHandling.GetRuleByName(PRIMARYKEY_RULEID)

        Dim strSQL As String = ruleToFix.ScriptGenerate(m_strTableName, m_strColumnName, indexSettings)
        ' Measures only the script generation, which the query dialog shows.
        Dim elapsedTime As TimeSpan = DateTime.Now.Subtract(currentTime)

        If QueryAnalysisForm.ShowQueryAnalysis(Me.ParentForm, _
         strSQL, True, elapsedTime) = DialogResult.Yes Then

            ' Close the WizardForm.
            ' This will stop the wizard and stop it from processing anymore actions.
            Me.ParentForm.Close()

            If CYVETOGeneral.gWizardFromPageRulesResult Then
                ' If there are existing rules in the tree
                Startup.Page05a2RulesResult.Next_Init()
            Else
                Startup.StartupForm.Select()
            End If

        End If
    End Function

#End Region

    Private Sub txtFillFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFillFactor.KeyPress
        'only number 0..9 and backspace allowed in the fill factor textbox
        If e.KeyChar = Chr(Keys.Back) Then
            ' Backspace passes through so digits can be deleted. Every other non-digit key is
            ' dropped.
            Exit Sub
        ElseIf Char.IsDigit(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Public Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Dim dateStart As DateTime = DateTime.Now
        ' Time spent in Next_Init is added to the page total only when it returns True.
        If Next_Init() Then
            e.TargetPage = Me
            Me.AddTimeTaken(DateTime.Now.Subtract(dateStart))
            SetTimeTakenCaption()
        End If
        Return True
    End Function
    ''' <summary>
    ''' Called from the constructor, so an override runs before the derived class's own constructor
    ''' body.
    ''' </summary>
    Protected Overridable Sub SetCheckBoxVisible()

    End Sub

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        If Next_Action() Then
        End If
    End Sub
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Back always returns to the column selection page.
        e.TargetPage = Startup.Page05c2PrimaryKeyColumn
    End Sub


End Class
