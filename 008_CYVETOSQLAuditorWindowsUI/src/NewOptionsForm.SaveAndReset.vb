' Writes the options dialog's control values into the shared Configuration settings and into the
' rule objects held by CYVETOGeneral.RuleCollection, persists them, and restores defaults on
' reset. Saving follows one path: OK, Apply or closing the form leads to SaveOptions, which runs
' SaveDataSet and then SaveOtherOptions; SaveOtherOptions fills the rule objects in memory through
' SaveDateTimeValidation and SaveRuleOptions, then persists them with RuleCollection.SaveAll.
' dataEntryControl1.ApplyButtonEnabled serves as the form's unsaved-changes flag: the change
' handlers set it, a successful save clears it, and the Closing handler reads it to decide whether
' to prompt. Each reset handler either sets controls back to fixed values or calls a rule's
' ResetRuleOptions and then reloads that rule's controls. With Option Compare Text, string
' comparisons made with = in this file ignore case.
Option Compare Text

Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.Common
Imports CYVETO.SQLAuditor.Common
Imports System.Data.OleDb

Imports System.Text.RegularExpressions

Partial Public Class NewOptionsForm
    Inherits BaseForm


    ''' <summary>
    ''' Collation and rule settings are first written to the in-memory rule objects, and only the
    ''' SaveAll call near the end persists them. Any code that changes a rule option must therefore
    ''' run before that call, or the change is not saved with this Apply.
    ''' </summary>
    Private Function SaveOtherOptions() As Boolean

        ' Line breaks are removed so that a wrapped or pasted value is stored as a single-line
        ' file name.
        clsLocalDataHandling.ISQLFileName = Me.txtISQLFileName.Text.Replace(Environment.NewLine, String.Empty)
        Configuration.IsProvideFeedbackWithSound = Me.chkFeedbackSound.Checked

        ' Picks one of three sources: the non-USA default, the USA default, or, when neither radio
        ' is checked, whatever text is in the collation combo box.
        If Me.radDefaultNonUSAEnglish.Checked Then
                Configuration.DatabaseCollation = Configuration.DatabaseCollationNonUSADefaultValue
        ElseIf Me.radDefaultUSA.Checked Then
                Configuration.DatabaseCollation = Configuration.DatabaseCollationUSADefaultValue
            Else
                Configuration.DatabaseCollation = Me.cboCollation.Text
        End If


            ' The rule object is taken from the shared collection and changed in place. The CType
            ' throws if the registered rule for this id is not of this class.
            Dim cr As Rules.RuleDbCollationVsUserDefinedCollation = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleDbCollationVsUserDefinedCollation), Rules.RuleDbCollationVsUserDefinedCollation)
            cr.MyRuleOption.CheckColumnCollation = Me.chkCollationAllColumns.Checked
            cr.MyRuleOption.IsCheckAllDatabase = Me.radCheckCollationAllDatabase.Checked

            'Save the Date Time validation options
            SaveDateTimeValidation()

        ' Save the Standard Proc description text
        Dim description As String = txtStandardProcDescription.Text.Trim()
        Dim startTag As String = "/*"
        Dim endTag As String = "*/"
        If Not description.StartsWith(startTag) Then
            description = startTag & description
        End If
        If Not description.EndsWith(endTag) Then
            description = description & endTag
        End If
        Configuration.StandardProcDescription = description

        ' Save Regex for the Stored Proc description
        Configuration.StandardProcDescriptionRegex = Me.txtStandardProcDescriptionRegex.Text

        ' save prefix excluded for system stored procedures
        Configuration.StoredProcedureSystemPrefix = Me.txtStoredProcedureSystemPrefix.Text

        ' save prefix excluded for common stored procedures
        Configuration.StoredProcedureExcludedPrefix = Me.txtStoredProcedureExcludedPrefix.Text

        'save general rule options
        SaveRuleOptions()

        ' SaveAll returns a count. The optimization page reloads its rules only when the count is
        ' above zero, so that page shows the newly saved options.
        If (CYVETOGeneral.RuleCollection.SaveAll() > 0) Then
            Startup.Page05a1DatabaseOptimization.ReloadRules()
        End If


        Configuration.AllowSendUsageLogToCYVETO = chkSendInfo.Checked
        ' SetPopularityState is called only on a real change of the flag, not on every save.
        If Configuration.EnablePopularity <> chkEnablePopularity.Checked Then
            Configuration.EnablePopularity = chkEnablePopularity.Checked
            Startup.Page05a1DatabaseOptimization.SetPopularityState()
        End If

        ' This is the only exit from the function, so the result of SaveOptions depends on
        ' SaveDataSet alone.
        Return True
    End Function

    ''' <summary>
    ''' Each radio button is stored as its own flag. The configuration holds the three values
    ''' independently of one another.
    ''' </summary>
    Private Sub SaveDateTimeValidation()

        Configuration.IsSmallDateTimeValidationSelected = Me.radSmallDateTime.Checked
        Configuration.IsDateTimeValidationSelected = Me.radDateTime.Checked
        Configuration.IsCustomDateTimeValidationSelected = Me.radCustom.Checked

    End Sub

    ''' <summary>
    ''' Copies the rule-related controls into the option objects of the rules in RuleCollection.
    ''' Nothing is persisted here; SaveOtherOptions calls SaveAll afterwards.
    ''' </summary>
    Private Sub SaveRuleOptions()
            Dim ro As Rules.RuleObjectPrefixViolatesConvention = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectPrefixViolatesConvention), Rules.RuleObjectPrefixViolatesConvention)
        ro.MyRuleOption.ColumnNameShouldNotSameWithTableName = chkNamingConventionColumnNameShouldnotBeTableName.Checked
        ro.MyRuleOption.ShouldHaveSameColumnNameInConstraint = chkNamingConventionForeignConstraints.Checked

        ro.MyRuleOption.ShouldCheckTableNameSingularOrPlural = chkNamingConventionTableName.Checked
        ro.MyRuleOption.ShouldCheckTableNameSingular = rdoNamingConventionSingular.Checked

            Dim ruleObject As RuleObjectNameInvalidCharacters

            ' Each radio button's Tag holds a rule index as text. Integer.Parse throws if the Tag
            ' is not numeric, and indexes with no matching rule are skipped.
            For Each vRadioButton As RadioButton In Me.arrayofRuleOptionRadioButtons
                Dim ruleIndex As Integer = Integer.Parse(vRadioButton.Tag.ToString())
                Dim radioRule As SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule(ruleIndex)
                If Not radioRule Is Nothing Then
                    radioRule.Enabled = vRadioButton.Checked
                End If
            Next

        'Data length consistency
            Dim tb As tblRuleDataSet.tblRuleDataTable = CYVETOGeneral.RuleCollection.RuleTable
            ' The grid is bound to a DataTable with one row per data-type check rule. Its
            ' OrderIndex column is the key into the rule collection.
            Dim dgv As DataTable = CType(Me.dgvRuleDataTypeCheck.DataSource, DataTable)

            For Each dr As DataRow In dgv.Rows
                Dim ruleIndex As Integer = CInt(dr(ETempTableField_RuleDataType.OrderIndex.ToString))
                Dim rbase As SQLAuditorRuleBase = CYVETOGeneral.RuleCollection.GetRule(ruleIndex)
                If Not rbase Is Nothing Then
                    ' The per-row Enabled column sets the rule's Selected flag, while the rule's
                    ' Enabled flag below follows the single chkDataTypeConsistent box. Unchecking
                    ' that box therefore disables every listed rule, whatever each row says.
                    rbase.Selected = CBool(dr(ETempTableField_RuleDataType.Enabled.ToString))
                    ' The cast throws InvalidCastException if a listed rule's option is not a
                    ' RuleDataTypeCheckOption.
                    Dim dataTypeOption As RuleDataTypeCheckOption = CType(rbase.RuleOption, RuleDataTypeCheckOption)
                    dataTypeOption.FromDataType = dr(ETempTableField_RuleDataType.DataTypeFrom.ToString()).ToString
                    dataTypeOption.ToDataType = dr(ETempTableField_RuleDataType.DataTypeTo.ToString).ToString
                    dataTypeOption.EnabledRules = Me.chkDataTypeConsistent.Checked
                    dataTypeOption.IsEnglishCharacterSelected = Me.rdbForEnglishCharacters.Checked
                    dataTypeOption.IsUnicodeCharacterSelected = Me.rdbForUnicodeCharacters.Checked
                    dataTypeOption.IsCustomizeCharacterSelected = Me.rdbForCustomizeCharacters.Checked

                    rbase.Enabled = Me.chkDataTypeConsistent.Checked

                End If
            Next

            'Numeric data type check
            Dim vRuleDataTypeCheck As Rules.RuleDatatypeCheck = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleDatatypeBitToSmallInt), Rules.RuleDatatypeCheck)
            ' The three numeric narrowing options are stored on the rule registered under the
            ' RuleDatatypeBitToSmallInt id.
            vRuleDataTypeCheck.MyRuleOption.EnableToChangeBigintToInt = chkNumericDataTypeInt.Checked
            vRuleDataTypeCheck.MyRuleOption.EnableToChangeIntToSmallint = chkNumericDataTypeSmallint.Checked
            vRuleDataTypeCheck.MyRuleOption.EnableToChangeSmallintToTinyint = chkNumericDataTypeTinyint.Checked

        'Naming Convetion-Invalid characters
            ruleObject = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectNameInvalidCharacters), RuleObjectNameInvalidCharacters)
            ' The character list is saved as typed. The check boxes decide which object kinds the
            ' rule applies to.
            ruleObject.MyRuleOption.IsColumnSelected = Me.chkInvalidCharacterColumns.Checked
        ruleObject.MyRuleOption.IsOnlyAlphanumericValid = Me.radNamingAlphanumeric.Checked
            ruleObject.MyRuleOption.InvalidCharacterString = Me.txtInvalidCharacters.Text
            ruleObject.MyRuleOption.IsTableSelected = Me.chkInvalidCharacterTable.Checked
            ruleObject.MyRuleOption.IsViewSelected = Me.chkInvalidCharacterView.Checked
            ruleObject.MyRuleOption.IsTriggerSelected = Me.chkInvalidCharacterTrigger.Checked
            ruleObject.MyRuleOption.IsSPSelected = Me.chkInvalidCharacterSP.Checked

            'invalid char in data
            rule_CheckInvalidCharInData.MyRuleOption.IsTreatAsFullWord = Me.rdbInvalidCharInDataCheckWords.Checked
            rule_CheckInvalidCharInData.MyRuleOption.InvalidCharacterString = Me.txtInvalidCharInDataInvalidCharString.Text
            rule_CheckInvalidCharInData.MyRuleOption.SpecialWords = Me.txtInvalidCharInDataSpecialWords.Text


            'PK column type
            If Me.radPKColumn_Int.Checked Then
                rule_PrimaryKeyColumnDataType.MyRuleOption.ShouldBeDataType = RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.Int
            ElseIf Me.radPKColumn_RowGuid.Checked Then
                rule_PrimaryKeyColumnDataType.MyRuleOption.ShouldBeDataType = RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.RowGuid
            End If

            ' The reserved-word and consistent-column options are written last. Each writes only
            ' to its own rule object.
            Me.SaveReservedWordsOpotions()
        Me.SaveRuleConsistentColumnOptions()
    End Sub

    ''' <summary>
    ''' AndAlso short-circuits, so SaveOtherOptions runs only when SaveDataSet succeeds. Disabling
    ''' Apply afterwards clears the unsaved-changes flag that OptionsForm_OnClosing reads.
    ''' </summary>
    Private Function SaveOptions() As Boolean
        Dim isSaved As Integer = 0
        If Me.SaveDataSet AndAlso Me.SaveOtherOptions() Then
            isSaved = 1
        End If

        If isSaved <> 0 Then
            Me.dataEntryControl1.ApplyButtonEnabled = False
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Excluded reserved words are kept in two places: the IsExcluded column of tblReservedWords,
    ''' updated through clsLocalDataHandling, and the option text of the reserved-word rule.
    ''' </summary>
    Private Sub SaveReservedWordsOpotions()

        Dim RuleObject As Rules.RuleObjectNameIsReservedWord
        Dim excludedReservedWords As String = Me.txtExcludedReservedWords.Text.Trim()
        ' Line breaks become commas so that one-per-line and comma-separated entries both work,
        ' and single quotes are dropped. For example, "SELECT" + newline + "ORDER" becomes
        ' "SELECT,ORDER", and "a,,b" produces an empty entry that the loop skips.
        excludedReservedWords = excludedReservedWords.Replace(Environment.NewLine, ",")
        excludedReservedWords = excludedReservedWords.Replace("'", String.Empty)
        ' Every exclusion is cleared first, so a word removed from the text box becomes checked
        ' again. Only the words still listed are then marked as excluded.
        Dim sql As String = "update tblReservedWords set IsExcluded=false"
        Dim result As Integer = clsLocalDataHandling.ExecuteNonQuery(sql, Nothing)

        If Not excludedReservedWords = String.Empty Then
            Dim arrayofReservedWords() As String = excludedReservedWords.Split(",".ToCharArray())
            For Each vExcludedReservedWord As String In arrayofReservedWords
                If vExcludedReservedWord.Trim() = String.Empty Then
                    Continue For
                End If
                ' OleDb binds the ? placeholder by position, not by parameter name. A word with no
                ' matching KeywordID row updates nothing.
                Dim sql1 As String = "update tblReservedWords set IsExcluded=true where KeywordID=?"
                clsLocalDataHandling.ExecuteNonQuery(sql1, New OleDbParameter() {New OleDbParameter("KeywordID", vExcludedReservedWord.Trim())})
            Next
        End If

        RuleObject = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectNameIsReservedWord), Rules.RuleObjectNameIsReservedWord)
            ' The rule stores the raw trimmed text, still containing line breaks and quotes, not
            ' the normalized list used for the table.
            RuleObject.MyRuleOption.ExcludedreservedWords = Me.txtExcludedReservedWords.Text.Trim()
            RuleObject.MyRuleOption.CheckFutureKeywords = Me.chkNamingFutureKeywords.Checked


    End Sub

    Private Sub SaveRuleConsistentColumnOptions()
        Dim consistentPrimaryKeyRule As RuleColumnConsistentPrimaryKey = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleColumnConsistentPrimaryKey), RuleColumnConsistentPrimaryKey)

        ' The three controls map directly to the consistent-primary-key rule's options. They are
        ' persisted later by SaveAll.
        consistentPrimaryKeyRule.MyRuleOption.IsDefaultSuffix = Me.radConsistentColumnDefaultSuffix.Checked
        consistentPrimaryKeyRule.MyRuleOption.OtherSuffix = Me.txtConsistentColumnSuffix.Text
        consistentPrimaryKeyRule.MyRuleOption.IsTreatAsPrimaryKey = Me.radConsistentColumnPrimary.Checked

    End Sub

    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Load_Init()
    End Sub


    ''' <summary>
    ''' The Boolean result is ignored. If the save fails, Apply stays enabled, so the form still
    ''' counts as changed.
    ''' </summary>
    Private Sub ApplyOptions(ByVal sender As Object, ByVal e As EventArgs)
        Me.SaveOptions()
    End Sub

    Private Sub CancelButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Setting this flag makes OptionsForm_OnClosing return at once, discarding unsaved changes
        ' without a prompt.
        Me.IsCancelButtonClicked = True
        Me.Close()
    End Sub

    Private Sub OkButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        CYVETOSound.playSound(CYVETOGeneral.SoundType.OKNextButtonClicked)
        ' Setting this flag makes OptionsForm_OnClosing save without asking the user.
        Me.isOkButtonClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the form as changed. When sender is Nothing, as in the call from
    ''' MakeStandardColumnModifiedFlag, only Apply is enabled and the reset buttons are left as they
    ''' are.
    ''' </summary>
    Private Sub OptionsValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
chkInvalidCharacterSP.CheckedChanged, chkInvalidCharacterTrigger.CheckedChanged, _
chkInvalidCharacterView.CheckedChanged, chkInvalidCharacterTable.CheckedChanged, _
txtOtherInvalidCharacters.TextChanged, txtInvalidCharInDataSpecialWords.TextChanged, _
txtInvalidCharInDataOtherChar.TextChanged, chkInvalidCharacterColumns.CheckedChanged

        If Not sender Is Nothing Then
            Me.EnableResetButton(CType(sender, Control))
            Me.btnResetAll.Enabled = True
        End If
        Me.dataEntryControl1.ApplyButtonEnabled = True
    End Sub

    ''' <summary>
    ''' Check all parent elements to see if they are Tab type. 
    ''' Enables Reset button for these tabs
    ''' </summary>
    Private Sub EnableResetButton(ByVal sender As Control)
        ' Walks up the parent chain until it reaches a control of the same type as
        ' tpgCharacterColumns, or the top. If no such ancestor exists, nothing is enabled.
        While Not sender.GetType Is Me.tpgCharacterColumns.GetType AndAlso Not sender.Parent Is Nothing
            sender = sender.Parent
        End While
        If Not sender.GetType Is Me.tpgCharacterColumns.GetType Then
            Return
        End If

        For Each vControl As Control In sender.Controls
            ' Only the page's direct children are searched. A button whose text is "&Reset"
            ' normalizes to "reset" and matches at index 0, and the first match ends the search.
            If vControl.Text.ToLower.Replace("&", String.Empty).Trim.IndexOf("reset") = 0 Then
                vControl.Enabled = True
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Cancel skips everything. With unsaved changes, OK counts as Yes; otherwise the user is
    ''' asked. Yes saves and keeps the form open if the save fails, No closes without saving, and
    ''' Cancel keeps the form open.
    ''' </summary>
    Private Sub OptionsForm_OnClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Me.IsCancelButtonClicked Then
            Return
        End If
        If Me.dataEntryControl1.ApplyButtonEnabled Then
            Dim result As Integer
            If Me.isOkButtonClicked Then
                ' The DialogResult value is stored in an Integer and compared against the enum
                ' values below.
                result = DialogResult.Yes
            Else
                result = SqlAuditorMessageBox.Question(Me, "Do you want to save the changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
            If result = DialogResult.Yes Then ' Yes
                If Not Me.SaveOptions() Then
                    e.Cancel = True
                End If

            ElseIf result = DialogResult.No Then 'No
            Else
                e.Cancel = True
                Return
            End If
        End If

        ' A selected index of 0 is not recorded, so m_lastPageIndex keeps its earlier value when
        ' the first tab is open.
        If Me.dgdUserDefinedNamingConvention.SelectedIndex > 0 Then
            Me.m_lastPageIndex = Me.dgdUserDefinedNamingConvention.SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Updates the standard fields
    ''' </summary>
    ''' <param name="sender">Objects that trigger this click (eg. button)</param>
    ''' <param name="e">Click arguments</param>
    Private Sub UpdateStandardColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewStandardColumn.Click, btnEditStandardColumn.Click
        ' If any standard column already has the timestamp type, the edit form is told not to
        ' allow timestamp. The exception is editing that same timestamp row, which re-enables it
        ' below.
        Dim dr() As DataRow = dsStandardColumns.tblOptionStandardColumns.Select(String.Format("{0}='timestamp'", dsStandardColumns.tblOptionStandardColumns.DatatypeColumn.ColumnName))

        Dim allowEditTimeStampField As Boolean = True
        If dr.Length > 0 Then
            allowEditTimeStampField = False

        End If

        Dim formType As EnumEditFormType

        Dim standardColumnRow As tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow
        If sender Is Me.btnEditStandardColumn Then
            ' The grid's row index is mapped through DefaultView, so the correct DataRow is edited
            ' even when the view is sorted.
            standardColumnRow = CType(Me.dsStandardColumns.tblOptionStandardColumns.DefaultView(Me.dgvStandardColumns.CurrentCell.RowIndex).Row, tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow)

            If standardColumnRow.Datatype.ToLower() = "timestamp" Then
                allowEditTimeStampField = True
            End If
            formType = EnumEditFormType.EditRecord
        Else
            ' The new row is only created here. It is added to the table after the dialog returns
            ' OK, so Cancel simply discards it.
            standardColumnRow = dsStandardColumns.tblOptionStandardColumns.NewtblOptionStandardColumnsRow()
            standardColumnRow.ColumnName = "New Column"
            standardColumnRow.Description = String.Empty
            formType = EnumEditFormType.NewRecord
        End If
        Using editForm As New StandardColumnEditForm(formType, Me.dsDataType.tblOptionsDataType, standardColumnRow, allowEditTimeStampField)

            ' For an edit, the dialog changes the existing row directly, so on OK only the reset
            ' buttons and the modified flags need updating.
            If editForm.ShowDialog(Me) = DialogResult.OK Then
                If sender Is Me.btnNewStandardColumn Then
                    Me.dsStandardColumns.tblOptionStandardColumns.AddtblOptionStandardColumnsRow(standardColumnRow)
                    Me.SetStandardColumnButtonsState()

                End If
                Me.btnResetStandardColumn.Enabled = True
                Me.btnResetAll.Enabled = True
                Me.MakeStandardColumnModifiedFlag()
            End If
        End Using

    End Sub

    Private Sub NameConventionsEditClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnNameConventionEdit.Click
        'Open New Name Convention Edit Form
        Dim namingConventionRow As tblOptionNamingConventionsDataSet.tblOptionNamingConventionsRow = CType(dsNamingConvention.tblOptionNamingConventions.DefaultView(dgvNamingConvetions.CurrentRow.Index).Row, tblOptionNamingConventionsDataSet.tblOptionNamingConventionsRow)

        ' The dialog edits the bound row in place. The grid is refreshed afterwards to show the
        ' new values.
        Dim editForm As New NameConventionEditForm(namingConventionRow)

        If editForm.ShowDialog(Me) = DialogResult.OK Then
            Me.btnResetNamingConventions.Enabled = True
            Me.btnResetAll.Enabled = True
            dgvNamingConvetions.Refresh()
        End If

    End Sub

    Private Sub SetStandardColumnButtonsState()
        ' Edit and Delete are enabled only when the table holds at least one row.
        Me.btnEditStandardColumn.Enabled = dsStandardColumns.tblOptionStandardColumns.Count > 0
        Me.btnDeleteStandardColumn.Enabled = dsStandardColumns.tblOptionStandardColumns.Count > 0
    End Sub

    Private Sub btnDeleteStandardColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteStandardColumn.Click
        ' The confirmation names the value in the current row's first cell.
        If SqlAuditorMessageBox.WaringOkCancel(String.Format("Delete '{0}'?", Me.dgvStandardColumns.CurrentRow.Cells(0).Value.ToString())) = DialogResult.OK Then
            ' delete row from datagridview
            CType(Me.dgvStandardColumns.CurrentRow.DataBoundItem, DataRowView).Delete()

            ' enable reset all button
            Me.btnResetStandardColumn.Enabled = True
            Me.btnResetAll.Enabled = True
            ' setup state for needed buttons
            Me.SetStandardColumnButtonsState()

            ' flags to say the standards columns are updated
            MakeStandardColumnModifiedFlag()
        End If
    End Sub

    ''' <summary>
    ''' Reuses the existing dataset when there is one, clearing its rows before the service refills
    ''' it, so any bindings to dsStandardColumns remain valid.
    ''' </summary>
    Private Sub LoadStandardColumnData()
        If dsStandardColumns Is Nothing Then
            dsStandardColumns = New tblOptionStandardColumnsDataSet
        Else
            dsStandardColumns.tblOptionStandardColumns.Rows.Clear()
        End If

        Dim tblOptionStandardColumns As New tblOptionStandardColumnsService
        tblOptionStandardColumns.GetAll(dsStandardColumns)
    End Sub

    Private Sub btnStandardColumnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetStandardColumn.Click
        If Me.GetUserConfirmed Then
            Me.ResetStandardColumn()
        End If
    End Sub

    Private Sub ResetStandardColumn()
        ' clear all data: the rows are marked deleted, so the stored rows are deleted only when
        ' the options are saved
        For Each row As DataRow In dsStandardColumns.tblOptionStandardColumns.Select()
            ' Select() returns an array snapshot, so deleting rows while looping does not change
            ' the collection being enumerated.
            row.Delete()
        Next

        ' fill data with original factory data set
        Dim list As String() = New String() {"DateCreated,datetime,(getdate()),8", _
                                                "DateUpdated,datetime,(getdate()),8", _
                                                "EmpUpdated,varchar,(suser_sname()),150", _
                                                "CYVETOTimestamp,timestamp,,8"}

        ' Each entry is "name,type,default,length" split on commas. For example,
        ' "EmpUpdated,varchar,(suser_sname()),150" gives ColumnName EmpUpdated, Datatype varchar,
        ' DefaultValue (suser_sname()) and length text 150. The timestamp entry has an empty
        ' default, and a default containing a comma would shift the fields.
        Dim item As String
        For Each item In list
            Dim temp As String() = item.Split(","c)
            Dim dr As tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow
            dr = dsStandardColumns.tblOptionStandardColumns.NewtblOptionStandardColumnsRow
            dr.ColumnName = temp(0)
            dr.Datatype = temp(1)
            dr.DefaultValue = temp(2)
            dr.DataLength = IntegerHelper.Parse(temp(3), 8)
            dr.Description = String.Empty
            dr.AllowNulls = True
            dr.WithCheck = False
            dsStandardColumns.tblOptionStandardColumns.AddtblOptionStandardColumnsRow(dr)
        Next

        ' After restoring the defaults, this section's own reset button is disabled, while
        ' SetStandardColumnButtonsState refreshes Edit and Delete.
        Me.btnResetStandardColumn.Enabled = False
        Me.SetStandardColumnButtonsState()
        MakeStandardColumnModifiedFlag()
    End Sub

    ''' <summary>
    ''' Besides enabling Apply, this sets updatedStandardColumns, which records that the standard
    ''' column rows changed.
    ''' </summary>
    Private Sub MakeStandardColumnModifiedFlag()
        OptionsValueChanged(Nothing, Nothing)
        Me.updatedStandardColumns = True
    End Sub

    ''' <summary>
    ''' Editing a cell enables the reset buttons only. Apply is not enabled by this handler.
    ''' </summary>
    Private Sub OptionNamingConventionsRowChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNamingConvetions.CellValueChanged
        Me.btnResetNamingConventions.Enabled = True
        Me.btnResetAll.Enabled = True
    End Sub

    Private Sub btnResetRelationships_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetRelationships.Click
        If Me.GetUserConfirmed Then
            Me.ResetRelationships(sender)
        End If
    End Sub

    Private Sub ResetRelationships(ByVal sender As Object)

        Me.rdbUpdateCascade.Checked = True
        Me.rdbNotDeleteCascade.Checked = True
        Me.rdbUseNotForReplication.Checked = True
        ' Whichever button was passed in is disabled. When called from btnResetAll_Click, that is
        ' the Reset All button, and this section's own reset button stays enabled.
        CType(sender, Button).Enabled = False
    End Sub

    Private Sub btnResetDataTypeText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetDataTypeText.Click
        If Me.GetUserConfirmed Then
            Me.ResetDataTypeText(sender)
        End If
    End Sub

    Private Sub ResetDataTypeText(ByVal sender As Object)
        ' Restores the fixed defaults: English characters and the consistency check switched on.
        Me.rdbForEnglishCharacters.Checked = True
        Me.chkDataTypeConsistent.Checked = True
        CType(sender, Button).Enabled = False
    End Sub

    Private Sub btnResetCharacterColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCharacterColumns.Click
        If Me.GetUserConfirmed Then
            Me.ResetCharacterColumns(sender)
        End If
    End Sub

    Private Sub ResetCharacterColumns(ByVal sender As Object)

        ' The character-column section has one default to restore: not allowing nulls.
        Me.rdbNotAllowNull.Checked = True
        CType(sender, Button).Enabled = False
    End Sub

    Private Sub btnResetInvalidCharacters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInvalidCharacters.Click
        If Me.GetUserConfirmed Then
            Me.ResetInvalidCharacters(sender, e)
        End If
    End Sub

    Private Sub ResetInvalidCharacters(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The rule's options are reset, then loaded, and the controls are refilled from the rule,
        ' so the screen shows the restored values.
        Dim ro As RuleObjectNameInvalidCharacters = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectNameInvalidCharacters), RuleObjectNameInvalidCharacters)
        ro.ResetRuleOptions()
        ro.LoadRuleOptions()
        Me.LoadRuleObjectNameInvalidCharacters()
        CType(sender, Button).Enabled = False
    End Sub

    ''' <summary>
    ''' Asks once, then runs each section's reset without further prompts by calling the reset
    ''' routines and the click handlers directly with this button as sender. Excluded reserved words
    ''' and the stored procedure prefixes are not part of this sequence.
    ''' </summary>
    Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click
        If Not Me.GetUserConfirmed Then Return

        Me.ResetCharacterColumns(sender)
        Me.ResetCollation()
        Me.ResetDataTypeText(sender)
        Me.ResetDateData()
        Me.ResetInvalidCharacters(sender, e)
        Me.ResetInvalidCharInData(sender)
        Me.ResetNamingConventions()
        Me.ResetRelationships(sender)
        Me.ResetStandardColumn()
        Me.btnResetConsistentColumn_Click(sender, e)
        Me.btnResetPKColumnOptions_Click(sender, e)
        Me.btnResetNumericDataType_Click(sender, e)
        Me.btnResetAll.Enabled = False

    End Sub

    ''' <summary>
    ''' Resets the reserved-word rule's options and refills the controls from it, without a
    ''' confirmation prompt.
    ''' </summary>
    Private Sub btnResetExcludedReservedWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetExcludedReservedWords.Click
        Dim RuleObject As Rules.RuleObjectNameIsReservedWord
        RuleObject = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectNameIsReservedWord), Rules.RuleObjectNameIsReservedWord)

        RuleObject.ResetRuleOptions()
        Me.LoadReservedWordsOptions()
    End Sub

    Private Sub btnResetConsistentColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetConsistentColumn.Click
        Dim consistentPrimaryKeyRule As RuleColumnConsistentPrimaryKey = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleColumnConsistentPrimaryKey), RuleColumnConsistentPrimaryKey)


        ' The rule is reset first so that LoadRuleConsistentColumnOptions reads the restored
        ' values into the controls.
        consistentPrimaryKeyRule.ResetRuleOptions()
        Me.LoadRuleConsistentColumnOptions()
    End Sub

    Private Sub btnResetPKColumnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetPKColumnOptions.Click
        ' The primary-key rule field is reset, then the radio buttons are reloaded from it.
        rule_PrimaryKeyColumnDataType.ResetRuleOptions()
        Me.LoadColumnPrimaryKeyAsRowGuid()
    End Sub

    Private Sub btnResetNumericDataType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetNumericDataType.Click
        Dim vRuleDataTypeCheck As Rules.RuleDatatypeCheck = CType(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleDatatypeBitToSmallInt), Rules.RuleDatatypeCheck)

        vRuleDataTypeCheck.ResetRuleOptions()
        Me.LoadRuleNumericDataTypeOptions()
    End Sub

    Private Sub btnResetCollation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCollation.Click
        Me.ResetCollation()
    End Sub

    ''' <summary>
    ''' Both prefix text boxes share this handler, so a change in either enables the prefix reset
    ''' button and Apply.
    ''' </summary>
    Private Sub txtStoredProcedureSystemPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStoredProcedureSystemPrefix.TextChanged, txtStoredProcedureExcludedPrefix.TextChanged
        btnResetStoredProcedureSystemPrefix.Enabled = True
        btnResetAll.Enabled = True
        dataEntryControl1.ApplyButtonEnabled = True
    End Sub

    ''' <summary>
    ''' txtStoredProcedureExcludedPrefix is also listed here, so a change in that box also enables
    ''' the stored procedure comment reset button.
    ''' </summary>
    Private Sub txtStandardProcDescriptionRegex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStandardProcDescriptionRegex.TextChanged, txtStoredProcedureExcludedPrefix.TextChanged
        Me.btnResetDefaultValueForSPComments.Enabled = True
        Me.btnResetAll.Enabled = True
        Me.dataEntryControl1.ApplyButtonEnabled = True
    End Sub

    ''' <summary>
    ''' Opens the dialog on the first tab whose Tag contains the rule index padded to two digits.
    ''' For example, 7 becomes "07", and 12 stays "12". The match is a substring test, so "07" also
    ''' matches a Tag such as "107".
    ''' </summary>
    Friend Shared Function ShowOptions(ByVal ruleIndex As Integer) As DialogResult
        Dim optionsForm As New NewOptionsForm
        Dim indexPrefix As String = ruleIndex.ToString.PadLeft(2, "0"c)
        For pageIndex As Integer = 0 To optionsForm.dgdUserDefinedNamingConvention.TabPages.Count - 1
            If Not optionsForm.dgdUserDefinedNamingConvention.TabPages(pageIndex).Tag Is Nothing Then
                If optionsForm.dgdUserDefinedNamingConvention.TabPages(pageIndex).Tag.ToString.IndexOf(indexPrefix) >= 0 Then
                    optionsForm.dgdUserDefinedNamingConvention.SelectedIndex = pageIndex
                    Exit For
                End If
            End If


        Next

        ' The Finally block clears the flag and disposes the form even if ShowDialog throws, and
        ' the dialog result is returned to the caller.
        Try
            optionsForm.m_isShowSelectedOptions = True
            Return optionsForm.ShowDialog
        Finally
            optionsForm.m_isShowSelectedOptions = False
            optionsForm.Dispose()
        End Try
    End Function

    Private Sub chkInvalidCharInDataSelectAllDefaultChar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvalidCharInDataSelectAllDefaultChar.Click
        ' Copies the select-all state to every character box. Setting Checked from code does not
        ' raise the boxes' Click handlers, so the state is recomputed once, below.
        For Each chk As CheckBox In arrayofRuleOptionInvalidCharInData
            chk.Checked = chkInvalidCharInDataSelectAllDefaultChar.Checked
        Next
        Me.SetInvalidCharInDataControlState()

        Me.EnableResetButton(CType(sender, Control))
        Me.OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' In character mode, counts the checked boxes and joins their Tags into the invalid-character
    ''' string. In word mode, only the special-words box is usable.
    ''' </summary>
    Private Sub SetInvalidCharInDataControlState()
        If Me.rdbInvalidCharInDataCheckChars.Checked Then
            Me.txtInvalidCharInDataSpecialWords.Enabled = False
            Me.pnlInvalidCharInDataCheckInvalidChars.Enabled = True
            Dim i As Integer = 0
            Dim invalidCharString As String = String.Empty
            For Each chk As CheckBox In Me.arrayofRuleOptionInvalidCharInData
                If chk.Checked Then
                    i += 1
                    invalidCharString = String.Format("{0}{1}", invalidCharString, chk.Tag)
                End If
            Next

            ' The select-all box becomes tri-state. For example, with four boxes, four checked
            ' gives Checked, none gives unchecked, and two gives Indeterminate.
            If i = Me.arrayofRuleOptionInvalidCharInData.Length Then
                Me.chkInvalidCharInDataSelectAllDefaultChar.Checked = True
                Me.chkInvalidCharInDataSelectAllDefaultChar.CheckState = CheckState.Checked
            ElseIf i = 0 Then
                Me.chkInvalidCharInDataSelectAllDefaultChar.Checked = False
            Else
                Me.chkInvalidCharInDataSelectAllDefaultChar.CheckState = CheckState.Indeterminate
            End If

            ' The typed extra characters come first, followed by the Tags of the checked boxes in
            ' array order.
            Me.txtInvalidCharInDataInvalidCharString.Text = Me.txtInvalidCharInDataOtherChar.Text & invalidCharString

        Else
            Me.txtInvalidCharInDataSpecialWords.Enabled = True
            Me.pnlInvalidCharInDataCheckInvalidChars.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Each character box and the extra-character text box share this handler: it rebuilds the
    ''' character string, enables the tab's reset button, and marks the form as changed.
    ''' </summary>
    Private Sub chkInvalidCharInDataUnrecognizedChar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvalidCharInDataChr9.Click, chkInvalidCharInDataChr10.Click, chkInvalidCharInDataChr13.Click, chkInvalidCharInDataUnrecognizedChar.Click, txtInvalidCharInDataOtherChar.TextChanged
        Me.SetInvalidCharInDataControlState()

        Me.EnableResetButton(CType(sender, Control))
        Me.OptionsValueChanged(sender, e)
    End Sub

End Class
