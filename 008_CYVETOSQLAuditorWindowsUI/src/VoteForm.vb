Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.DataAnalysis

''' <summary>
''' Asks the user's opinion of one rule. A user who is not logged in logs in first or votes
''' anonymously; the vote is kept on the rule and sent to the rule usage service.
''' </summary>
Public Class VoteForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Private m_rule As SQLAuditorRuleBase
    Private lblTitle As New Label
    Private grpOpinion As New GroupBox
    Private lblComments As New Label
    Private txtComments As New TextBox
    Private WithEvents btnOK As New Button
    Private btnCancel As New Button

    Public Sub New(ByVal rule As SQLAuditorRuleBase)
        MyBase.New()
        m_rule = rule
        InitializeComponent()
        lblTitle.Text = String.Format("Rule {0}", m_rule.RuleTitle)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        lblTitle.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        lblTitle.SetBounds(12, 12, 376, 32)
        grpOpinion.Text = "Your opinion"
        grpOpinion.SetBounds(12, 48, 376, 146)
        ' Each choice carries the opinion value it stands for.
        Dim captions() As String = {"I &agree", "I &don't agree", "&Too hard to implement", "&Ignored/Not important to me", "I don't &know"}
        Dim opinions() As Integer = {0, 1, 2, 3, 9}
        For i As Integer = 0 To captions.Length - 1
            Dim opt As New RadioButton
            opt.Text = captions(i)
            opt.Tag = CType(opinions(i), ERuleAgreement)
            opt.SetBounds(12, 20 + i * 24, 350, 22)
            opt.Checked = (opt.Tag.Equals(m_rule.RuleAgreementState) OrElse i = 0 AndAlso m_rule.RuleAgreementState < 0)
            grpOpinion.Controls.Add(opt)
        Next
        lblComments.Text = "&Comments:"
        lblComments.SetBounds(12, 202, 376, 18)
        txtComments.Multiline = True
        txtComments.SetBounds(12, 222, 376, 48)
        btnOK.Text = "&Vote"
        btnOK.SetBounds(232, 280, 75, 23)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.SetBounds(313, 280, 75, 23)
        Me.Controls.AddRange(New Control() {lblTitle, grpOpinion, lblComments, txtComments, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(400, 315)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Vote"
        Me.ResumeLayout(False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Without a contact the user logs in or chooses the anonymous vote first.
        If Configuration.CYVETOContactID <= 0 Then
            Dim login As New LoginForm
            If login.ShowDialog(Me) <> DialogResult.OK Then Return
            Configuration.IsAnonymousVote = login.IsAnonymousVote
        End If

        Dim opinion As ERuleAgreement = ERuleAgreement.NoVote
        ' Every control in the group is a RadioButton, and the checked one supplies the opinion
        ' from its Tag. It stays NoVote if none is checked.
        For Each opt As RadioButton In grpOpinion.Controls
            If opt.Checked Then opinion = CType(opt.Tag, ERuleAgreement)
        Next

        m_rule.Vote(Configuration.CYVETOContactIDForLogUsage, opinion, txtComments.Text)
        ' The vote is recorded on the rule, then sent asynchronously as an integer opinion. The
        ' form closes with OK without waiting for the send.
        DataAnalysisManager.SingleTonDataAnalysisManager.VoteForSingleRuleAsync(m_rule.RuleIntID, CInt(opinion), txtComments.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
