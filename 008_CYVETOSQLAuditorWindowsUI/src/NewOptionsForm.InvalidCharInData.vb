' Handles the invalid-character-in-data options of the options form. Loading copies the rule's
' stored option into two complementary radio buttons, a group of checkboxes and two text boxes,
' then refreshes which controls are enabled. Reset asks for confirmation, restores the rule's
' defaults, reloads the controls and disables the reset button that was clicked. The same partial
' class also handles editing custom date data and starting the query tool from the path the user
' typed.
Option Strict On
Option Explicit On 

Imports CYVETO.Framework.Exceptions
Imports CYVETO.SQLAuditor.RAD.Data.dstSQLAuditor
Imports CYVETO.SQLAuditor.RAD.Common
Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Business.DataAnalysis
Imports CYVETO.SQLAuditor.Business

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.Framework.Registration

Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Public Delegate Sub LoadCollationDelegate()

#Region " Options Data Members "

#End Region

#Region " Options Handling "

    Private Enum ETempTableField_RuleDataType
        OrderIndex = 0
        Enabled = 1
        DataTypeFrom = 2
        DataTypeTo = 3
        DataTypeString = 4
    End Enum

#End Region

    ''' <summary>
    ''' Bound to Click rather than CheckedChanged on both radio buttons. It flags the options as
    ''' changed, updates the dependent controls' enabled state, and passes the clicked control to
    ''' EnableResetButton.
    ''' </summary>
    Private Sub rdbInvalidCharInDataCheckChars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbInvalidCharInDataCheckWords.Click, rdbInvalidCharInDataCheckChars.Click

        Me.OptionsValueChanged(sender, e)

        Me.SetInvalidCharInDataControlState()

        Me.EnableResetButton(DirectCast(sender, Control))

    End Sub

#Region " Load Options  "


    ' Load Options value to form
    Private Sub LoadRuleOption_RuleCheckInvalidCharInData()

        ' The two buttons are set as complements, so exactly one of them is checked after loading.
        Me.rdbInvalidCharInDataCheckWords.Checked = rule_CheckInvalidCharInData.MyRuleOption.IsTreatAsFullWord
        Me.rdbInvalidCharInDataCheckChars.Checked = Not rule_CheckInvalidCharInData.MyRuleOption.IsTreatAsFullWord

        Dim strCurrentInvalidString As String
        strCurrentInvalidString = rule_CheckInvalidCharInData.MyRuleOption.InvalidCharacterString

        For Each chbCurrent As CheckBox In Me.arrayofRuleOptionInvalidCharInData

            ' A box is checked when its Tag text occurs anywhere in what is left of the string.
            ' Example: stored "#$@x" with tags "#" and "$" checks both boxes and leaves "@x". Each
            ' matched tag is removed before the next box is tested, so when tags overlap, the
            ' order of the array decides the result.
            chbCurrent.Checked = (strCurrentInvalidString.IndexOf(chbCurrent.Tag.ToString()) >= 0)

            ' Remove the invalid char from the original string
            strCurrentInvalidString = strCurrentInvalidString.Replace(chbCurrent.Tag.ToString(), String.Empty)

        Next

        ' Whatever no checkbox accounted for goes into the free-text box, so loading and saving
        ' together keep every stored character.
        Me.txtInvalidCharInDataOtherChar.Text = strCurrentInvalidString
        Me.txtInvalidCharInDataSpecialWords.Text = Me.rule_CheckInvalidCharInData.MyRuleOption.SpecialWords

        ' The radio buttons changed above, so the enabled state of the dependent controls must be
        ' refreshed here as well.
        Me.SetInvalidCharInDataControlState()

    End Sub

#End Region


#Region " Sub Reset Form button click "

    Private Sub btnResetInvalidCharInData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInvalidCharInData.Click

        ' If the user has confirmed, then reset all data
        If GetUserConfirmed() Then

            Me.ResetInvalidCharInData(sender)

        End If

    End Sub

    Private Sub ResetInvalidCharInData(ByVal sender As Object)

        ' The rule's options go back to their defaults first, then the reload below shows them.
        ' The sender must be a Button, or the cast throws InvalidCastException.
        Me.rule_CheckInvalidCharInData.ResetRuleOptions()

        Me.LoadRuleOption_RuleCheckInvalidCharInData()

        DirectCast(sender, Button).Enabled = False

    End Sub

#End Region

    Private Sub btnEditCustomDateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCustomDateData.Click

        Dim frmEditDateData As New DateDataEditForm

        ' The current date-time validation settings are saved before the dialog opens. Only an OK
        ' result enables the reset buttons, reloads the settings and flags the options as changed;
        ' Cancel leaves the form untouched.
        SaveDateTimeValidation()

        If frmEditDateData.ShowDialog = DialogResult.OK Then
            btnResetDateData.Enabled = True
            btnResetAll.Enabled = True
            LoadDateTimeValidation()
            OptionsValueChanged(sender, e)
        End If

    End Sub

    Private Sub btnOpenQueryAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenQueryAnalyzer.Click
        Try
            ' Process.Start opens the typed path through the shell. Only Win32Exception, raised
            ' when the file cannot be found or resolved, turns into an error message; any other
            ' exception reaches the caller.
            System.Diagnostics.Process.Start(Me.txtISQLFileName.Text)
        Catch ex As System.ComponentModel.Win32Exception
            SqlAuditorMessageBox.ShowError(String.Format("The file is not exist or the fule path is required if it is not included in the Environment paths."))
        End Try

    End Sub

    Private Sub dataEntryControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataEntryControl1.Load

    End Sub
End Class
