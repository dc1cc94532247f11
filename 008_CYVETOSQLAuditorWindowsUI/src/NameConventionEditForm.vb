Option Compare Text

Imports CYVETO.SQLAuditor.RAD.Data

''' <summary>
''' Dialog that edits the prefix and excluded prefix of the passed naming convention row in place;
''' the row is written only when OK is clicked.
''' </summary>
Public Class NameConventionEditForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    ''' <summary>
    ''' This is the caller's own row, edited in place. Nothing is written to it until OK is clicked.
    ''' </summary>
    Private m_row As tblOptionNamingConventionsDataSet.tblOptionNamingConventionsRow
    Private lblTitle As New Label
    Private lblPrefix As New Label
    Private txtPrefix As New TextBox
    Private lblExcludedPrefix As New Label
    Private txtExcludedPrefix As New TextBox
    Private lblDefaults As New Label
    Private WithEvents btnDefault As New Button
    Private WithEvents btnOK As New Button
    Private btnCancel As New Button

    ''' <summary>
    ''' The boxes start from the row's current values. The defaults only appear in a label until
    ''' Default copies them into the boxes.
    ''' </summary>
    Public Sub New(ByVal namingConventionRow As tblOptionNamingConventionsDataSet.tblOptionNamingConventionsRow)
        MyBase.New()
        InitializeComponent()
        m_row = namingConventionRow
        lblTitle.Text = String.Format("Edit Naming Convention - {0} ({1})", m_row.ObjectType, m_row.Description)
        lblDefaults.Text = String.Format("Defaults: prefix '{0}', excluded prefix '{1}'", m_row.PrefixDefaultValue, m_row.ExcludedPrefixDefaultValue)
        txtPrefix.Text = m_row.PrefixValue
        txtExcludedPrefix.Text = m_row.ExcludedPrefixValue
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        lblTitle.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        lblTitle.SetBounds(12, 12, 376, 20)
        lblPrefix.Text = "&Prefix:"
        lblPrefix.SetBounds(12, 44, 100, 20)
        txtPrefix.SetBounds(116, 42, 272, 21)
        lblExcludedPrefix.Text = "E&xcluded prefix:"
        lblExcludedPrefix.SetBounds(12, 72, 100, 20)
        txtExcludedPrefix.SetBounds(116, 70, 272, 21)
        lblDefaults.SetBounds(12, 100, 376, 20)
        btnDefault.Text = "&Default"
        btnDefault.SetBounds(12, 130, 75, 23)
        btnOK.Text = "OK"
        btnOK.SetBounds(232, 130, 75, 23)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.SetBounds(313, 130, 75, 23)
        Me.Controls.AddRange(New Control() {lblTitle, lblPrefix, txtPrefix, lblExcludedPrefix, txtExcludedPrefix, lblDefaults, btnDefault, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(400, 165)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Naming Convention"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Only the boxes change here, so Cancel after Default still leaves the row as it was.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefault.Click
        txtPrefix.Text = m_row.PrefixDefaultValue
        txtExcludedPrefix.Text = m_row.ExcludedPrefixDefaultValue
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Both values are trimmed before they are written, so " tbl " is stored as "tbl".
        m_row.PrefixValue = txtPrefix.Text.Trim
        m_row.ExcludedPrefixValue = txtExcludedPrefix.Text.Trim
        ' Setting DialogResult before Close makes ShowDialog return OK. Cancel instead returns
        ' Cancel with the row untouched.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
