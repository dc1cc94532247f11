' Shows, as one shared wizard page, why a rule's script cannot always run, with a link to the
' rule's reason URL and, when present, a knowledge base link. CreateSingleTon must run before
' SingleTonPage is read, and setting Rule clears the cached script. On Next, the script is
' generated once per rule and handed to the query analyzer page, along with whether to run it, and
' the elapsed time is added to that page's total.
Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports CYVETO.SQLAuditor.Business.Rules
Imports System.Resources

Public Class PageQueryLimitation

    Inherits ContentWizardPage

    Private _title As String = "Script Limitation"
    Private _description As String = "This script cannot always run because of the script limitation"
    Private m_rule As SQLAuditorRuleBase = Nothing

    Private Shared m_singleTonPage As PageQueryLimitation = Nothing
    ''' <summary>
    ''' Shared cache of the generated script; only one page instance exists, and it is emptied
    ''' whenever Rule is set so that a new rule regenerates.
    ''' </summary>
    Private Shared m_scriptString As String = String.Empty

    Public Property Rule() As SQLAuditorRuleBase
        Get
            Return m_rule
        End Get
        Set(ByVal Value As SQLAuditorRuleBase)
            m_rule = Value
            m_scriptString = String.Empty
        End Set
    End Property

    ''' <summary>
    ''' The first call builds the page; later calls reuse it and only swap the rule.
    ''' </summary>
    Public Shared Sub CreateSingleTon(ByVal rule As SQLAuditorRuleBase)
        If m_singleTonPage Is Nothing Then
            m_singleTonPage = New PageQueryLimitation()
        End If
        m_singleTonPage.Rule = rule
    End Sub

    Public Shared ReadOnly Property SingleTonPage() As PageQueryLimitation
        Get
            Return m_singleTonPage
        End Get
    End Property

    Protected Overrides Sub Page_Load()
        MyBase.Page_Load()
        Title = _title
        Description() = _description
        BackButtonState.Enabled = False
    End Sub

    Protected Overrides Sub Page_Enter()
        MyBase.Page_Enter()

        Dim str As String = "Rule: "
        lnkTitle.Text = str & Rule.RuleTitle
        lnkTitle.Tag = Rule.ReasonURL
        ' The clickable span starts after the prefix, so for "Rule: " (6 characters) and a
        ' 10-character title, characters 6 to 15 are the link.
        lnkTitle.LinkArea = New LinkArea(str.Length, Rule.RuleTitle.Length)

        txtScriptLimitation.Text = Rule.HTMLMessageWhyScriptCantAlwaysRun

        If Rule.ScriptLimitationKBUrl = String.Empty Then

            lnkKB.Visible = False
            ' With the knowledge base link hidden, the text box grows by that link's height to
            ' take its space.
            txtScriptLimitation.Height = 100 + lnkKB.Height
        Else
            Dim strKB As String = "Knowledge Base: "
            lnkKB.Text = strKB & Rule.ScriptLimitationKBUrl
            lnkKB.Tag = Rule.ScriptLimitationKBUrl
            lnkKB.LinkArea = New LinkArea(strKB.Length, Rule.ScriptLimitationKBUrl.Length)
        End If

    End Sub

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)

        Dim IsShowNext As Boolean
        Dim dtStart As DateTime = DateTime.Now

        ' Going Back and Next again with the same rule reuses the script, so the timed span covers
        ' generation only the first time.
        If m_scriptString = String.Empty Then
            m_scriptString = Rule.ScriptGenerate
        End If
        IsShowNext = Rule.IsRunScript
        Startup.PageQueryAnalyzer.SetQueryAnalysisNextPage(Startup.TaskForm.WizardHost, m_scriptString, IsShowNext, IsShowNext)
        Startup.PageQueryAnalyzer.AddTimeTaken(DateTime.Now.Subtract(dtStart))
        Startup.PageQueryAnalyzer.SetTimeTakenCaption()
    End Sub

    Private Sub lnkTitle_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTitle.LinkClicked, lnkKB.LinkClicked
        ' Serves both link labels; each Tag holds the URL set in Page_Enter.
        Process.Start(CType(sender, LinkLabel).Tag.ToString)
    End Sub

    Public Sub SetBackAndNextVisibleState(ByVal vis As Boolean)
        NextButtonState.Visible = vis
        BackButtonState.Visible = vis
        CancelButtonState.Text = IIf(vis, "&Cancel", "&Close").ToString
    End Sub

    Private Sub txtScriptLimitation_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtScriptLimitation.LinkClicked
        Process.Start(e.LinkText)
    End Sub

End Class
