' Loads the options dialog. It copies saved configuration values, the rule options from
' RuleCollection, and the naming-convention and standard-column tables into the form's controls.
' Load_Init is the entry point: it calls Options_Init, which calls LoadRuleOptions, which in turn
' calls one loader per rule. Most change handlers are attached only after their controls have been
' filled, so loading does not count as an edit. Handlers declared with Handles are the exception
' and can fire while loading. The invalid-character checkboxes share the isFromSelectAllCheckbox
' flag, which holds off recalculation while they are toggled as a group. Option Compare Text makes
' the string comparisons case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.BusinessService

Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

#Region "My Methods"

    Private Sub Load_Init()

        If Not m_isShowSelectedOptions Then
            ' Reopens the last page the user viewed, or page 0 if that index is out of range. For
            ' example, m_lastPageIndex 5 with 4 tabs gives 0. This is skipped when the form is
            ' opened to show selected options.
            dgdUserDefinedNamingConvention.SelectedIndex = IIf(m_lastPageIndex >= 0 And m_lastPageIndex < dgdUserDefinedNamingConvention.TabCount, m_lastPageIndex, 0)
        End If

        Options_Init()

        ' By default all standard columns are checked
        SetStandardColumnButtonsState()

        ' Apply starts disabled. Each AddHandler below adds a new subscription, so if Load_Init
        ' ran twice, one click would run its handler twice.
        dataEntryControl1.ApplyButtonEnabled = False
        AddHandler dataEntryControl1.CancelClicked, AddressOf CancelButtonClick
        AddHandler dataEntryControl1.ApplyClicked, AddressOf ApplyOptions
        AddHandler dataEntryControl1.OKClicked, AddressOf OkButtonClick


    End Sub

    Private Sub Options_Init()

        ' Load Script Names
        txtISQLFileName.Text = clsLocalDataHandling.ISQLFileName

        'Load the Feedback sound setting
        chkFeedbackSound.Checked = Configuration.IsProvideFeedbackWithSound

        ' Checked is set before the handler is attached, so loading the saved value does not raise
        ' OptionsValueChanged. The same order is used for every control below.
        chkSendInfo.Checked = Configuration.AllowSendUsageLogToCYVETO
        AddHandler chkSendInfo.CheckedChanged, AddressOf OptionsValueChanged

        ' Load the Collation list
        LoadCollationList()

        'Popularity
        chkEnablePopularity.Checked = Configuration.EnablePopularity
        AddHandler chkEnablePopularity.CheckedChanged, AddressOf OptionsValueChanged

        ' The table is filled before RowChanging is hooked, so the rows loaded here never reach
        ' dsNamingConventionRowChanging.
        dsNamingConvention = New tblOptionNamingConventionsDataSet
        Dim businessservice As New tblOptionNamingConventionsService

        businessservice.GetAll(dsNamingConvention)
        AddHandler dsNamingConvention.tblOptionNamingConventions.RowChanging, AddressOf dsNamingConventionRowChanging

        ' Naming conventions can be edited in place, but rows cannot be added or removed through
        ' the grid.
        dsNamingConvention.tblOptionNamingConventions.DefaultView.AllowDelete = False
        dsNamingConvention.tblOptionNamingConventions.DefaultView.AllowNew = False
        ' With AutoGenerateColumns off, the grid shows only the columns defined on it, not every
        ' column of the table.
        dgvNamingConvetions.AutoGenerateColumns = False

        ' The view is sorted by the column named after OrderByIndex, so rows appear in their
        ' stored order rather than in load order.
        dsNamingConvention.tblOptionNamingConventions.DefaultView.Sort = CYVETO.SQLAuditor.RAD.DatabaseSchema.tblOptionNamingConventionsTable.OrderByIndex.ToString
        dgvNamingConvetions.DataSource = dsNamingConvention.tblOptionNamingConventions.DefaultView

        ' Load the Standard columns
        LoadStandardColumnData()
        ' LoadStandardColumnData must run first because it supplies dsStandardColumns. Hooking
        ' RowChanged afterwards keeps the initial load out of dsStandardColumnsRowChanged.
        AddHandler dsStandardColumns.tblOptionStandardColumns.RowChanged, AddressOf dsStandardColumnsRowChanged

        GenerateDataTypeTable()
        dgvStandardColumns.AutoGenerateColumns = False

        ' Add New record allowance
        dsStandardColumns.tblOptionStandardColumns.DefaultView.AllowNew = True
        dsStandardColumns.tblOptionStandardColumns.DefaultView.AllowEdit = True
        dsStandardColumns.tblOptionStandardColumns.DefaultView.AllowDelete = True
        dgvStandardColumns.DataSource = dsStandardColumns.tblOptionStandardColumns.DefaultView

        'Quality
        txtStandardProcDescriptionRegex.Text = Configuration.StandardProcDescriptionRegex
        txtStandardProcDescription.Text = Configuration.StandardProcDescription
        'Load Rules Options 
        txtStoredProcedureSystemPrefix.Text = Configuration.StoredProcedureSystemPrefix
        txtStoredProcedureExcludedPrefix.Text = Configuration.StoredProcedureExcludedPrefix
        ' LoadRuleOptions sets the rule radio buttons and checkboxes that the block below then
        ' subscribes to. Attaching those handlers first would report every loaded value as a
        ' change.
        LoadRuleOptions()


        AddHandler cboCollation.SelectedIndexChanged, AddressOf OptionsValueChanged
        AddHandler txtISQLFileName.TextChanged, AddressOf OptionsValueChanged
        AddHandler txtStandardProcDescription.TextChanged, AddressOf OptionsValueChanged
        AddHandler txtStandardProcDescriptionRegex.TextChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotAllowEmptyInNullableField.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotAllowEmpty.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotAllowNull.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbUpdateCascade.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotUpdateCascade.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotDeleteCascade.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbDeleteCascade.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbUseNotForReplication.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler rdbNotUseNotForReplication.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler chkFeedbackSound.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler radPKColumn_Int.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler radPKColumn_RowGuid.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler txtExcludedReservedWords.TextChanged, AddressOf OptionsValueChanged

        AddHandler radConsistentColumnOtherSuffix.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler radConsistentColumnNotPrimary.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler txtConsistentColumnSuffix.TextChanged, AddressOf OptionsValueChanged
        AddHandler chkNamingConventionColumnNameShouldnotBeTableName.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler chkNamingConventionForeignConstraints.CheckedChanged, AddressOf OptionsValueChanged

        AddHandler chkNamingFutureKeywords.CheckedChanged, AddressOf OptionsValueChanged

        AddHandler chkCollationAllColumns.CheckedChanged, AddressOf OptionsValueChanged

        AddHandler chkNumericDataTypeInt.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler chkNumericDataTypeSmallint.CheckedChanged, AddressOf OptionsValueChanged
        AddHandler chkNumericDataTypeTinyint.CheckedChanged, AddressOf OptionsValueChanged

    End Sub

    ''' <summary>
    ''' Sets the date validation radio buttons and builds a one-line summary of the custom From/To
    ''' range. Each end is either a signed day offset or an absolute date.
    ''' </summary>
    Private Sub LoadDateTimeValidation()

        radSmallDateTime.Checked = Configuration.IsSmallDateTimeValidationSelected

        radDateTime.Checked = Configuration.IsDateTimeValidationSelected

        radCustom.Checked = Configuration.IsCustomDateTimeValidationSelected

        Dim future As String = "in the future"
        Dim past As String = "in the past"

        Dim strFrom As String
        Dim strTo As String
        Dim strFormat As String

        strFormat = "{0} day{1} {2}"
        If IsNumeric(Configuration.DateFrom) = True Then
            ' For example, 5 gives "5 days in the future" and -1 gives "1 day in the past". The
            ' plural "s" is added only above 1, and 0 counts as future.
            strFrom = String.Format(strFormat, Math.Abs(IntegerHelper.Parse(Configuration.DateFrom.ToString, 0)), IIf(Math.Abs(IntegerHelper.Parse(Configuration.DateFrom.ToString, 0)) > 1, "s", String.Empty), IIf(IntegerHelper.Parse(Configuration.DateFrom.ToString, 0) >= 0, future, past))
        Else
            ' A value that is not numeric is read as a date and shown in short date form. An empty
            ' value, or one DateTime.Parse rejects, falls back to the configured default text.
            Try
                If Configuration.DateFrom = "" Then
                    strFrom = Configuration.DateFromDefaultValue
                Else
                    Dim dateFrom As DateTime = DateTime.Parse(Configuration.DateFrom)
                    strFrom = dateFrom.ToShortDateString
                End If
            Catch
                strFrom = Configuration.DateFromDefaultValue
            End Try

        End If

        ' Same formatting as DateFrom. For example, DateFrom "-7" and DateTo "0" produce "From 7
        ' days in the past To 0 day in the future".
        If IsNumeric(Configuration.DateTo) = True Then
            strTo = String.Format(strFormat, Math.Abs(IntegerHelper.Parse(Configuration.DateTo.ToString, 0)), IIf(Math.Abs(IntegerHelper.Parse(Configuration.DateTo.ToString, 0)) > 1, "s", String.Empty), IIf(IntegerHelper.Parse(Configuration.DateTo.ToString, 0) >= 0, future, past))
        Else
            Try
                If Configuration.DateTo = "" Then
                    strTo = Configuration.DateToDefaultValue
                Else
                    Dim dateTo As DateTime = DateTime.Parse(Configuration.DateTo)
                    strTo = dateTo.ToShortDateString
                End If
            Catch
                strTo = Configuration.DateToDefaultValue
            End Try

        End If
        txtCustomDateData.Text = String.Format("From {0} To {1}", strFrom, strTo)

    End Sub


    ''' <summary>
    ''' Applies every rule's stored settings to its controls, then fills the popularity labels and
    ''' the "more" links, then calls the per-rule loaders.
    ''' </summary>
    Private Sub LoadRuleOptions()
        ' Add controls
        LoadDateTimeValidation()

        ' The array is kept in a field for use elsewhere on the form. Its first three entries are
        ' paired by index with the popularity labels below, so their order must stay NotAllowNull,
        ' NotAllowEmpty, NotAllowEmptyInNullableField.
        arrayofRuleOptionRadioButtons = New RadioButton() {rdbNotAllowNull, _
                                                                rdbNotAllowEmpty, _
                                                                rdbNotAllowEmptyInNullableField, _
                                                                rdbUpdateCascade, _
                                                                rdbNotUpdateCascade, _
                                                                rdbDeleteCascade, _
                                                                rdbNotDeleteCascade, _
                                                                rdbUseNotForReplication, _
                                                                rdbNotUseNotForReplication}
        Dim currentRule As SQLAuditorRuleBase
        Dim currentRuleID As Integer

        For Each currentRadioButton As RadioButton In arrayofRuleOptionRadioButtons
            ' Each radio button's Tag holds its rule ID. If no rule matches, the button keeps its
            ' current state.
            currentRuleID = IntegerHelper.Parse(currentRadioButton.Tag.ToString, 0)
            currentRule = RuleCollection.GetRule(currentRuleID)
            If currentRule IsNot Nothing Then currentRadioButton.Checked = currentRule.Enabled
        Next

        ' Set up popularity
        Dim arrayofPopularityLabel() As Label = New Label() {lblPopularityNotAllowNull, _
                                                            lblPopularityNotAllowEmpty, _
                                                            lblPopularityNoEmptyInNullable}

        ' Label i shows the figures for the rule on radio button i, so this loop covers only the
        ' first three buttons.
        For i As Integer = 0 To arrayofPopularityLabel.Length - 1
            currentRuleID = IntegerHelper.Parse(arrayofRuleOptionRadioButtons(i).Tag.ToString, 0)
            currentRule = RuleCollection.GetRule(currentRuleID)
            If currentRule IsNot Nothing Then
                ' Agreement is SelectedTimes/TotalTimes and implementation is
                ' ImplementTimes/SelectedTimes, with a zero denominator shown as 0. For example,
                ' 30 selected in 120 with 15 implemented shows 25.00% agreement (30 in 120) and
                ' 50.00% implementation (15 in 30).
                arrayofPopularityLabel(i).Text = String.Format("Popularity: {2} Agreement ({0} in {1}), {4} Implementation ({3} in {0})", currentRule.SelectedTimes, currentRule.TotalTimes, CDbl(IIf(currentRule.TotalTimes = 0, 0, currentRule.SelectedTimes * 1 / currentRule.TotalTimes)).ToString("P2"), currentRule.ImplementTimes, CDbl(IIf(currentRule.SelectedTimes = 0, 0, currentRule.ImplementTimes * 1 / currentRule.SelectedTimes)).ToString("P2"))
            Else
                arrayofPopularityLabel(i).Text = "not available"
            End If
        Next

        'Prepare for LinkLabel
        Dim strMore As String = "more"
        Dim arrayOfLinkLabel() As LinkLabel = New LinkLabel() {LinkUpdateCascade, LinkDeleteCascade, LinkNotForReplication}
        Dim currentLinkLabel As LinkLabel
        Dim currentLinkLabelRuleID As Integer
        Dim currentLinkLabelRule As SQLAuditorRuleBase
        For Each currentLinkLabel In arrayOfLinkLabel
            currentLinkLabelRuleID = IntegerHelper.Parse(currentLinkLabel.Tag.ToString, 0)
            currentLinkLabelRule = RuleCollection.GetRule(currentLinkLabelRuleID)
            If currentLinkLabelRule IsNot Nothing Then
                currentLinkLabel.Text = currentLinkLabelRule.RuleDescription & " " & strMore
                ' The link area covers only the trailing "more". For example, a 20-character
                ' description makes text of 25 characters, with the link starting at 21 for 4
                ' characters.
                currentLinkLabel.LinkArea = New LinkArea(currentLinkLabel.Text.Length - strMore.Length, strMore.Length)
                currentLinkLabel.Tag = currentLinkLabelRule.ReasonURL
            End If
        Next

        'Load DataTypeConsistentCheck options
        LoadRuleDataTypeOptions()

        ' Load invalid characters
        LoadRuleObjectNameInvalidCharacters()

        ' Load check invalid char in data
        LoadRuleCheckInvalidCharInData()

        ' Load primary key as rowguid
        LoadColumnPrimaryKeyAsRowGuid()

        ' Load reserved words
        LoadReservedWordsOptions()

        ' Load consistent column
        LoadRuleConsistentColumnOptions()

        ' Load naming conversion
        LoadRuleNamingConventionOptions()

    End Sub

    ''' <summary>
    ''' Builds an in-memory table with one row per Unicode-to-non-Unicode type rule and binds it to
    ''' dgvRuleDataTypeCheck.
    ''' </summary>
    Private Sub LoadRuleDataTypeOptions()
        Dim dt As New DataTable
        dt.Columns.Add(ETempTableField_RuleDataType.OrderIndex.ToString, GetType(Integer))
        dt.Columns.Add(ETempTableField_RuleDataType.Enabled.ToString, GetType(Boolean))
        dt.Columns.Add(ETempTableField_RuleDataType.DataTypeFrom.ToString)
        dt.Columns.Add(ETempTableField_RuleDataType.DataTypeTo.ToString)
        dt.Columns.Add(ETempTableField_RuleDataType.DataTypeString.ToString)
        ' One slot each for the nchar, nvarchar and ntext rules. All three rules must exist,
        ' because they are used without a check for Nothing.
        Dim dataTypeCheck() As RuleDatatypeCheck = New RuleDatatypeCheck(2) {}
        dataTypeCheck(0) = RuleCollection.GetRule(ERuleID.RuleDatatypeNcharToChar)
        dataTypeCheck(1) = RuleCollection.GetRule(ERuleID.RuleDatatypeNvarcharToVarchar)
        dataTypeCheck(2) = RuleCollection.GetRule(ERuleID.RuleDatatypeNtextToText)

        ' The shared settings (enabled, character set) are read from the nchar rule only. The rows
        ' below carry each rule's own selection and data types.
        Dim ruleoption As RuleDataTypeCheckOption = dataTypeCheck(0).RuleOption
        chkDataTypeConsistent.Checked = ruleoption.EnabledRules
        rdbForEnglishCharacters.Checked = ruleoption.IsEnglishCharacterSelected
        rdbForUnicodeCharacters.Checked = ruleoption.IsUnicodeCharacterSelected
        rdbForCustomizeCharacters.Checked = ruleoption.IsCustomizeCharacterSelected
        ' The per-type grid is editable only in custom mode. Changing Enabled also raises
        ' dgvEnabledChanged, which sets the row colour.
        dgvRuleDataTypeCheck.Enabled = rdbForCustomizeCharacters.Checked
        Dim currentRow As DataRow
        Dim currentRuleDataType As RuleDatatypeCheck
        Dim arrayofString() As String
        For Each currentRuleDataType In dataTypeCheck
            currentRow = dt.NewRow
            arrayofString = currentRuleDataType.DataTypeString.Split(","c)
            currentRow(ETempTableField_RuleDataType.OrderIndex.ToString) = currentRuleDataType.OrderIndex
            currentRow(ETempTableField_RuleDataType.Enabled.ToString) = currentRuleDataType.Selected
            ' Each rule's RuleOption must be a RuleDataTypeCheckOption, or the CType throws.
            currentRow(ETempTableField_RuleDataType.DataTypeFrom.ToString) = CType(currentRuleDataType.RuleOption, RuleDataTypeCheckOption).FromDataType
            currentRow(ETempTableField_RuleDataType.DataTypeTo.ToString) = CType(currentRuleDataType.RuleOption, RuleDataTypeCheckOption).ToDataType
            currentRow(ETempTableField_RuleDataType.DataTypeString.ToString) = currentRuleDataType.DataTypeString
            dt.Rows.Add(currentRow)
        Next
        dgvRuleDataTypeCheck.AutoGenerateColumns = False
        dgvRuleDataTypeCheck.DataSource = dt

        LoadRuleNumericDataTypeOptions()

    End Sub

    ''' <summary>
    ''' RuleDatatypeBitToSmallInt must exist, because its option is read without a check for Nothing.
    ''' </summary>
    Private Sub LoadRuleNumericDataTypeOptions()
        Dim NumericRuleDataTypeCheck As RuleDatatypeCheck = RuleCollection.GetRule(ERuleID.RuleDatatypeBitToSmallInt)

        chkNumericDataTypeInt.Checked = NumericRuleDataTypeCheck.MyRuleOption.EnableToChangeBigintToInt
        chkNumericDataTypeSmallint.Checked = NumericRuleDataTypeCheck.MyRuleOption.EnableToChangeIntToSmallint
        chkNumericDataTypeTinyint.Checked = NumericRuleDataTypeCheck.MyRuleOption.EnableToChangeSmallintToTinyint

    End Sub
    ''' <summary>
    ''' Passes True so the checkbox handlers are attached. The False form refreshes the values
    ''' without subscribing again.
    ''' </summary>
    Private Sub LoadRuleObjectNameInvalidCharacters()
        LoadRuleObjectNameInvalidCharacters(True)
    End Sub
    Private Sub LoadRuleObjectNameInvalidCharacters(ByVal needHandleEvent As Boolean)
        Dim ruleInvalidChar As RuleObjectNameInvalidCharacters = RuleCollection.GetRule(ERuleID.RuleObjectNameInvalidCharacters)
        Dim InvalidCharacterString As String = ruleInvalidChar.MyRuleOption.InvalidCharacterString
        Dim otherInvalidCharacterString As String = InvalidCharacterString
        Dim checked As Boolean = True
        ' Tab order is assigned in reverse. The predefined checkboxes get 30, 29, 28 and so on, in
        ' the order of the group's Controls collection.
        Dim index As Integer = 31
        For Each ctrl As Control In grpInvalidCharacters.Controls
            If ctrl.GetType Is GetType(CheckBox) Then
                Dim currentCheckbox As CheckBox = CType(ctrl, CheckBox)
                ' Only checkboxes with text under 10 characters count as single-character boxes.
                ' Longer captions, such as the select-all box, are skipped here and in the other
                ' loops.
                If ctrl.Text.Length < 10 Then
                    index -= 1
                    ctrl.TabIndex = index
                    Dim char_ As String = ParseInvalidChar(currentCheckbox.Text)
                    If InvalidCharacterString.IndexOf(char_) >= 0 Then
                        currentCheckbox.Checked = True
                        ' Every stored character that has its own checkbox is removed from the
                        ' copy, so only the remainder shows as "other". For example, stored "#@x"
                        ' with boxes for # and @ checks both boxes and leaves "x".
                        otherInvalidCharacterString = otherInvalidCharacterString.Replace(char_, String.Empty)
                    Else
                        currentCheckbox.Checked = False
                        ' Any unticked predefined box means the select-all checkbox must end up
                        ' unticked.
                        checked = False
                    End If
                    If (needHandleEvent) Then
                        AddHandler currentCheckbox.CheckedChanged, AddressOf CalculateInvalidCharacters
                        AddHandler currentCheckbox.CheckedChanged, AddressOf OptionsValueChanged
                    End If
                End If
            End If
        Next

        chkSelectPredefinedCharacters.Checked = checked
        txtOtherInvalidCharacters.Text = otherInvalidCharacterString

        txtInvalidCharacters.Text = InvalidCharacterString
        chkInvalidCharacterTable.Checked = ruleInvalidChar.MyRuleOption.IsTableSelected
        chkInvalidCharacterView.Checked = ruleInvalidChar.MyRuleOption.IsViewSelected
        chkInvalidCharacterTrigger.Checked = ruleInvalidChar.MyRuleOption.IsTriggerSelected
        chkInvalidCharacterSP.Checked = ruleInvalidChar.MyRuleOption.IsSPSelected
        chkInvalidCharacterColumns.Checked = ruleInvalidChar.MyRuleOption.IsColumnSelected

        ' Setting these radio buttons fires radNamingInvalidChars_CheckedChanged, which enables or
        ' disables the character group to match.
        radNamingAlphanumeric.Checked = ruleInvalidChar.MyRuleOption.IsOnlyAlphanumericValid
        radNamingInvalidChars.Checked = Not ruleInvalidChar.MyRuleOption.IsOnlyAlphanumericValid

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. The character group is usable only in "invalid characters" mode,
    ''' and any switch counts as an edit and enables the reset button.
    ''' </summary>
    Private Sub radNamingInvalidChars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNamingInvalidChars.CheckedChanged, radNamingAlphanumeric.CheckedChanged
        grpInvalidCharacters.Enabled = Me.radNamingInvalidChars.Checked
        OptionsValueChanged(sender, e)
        btnResetInvalidCharacters.Enabled = True
    End Sub

    Private Sub LoadRuleCheckInvalidCharInData()

        ' Get Rule
        rule_CheckInvalidCharInData = CType(RuleCollection.GetRule(ERuleID.RuleCheckInvalidCharactersInData), RuleCheckInvalidCharactersInData)

        ' Tag
        chkInvalidCharInDataUnrecognizedChar.Tag = "口"
        ' Each checkbox's Tag holds the character it stands for: carriage return, line feed and
        ' tab.
        chkInvalidCharInDataChr13.Tag = Chr(13)
        chkInvalidCharInDataChr10.Tag = Chr(10)
        chkInvalidCharInDataChr9.Tag = Chr(9)


        ' The array must be built before LoadRuleOption_RuleCheckInvalidCharInData, which is
        ' called next.
        arrayofRuleOptionInvalidCharInData = New CheckBox() {chkInvalidCharInDataChr13, chkInvalidCharInDataChr10, chkInvalidCharInDataChr9, chkInvalidCharInDataUnrecognizedChar}

        LoadRuleOption_RuleCheckInvalidCharInData()

    End Sub

    Private Sub LoadColumnPrimaryKeyAsRowGuid()
        rule_PrimaryKeyColumnDataType = RuleCollection.GetRule(ERuleID.RuleColumnPrimaryKeyAsRowGuid)

        ' Each radio button is checked only on an exact match, so an unknown data type leaves both
        ' unchecked.
        radPKColumn_Int.Checked = rule_PrimaryKeyColumnDataType.MyRuleOption.ShouldBeDataType = RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.Int

        radPKColumn_RowGuid.Checked = rule_PrimaryKeyColumnDataType.MyRuleOption.ShouldBeDataType = RulePrimaryKeyColumnsOption.EPrimaryColumnDataType.RowGuid

    End Sub

    Private Sub LoadReservedWordsOptions()
        Dim rule_ObjectNameIsReservedWord As RuleObjectNameIsReservedWord = RuleCollection.GetRule(ERuleID.RuleObjectNameIsReservedWord)
        txtExcludedReservedWords.Text = rule_ObjectNameIsReservedWord.MyRuleOption.ExcludedreservedWords
        chkNamingFutureKeywords.Checked = rule_ObjectNameIsReservedWord.MyRuleOption.CheckFutureKeywords
    End Sub

    Private Sub LoadRuleConsistentColumnOptions()

        Dim rule As RuleColumnConsistentPrimaryKey = RuleCollection.GetRule(ERuleID.RuleColumnConsistentPrimaryKey)
        ' With the default suffix, txtConsistentColumnSuffix keeps whatever text it already had.
        If rule.MyRuleOption.IsDefaultSuffix Then
            radConsistentColumnDefaultSuffix.Checked = True
        Else
            radConsistentColumnOtherSuffix.Checked = True
            txtConsistentColumnSuffix.Text = rule.MyRuleOption.OtherSuffix
        End If

        radConsistentColumnPrimary.Checked = rule.MyRuleOption.IsTreatAsPrimaryKey
    End Sub

    Private Sub radConsistentColumnOtherSuffix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radConsistentColumnOtherSuffix.CheckedChanged

        ' The custom suffix box is editable only while "other suffix" is chosen.
        txtConsistentColumnSuffix.Enabled = radConsistentColumnOtherSuffix.Checked

    End Sub

    Private Sub LoadRuleNamingConventionOptions()

        Dim rule As RuleObjectPrefixViolatesConvention = RuleCollection.GetRule(ERuleID.RuleObjectPrefixViolatesConvention)
        chkNamingConventionColumnNameShouldnotBeTableName.Checked = rule.MyRuleOption.ColumnNameShouldNotSameWithTableName
        chkNamingConventionForeignConstraints.Checked = rule.MyRuleOption.ShouldHaveSameColumnNameInConstraint
        chkNamingConventionTableName.Checked = rule.MyRuleOption.ShouldCheckTableNameSingularOrPlural
        rdoNamingConventionSingular.Checked = rule.MyRuleOption.ShouldCheckTableNameSingular
    End Sub
    ''' <summary>
    ''' Runs on Click rather than CheckedChanged, so it reacts only to the user. The flag makes each
    ''' box's CalculateInvalidCharacters call return at once. Finally clears the flag and
    ''' recalculates once, even if setting a box throws.
    ''' </summary>
    Private Sub SelectAllPreDefinedCharactersClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectPredefinedCharacters.Click

        Try
            isFromSelectAllCheckbox = True
            For Each ctrl As Control In grpInvalidCharacters.Controls
                If ctrl.GetType Is GetType(CheckBox) Then
                    If ctrl.Text.Trim.Length < 10 Then
                        CType(ctrl, CheckBox).Checked = chkSelectPredefinedCharacters.Checked
                    End If
                End If
            Next
        Finally
            isFromSelectAllCheckbox = False
            CalculateInvalidCharacters(sender, e)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds txtInvalidCharacters from the ticked predefined boxes plus the free text, and sets
    ''' the select-all box to match.
    ''' </summary>
    Private Sub CalculateInvalidCharacters(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherInvalidCharacters.TextChanged
        ' Skips the work while SelectAllPreDefinedCharactersClick toggles every box. That method
        ' does a single recalculation at the end.
        If isFromSelectAllCheckbox Then
            Exit Sub
        End If

        Dim invalidCharacter As String = String.Empty
        Dim allCheck As Boolean = True
        Dim checkCount As Integer = 0
        For Each ctrl As Control In grpInvalidCharacters.Controls
            If ctrl.GetType Is GetType(CheckBox) Then
                If ctrl.Text.Trim.Length < 10 Then
                    If CType(ctrl, CheckBox).Checked Then
                        Dim char_ As String = ParseInvalidChar(ctrl.Text)
                        invalidCharacter += char_
                        checkCount += 1
                    Else
                        allCheck = False
                    End If
                End If
            End If
        Next
        ' Free-text characters are appended after the predefined ones. For example, # and @ ticked
        ' with "x" typed gives "#@x".
        invalidCharacter += txtOtherInvalidCharacters.Text
        txtInvalidCharacters.Text = invalidCharacter
        ' All ticked gives Checked, some ticked gives Indeterminate, and none ticked gives
        ' unchecked. If the group has no predefined boxes at all, allCheck stays True.
        If allCheck Then
            chkSelectPredefinedCharacters.CheckState = CheckState.Checked
            chkSelectPredefinedCharacters.Checked = True
        ElseIf checkCount > 0 Then
            chkSelectPredefinedCharacters.CheckState = CheckState.Indeterminate
        Else
            chkSelectPredefinedCharacters.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Gets the character a checkbox caption stands for. The caption is trimmed, surrounding
    ''' parentheses are removed, and the first character is returned, so "(#)" gives "#". A caption
    ''' with nothing left gives an empty string.
    ''' </summary>
    Private Function ParseInvalidChar(ByVal str As String) As String
        str = str.Trim
        str = str.TrimStart("("c).TrimEnd(")"c)
        If str.Length > 0 Then
            Return str.Chars(0)
        End If
        Return String.Empty
    End Function
    ''' <summary>
    ''' A disabled grid takes the background colour so its rows look inactive. Enabling it restores
    ''' the window colour.
    ''' </summary>
    Private Sub dgvEnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvRuleDataTypeCheck.EnabledChanged
        If dgvRuleDataTypeCheck.Enabled Then
            dgvRuleDataTypeCheck.RowsDefaultCellStyle.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Window)
        Else
            dgvRuleDataTypeCheck.RowsDefaultCellStyle.BackColor = dgvRuleDataTypeCheck.BackgroundColor
        End If
    End Sub


#End Region

End Class
