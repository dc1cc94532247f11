' Builds the clustered-index step of a wizard for one table column and turns the user's index
' options into a script. SetNextPage runs Next_Init, which fills the form from the table's and
' column's existing indexes. OnNextClicked runs Next_Action, which copies the form values into
' indexSettings and hands them with the table and column names to the clustered-index rule to
' generate the script. The script is then shown in the query analysis dialog. m_strTableName and
' m_strColumnName must hold valid names before SetNextPage, because both methods look the table
' and column up by them.
Option Compare Text

#Region " Imports "

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Wizards
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.Framework.WindowsUI.WizardForms

#End Region

Partial Public Class Page05d3ClusteredIndexScript

#Region " Declarations "

    ''' <summary>
    ''' Title and description are applied once, from Init, when the page is constructed.
    ''' </summary>
    Private _title As String = "Clustered Index"
    Private _description As String = "Run the script in Query Analyzer to create Clustered Index on the table"

    ''' <summary>
    ''' Name passed to clsLocalDataHandling.GetRuleByName to fetch the rule that generates the
    ''' script.
    ''' </summary>
    Private Const CLUSTEREDINDEX_RULEID As String = "RuleTableMissingClusteredIndex"
    Friend m_strTableName As String
    Friend m_strColumnName As String
    ''' <summary>
    ''' These three flags are derived in Next_Init from the current schema and copied into
    ''' indexSettings by Next_Action.
    ''' </summary>
    Private tableHasPrimaryKey As Boolean = False
    Private isPrimaryKeyColumn As Boolean = False
    Private primarykeyIsClustered As Boolean = False
    ''' <summary>
    ''' Kept for the life of the page, so repeated passes overwrite the same keys rather than adding
    ''' new ones.
    ''' </summary>
    Private indexSettings As New Hashtable
    Private ruleToFix As SQLAuditorRuleBase
    Friend m_IndexStrategy As IndexStrategy

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Init()

    End Sub

#End Region

#Region " Methods "

    Private Sub Init()

        Me.Title = _title
        Me.Description = _description

    End Sub

    Private Function Next_Init() As Boolean

        Me.txtTable.Text = m_strTableName
        Me.txtColumn.Text = m_strColumnName

        Dim strCurrFile As String

        ' Whatever strCurrFile holds after the list call becomes the combo's initial file group.
        cboFileGroup.DataSource = SQLSchemaIndexList.GetIndexFileGroupList(strCurrFile)
        cboFileGroup.Text = strCurrFile
        Dim objTable As SQLSchemaTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(m_strTableName)
        Dim objColumn As SQLSchemaColumn = objTable.Columns(m_strColumnName)
        Dim objIndex As SQLSchemaIndex
        ' The page is shared by every pass, so the flags and choices start again from the table
        ' chosen.
        tableHasPrimaryKey = False
        isPrimaryKeyColumn = False
        primarykeyIsClustered = False
        optPrimaryKey.Enabled = True
        optNonUnique.Enabled = True
        optUnique.Enabled = True
        optNonUnique.Checked = True
        txtFillFactor.Text = "0"
        chkPadIndex.Checked = False
        chkStatistics.Checked = False
        chkIgnoreDuplicateKey.Checked = False
        ' Only the first primary key index counts. If the table already has one, the Primary Key
        ' option is disabled, because a second primary key cannot be chosen.
        For Each objIndex In objTable.Indexes
            If objIndex.IsPrimaryKey = True Then
                tableHasPrimaryKey = True
                primarykeyIsClustered = objIndex.IsClustered
                optPrimaryKey.Enabled = False
                Exit For
            End If
        Next
        ' If the chosen column belongs to the primary key, the choice is locked to Primary Key and
        ' the existing index's options are shown. For example, with the primary key on Id,
        ' choosing Id checks the Primary Key option and disables the other two. Choosing Name
        ' leaves Non-Unique checked and Primary Key disabled.
        For Each objIndex In objColumn.Indexes
            If objIndex.IsPrimaryKey = True Then
                isPrimaryKeyColumn = True
                optPrimaryKey.Checked = True
                optNonUnique.Enabled = False
                optUnique.Enabled = False
                cboFileGroup.Text = objIndex.FileGroup
                txtFillFactor.Text = objIndex.FillFactor.ToString
                chkPadIndex.Checked = objIndex.IsPadded
                chkStatistics.Checked = objIndex.IsNoRecompute
                chkIgnoreDuplicateKey.Checked = objIndex.IsIgnoreDuplicates
                Exit For
            End If
        Next
        Return True

    End Function

    Private Function Next_Action() As Boolean

        Dim dStartTime As DateTime
        dStartTime = DateTime.Now()

        ' Each setting is updated if present and added otherwise, because Hashtable.Add throws on
        ' a key that already exists from an earlier pass.
        If indexSettings.ContainsKey("TableHasPrimaryKey") = True Then
            indexSettings.Item("TableHasPrimaryKey") = tableHasPrimaryKey
        Else
            indexSettings.Add("TableHasPrimaryKey", tableHasPrimaryKey)
        End If

        If indexSettings.ContainsKey("PrimaryKeyIsClustered") = True Then
            indexSettings.Item("PrimaryKeyIsClustered") = primarykeyIsClustered
        Else
            indexSettings.Add("PrimaryKeyIsClustered", primarykeyIsClustered)
        End If

        If indexSettings.ContainsKey("IsPrimaryKeyColumn") = True Then
            indexSettings.Item("IsPrimaryKeyColumn") = isPrimaryKeyColumn
        Else
            indexSettings.Add("IsPrimaryKeyColumn", isPrimaryKeyColumn)
        End If

        If indexSettings.ContainsKey("FileGroup") = True Then
            indexSettings.Item("FileGroup") = cboFileGroup.Text
        Else
            indexSettings.Add("FileGroup", cboFileGroup.Text)
        End If

        ' Appending "" turns Nothing into an empty string, so an empty or missing fill factor is
        ' stored as "0". FillFactor is stored as text, while the other settings are Booleans.
        If Len(Me.txtFillFactor.Text & "") = 0 Then
            Me.txtFillFactor.Text = "0"
        End If
        If indexSettings.ContainsKey("FillFactor") = True Then
            indexSettings.Item("FillFactor") = Me.txtFillFactor.Text
        Else
            indexSettings.Add("FillFactor", Me.txtFillFactor.Text)
        End If

        If indexSettings.ContainsKey("IsPadded") = True Then
            indexSettings.Item("IsPadded") = chkPadIndex.Checked
        Else
            indexSettings.Add("IsPadded", chkPadIndex.Checked)
        End If

        If indexSettings.ContainsKey("IsNoRecompute") = True Then
            indexSettings.Item("IsNoRecompute") = chkStatistics.Checked
        Else
            indexSettings.Add("IsNoRecompute", chkStatistics.Checked)
        End If

        If indexSettings.ContainsKey("IgnoreDuplicates") = True Then
            indexSettings.Item("IgnoreDuplicates") = chkIgnoreDuplicateKey.Checked
        Else
            indexSettings.Add("IgnoreDuplicates", chkIgnoreDuplicateKey.Checked)
        End If

        ' The Primary Key choice has no key of its own. It shows in the settings as IsNonUnique
        ' and IsUnique both being False.
        If indexSettings.ContainsKey("IsNonUnique") = True Then
            indexSettings.Item("IsNonUnique") = optNonUnique.Checked
        Else
            indexSettings.Add("IsNonUnique", optNonUnique.Checked)
        End If

        If indexSettings.ContainsKey("IsUnique") = True Then
            indexSettings.Item("IsUnique") = optUnique.Checked
        Else
            indexSettings.Add("IsUnique", optUnique.Checked)
        End If


        Dim clusteredIndexRule As RuleTableMissingClusteredIndex
        ' CType throws InvalidCastException if the rule found under this name is not a
        ' RuleTableMissingClusteredIndex.
        clusteredIndexRule = CType(clsLocalDataHandling.GetRuleByName(CLUSTEREDINDEX_RULEID), RuleTableMissingClusteredIndex)

        Dim strFixSQL As String = clusteredIndexRule.ScriptGenerate(m_strTableName, m_strColumnName, indexSettings)

        ' The elapsed time covers collecting the settings and generating the script, and is passed
        ' to the dialog for display.
        Dim dEndTime As DateTime = DateTime.Now()
        Dim dTimeTaken As TimeSpan = dEndTime.Subtract(dStartTime)

        ' Only a Yes answer closes the wizard. The gWizardFromPageRulesResult flag then decides
        ' whether the rules result page is refreshed or the startup form is selected. Any other
        ' answer leaves this page open.
        If QueryAnalysisForm.ShowQueryAnalysis(Me.ParentForm(), strFixSQL, True, dTimeTaken) = DialogResult.Yes Then
            Me.ParentForm.Close()
            If CYVETOGeneral.gWizardFromPageRulesResult Then
                Startup.Page05a2RulesResult.Next_Init()
            Else
                Startup.StartupForm.Select()
            End If
        End If
        Return True

    End Function

#End Region

#Region " Events "

    ''' <summary>
    ''' Only digits and backspace get through. Every other key is marked handled so the text box
    ''' ignores it.
    ''' </summary>
    Private Sub txtFillFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFillFactor.KeyPress
        If e.KeyChar = ChrW(ConsoleKey.Backspace) Then Return
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pad index is allowed only for a positive fill factor. "80" enables it, while "0" keeps it
    ''' disabled. Empty text makes CInt throw InvalidCastException, which is caught, so the box also
    ''' stays disabled.
    ''' </summary>
    Private Sub txtFillFactor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFillFactor.TextChanged
        chkPadIndex.Enabled = False
        Try
            If CInt(txtFillFactor.Text) > 0 Then
                chkPadIndex.Enabled = True
            End If
        Catch ex As InvalidCastException
            'leave pad index disabled
        End Try
    End Sub

#End Region

#Region " Overloaded Methods - Buttons "

    ''' <summary>
    ''' Loads the page and makes it the target, then adds the load time to the running total. It
    ''' returns True whether or not Next_Init succeeded.
    ''' </summary>
    Public Overloads Overrides Function SetNextPage(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs) As Boolean
        Dim dStartTime As DateTime = DateTime.Now()
        If Next_Init() Then
            e.TargetPage = Me
            AddTimeTaken(DateTime.Now().Subtract(dStartTime))
            SetTimeTakenCaption()
        End If
        Return True
    End Function

    ''' <summary>
    ''' The base handler runs first, then the script is built and shown. The result of Next_Action
    ''' is not used.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
        If Next_Action() Then
        End If
    End Sub

    ''' <summary>
    ''' Back always returns to the column selection page, whichever page came before.
    ''' </summary>
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        e.TargetPage = Startup.Page05d2ClusteredIndexColumn
    End Sub

#End Region

End Class
