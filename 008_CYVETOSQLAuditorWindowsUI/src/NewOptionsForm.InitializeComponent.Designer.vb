Partial Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewOptionsForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgdUserDefinedNamingConvention = New System.Windows.Forms.TabControl
        Me.tpgProgramLocations = New System.Windows.Forms.TabPage
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnResetAll = New System.Windows.Forms.Button
        Me.linkAddCustomRule = New System.Windows.Forms.LinkLabel
        Me.chkEnablePopularity = New System.Windows.Forms.CheckBox
        Me.chkSendInfo = New System.Windows.Forms.CheckBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.chkFeedbackSound = New System.Windows.Forms.CheckBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblNote = New System.Windows.Forms.Label
        Me.btnOpenQueryAnalyzer = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtISQLFileName = New System.Windows.Forms.TextBox
        Me.lblQueryAnalyzer = New System.Windows.Forms.Label
        Me.tpgStandardColumn = New System.Windows.Forms.TabPage
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.linkStandardColumn = New System.Windows.Forms.LinkLabel
        Me.btnNewStandardColumn = New System.Windows.Forms.Button
        Me.btnEditStandardColumn = New System.Windows.Forms.Button
        Me.btnDeleteStandardColumn = New System.Windows.Forms.Button
        Me.btnResetStandardColumn = New System.Windows.Forms.Button
        Me.dgvStandardColumns = New System.Windows.Forms.DataGridView
        Me.colStandardColumn_ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStandardColumn_DataType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStandardColumn_DefaultValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStandardColumn_DataLength = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStandardColumn_AllowNulls = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colStandardColumn_WithCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colStandardColumn_Description = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStandardColumnId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpgConsistentColumn = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.radConsistentColumnNotPrimary = New System.Windows.Forms.RadioButton
        Me.radConsistentColumnPrimary = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.radConsistentColumnOtherSuffix = New System.Windows.Forms.RadioButton
        Me.radConsistentColumnDefaultSuffix = New System.Windows.Forms.RadioButton
        Me.txtConsistentColumnSuffix = New System.Windows.Forms.TextBox
        Me.btnResetConsistentColumn = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.tpgNamingConventions = New System.Windows.Forms.TabPage
        Me.chkNamingConventionForeignConstraints = New System.Windows.Forms.CheckBox
        Me.chkNamingConventionColumnNameShouldnotBeTableName = New System.Windows.Forms.CheckBox
        Me.chkNamingConventionTableName = New System.Windows.Forms.CheckBox
        Me.btnNameConventionEdit = New System.Windows.Forms.Button
        Me.dgvNamingConvetions = New System.Windows.Forms.DataGridView
        Me.colObjectType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNamingConventionsDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNamingConventionsPrefix = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNameConventionExcludedPrefix = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNamingConventionsPrefixDefault = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colExcludedPrefixDefault = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomizedPrefix = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.imgInfoForNamingConventions = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.btnResetNamingConventions = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblNamingConventionsNote = New System.Windows.Forms.Label
        Me.lnkNamingConventions = New System.Windows.Forms.LinkLabel
        Me.pnlTableNameOption = New System.Windows.Forms.Panel
        Me.rdoNamingConventionSingular = New System.Windows.Forms.RadioButton
        Me.rdoNamingConventionPlural = New System.Windows.Forms.RadioButton
        Me.tpgNamingReservedWords = New System.Windows.Forms.TabPage
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.chkNamingFutureKeywords = New System.Windows.Forms.CheckBox
        Me.chkNamingReservedKeywords = New System.Windows.Forms.CheckBox
        Me.txtExcludedReservedWords = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnResetExcludedReservedWords = New System.Windows.Forms.Button
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.tpgInvalidCharacter = New System.Windows.Forms.TabPage
        Me.radNamingInvalidChars = New System.Windows.Forms.RadioButton
        Me.radNamingAlphanumeric = New System.Windows.Forms.RadioButton
        Me.linkInvalidCharactersDescription = New System.Windows.Forms.LinkLabel
        Me.btnResetInvalidCharacters = New System.Windows.Forms.Button
        Me.ctlCheckWith = New System.Windows.Forms.GroupBox
        Me.chkInvalidCharacterSP = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharacterTrigger = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharacterView = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharacterTable = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharacterColumns = New System.Windows.Forms.CheckBox
        Me.grpInvalidCharacters = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.chkSelectPredefinedCharacters = New System.Windows.Forms.CheckBox
        Me.txtInvalidCharacters = New System.Windows.Forms.TextBox
        Me.txtOtherInvalidCharacters = New System.Windows.Forms.TextBox
        Me.lblInvalidCharactersNote = New System.Windows.Forms.Label
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.tpgStandardProcDescription = New System.Windows.Forms.TabPage
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.linkStoredProcedureComments = New System.Windows.Forms.LinkLabel
        Me.linkStoredProcedureSystemPrefix = New System.Windows.Forms.LinkLabel
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtStoredProcedureExcludedPrefix = New System.Windows.Forms.TextBox
        Me.txtStoredProcedureSystemPrefix = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnResetStoredProcedureSystemPrefix = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnResetDefaultValueForSPComments = New System.Windows.Forms.Button
        Me.btnTestStandardProcDescription = New System.Windows.Forms.Button
        Me.lblSimpleText = New System.Windows.Forms.Label
        Me.lblRegularExpression = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtStandardProcDescriptionRegex = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtStandardProcDescription = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.tpgColumnDataTypeNumeric = New System.Windows.Forms.TabPage
        Me.btnResetNumericDataType = New System.Windows.Forms.Button
        Me.chkNumericDataTypeTinyint = New System.Windows.Forms.CheckBox
        Me.chkNumericDataTypeSmallint = New System.Windows.Forms.CheckBox
        Me.chkNumericDataTypeInt = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.PictureBox33 = New System.Windows.Forms.PictureBox
        Me.tpgColumnDataTypeDate = New System.Windows.Forms.TabPage
        Me.btnEditCustomDateData = New System.Windows.Forms.Button
        Me.txtCustomDateData = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.radSmallDateTime = New System.Windows.Forms.RadioButton
        Me.radDateTime = New System.Windows.Forms.RadioButton
        Me.radCustom = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnResetDateData = New System.Windows.Forms.Button
        Me.lnklblDateData = New System.Windows.Forms.LinkLabel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.tpgColumnDataTypeText = New System.Windows.Forms.TabPage
        Me.btnResetDataTypeText = New System.Windows.Forms.Button
        Me.pnlDataTypeText = New System.Windows.Forms.Panel
        Me.FromDataTypeComboBox = New System.Windows.Forms.ComboBox
        Me.rdbForCustomizeCharacters = New System.Windows.Forms.RadioButton
        Me.rdbForUnicodeCharacters = New System.Windows.Forms.RadioButton
        Me.rdbForEnglishCharacters = New System.Windows.Forms.RadioButton
        Me.dgvRuleDataTypeCheck = New System.Windows.Forms.DataGridView
        Me.colDataTypeEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colDataTypeChangeFrom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDataTypeChangeTo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDataTypeSource = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOrderIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chkDataTypeConsistent = New System.Windows.Forms.CheckBox
        Me.linkAlwaysUseVarchar = New System.Windows.Forms.LinkLabel
        Me.linkUseRightTextDataType = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.tpgPrimaryKeyDataType = New System.Windows.Forms.TabPage
        Me.btnResetPKColumnOptions = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.radPKColumn_RowGuid = New System.Windows.Forms.RadioButton
        Me.radPKColumn_Int = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.tpgCharacterColumns = New System.Windows.Forms.TabPage
        Me.lblPopularityNoEmptyInNullable = New System.Windows.Forms.Label
        Me.lblPopularityNotAllowEmpty = New System.Windows.Forms.Label
        Me.lblPopularityNotAllowNull = New System.Windows.Forms.Label
        Me.btnResetCharacterColumns = New System.Windows.Forms.Button
        Me.LinkCharacterColumn = New System.Windows.Forms.LinkLabel
        Me.lblNotAllowEmptyInNullableField = New System.Windows.Forms.Label
        Me.rdbNotAllowEmptyInNullableField = New System.Windows.Forms.RadioButton
        Me.lblNotAllowEmpty = New System.Windows.Forms.Label
        Me.rdbNotAllowEmpty = New System.Windows.Forms.RadioButton
        Me.lblNotAllowNull = New System.Windows.Forms.Label
        Me.rdbNotAllowNull = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tpgInvalidCharInData = New System.Windows.Forms.TabPage
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.linkInvalidCharInData = New System.Windows.Forms.LinkLabel
        Me.btnResetInvalidCharInData = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pnlInvalidCharInDataCheckInvalidChars = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkInvalidCharInDataChr9 = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharInDataChr10 = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharInDataChr13 = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharInDataUnrecognizedChar = New System.Windows.Forms.CheckBox
        Me.chkInvalidCharInDataSelectAllDefaultChar = New System.Windows.Forms.CheckBox
        Me.txtInvalidCharInDataInvalidCharString = New System.Windows.Forms.TextBox
        Me.txtInvalidCharInDataOtherChar = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.rdbInvalidCharInDataCheckWords = New System.Windows.Forms.RadioButton
        Me.rdbInvalidCharInDataCheckChars = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtInvalidCharInDataSpecialWords = New System.Windows.Forms.TextBox
        Me.tpgRelationships = New System.Windows.Forms.TabPage
        Me.btnResetRelationships = New System.Windows.Forms.Button
        Me.LinkNotForReplication = New System.Windows.Forms.LinkLabel
        Me.LinkDeleteCascade = New System.Windows.Forms.LinkLabel
        Me.LinkUpdateCascade = New System.Windows.Forms.LinkLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rdbNotUseNotForReplication = New System.Windows.Forms.RadioButton
        Me.rdbUseNotForReplication = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdbDeleteCascade = New System.Windows.Forms.RadioButton
        Me.rdbNotDeleteCascade = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdbNotUpdateCascade = New System.Windows.Forms.RadioButton
        Me.rdbUpdateCascade = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.tpgDatabaseCollation = New System.Windows.Forms.TabPage
        Me.pnlCollationCheckOption = New System.Windows.Forms.GroupBox
        Me.chkCollationAllColumns = New System.Windows.Forms.CheckBox
        Me.radCheckCollationAllDatabase = New System.Windows.Forms.RadioButton
        Me.radCheckCollationCurrentDatabase = New System.Windows.Forms.RadioButton
        Me.pnlCollation = New System.Windows.Forms.GroupBox
        Me.cboCollation = New System.Windows.Forms.ComboBox
        Me.txtUSADefaultCollation = New System.Windows.Forms.TextBox
        Me.radDefaultUSA = New System.Windows.Forms.RadioButton
        Me.txtNonUSACollation = New System.Windows.Forms.TextBox
        Me.radOtherCollation = New System.Windows.Forms.RadioButton
        Me.radDefaultNonUSAEnglish = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.linkCollation = New System.Windows.Forms.LinkLabel
        Me.btnResetCollation = New System.Windows.Forms.Button
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.dataEntryControl1 = New CYVETO.Framework.WindowsUI.DataEntryControl
        Me.Label20 = New System.Windows.Forms.Label
        Me.ofdBrowse = New System.Windows.Forms.OpenFileDialog
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.colDataTypeChangeImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.dgdUserDefinedNamingConvention.SuspendLayout()
        Me.tpgProgramLocations.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgStandardColumn.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStandardColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgConsistentColumn.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgNamingConventions.SuspendLayout()
        CType(Me.dgvNamingConvetions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgInfoForNamingConventions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTableNameOption.SuspendLayout()
        Me.tpgNamingReservedWords.SuspendLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgInvalidCharacter.SuspendLayout()
        Me.ctlCheckWith.SuspendLayout()
        Me.grpInvalidCharacters.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgStandardProcDescription.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgColumnDataTypeNumeric.SuspendLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgColumnDataTypeDate.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgColumnDataTypeText.SuspendLayout()
        Me.pnlDataTypeText.SuspendLayout()
        CType(Me.dgvRuleDataTypeCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgPrimaryKeyDataType.SuspendLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgCharacterColumns.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgInvalidCharInData.SuspendLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.pnlInvalidCharInDataCheckInvalidChars.SuspendLayout()
        Me.tpgRelationships.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgDatabaseCollation.SuspendLayout()
        Me.pnlCollationCheckOption.SuspendLayout()
        Me.pnlCollation.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataEntryControl1, System.Windows.Forms.Control).SuspendLayout()
        Me.SuspendLayout()
        '
        'dgdUserDefinedNamingConvention
        '
        Me.dgdUserDefinedNamingConvention.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgProgramLocations)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgStandardColumn)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgConsistentColumn)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgNamingConventions)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgNamingReservedWords)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgInvalidCharacter)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgStandardProcDescription)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgColumnDataTypeNumeric)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgColumnDataTypeDate)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgColumnDataTypeText)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgPrimaryKeyDataType)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgCharacterColumns)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgInvalidCharInData)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgRelationships)
        Me.dgdUserDefinedNamingConvention.Controls.Add(Me.tpgDatabaseCollation)
        Me.dgdUserDefinedNamingConvention.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgdUserDefinedNamingConvention.HotTrack = True
        Me.dgdUserDefinedNamingConvention.Location = New System.Drawing.Point(8, 3)
        Me.dgdUserDefinedNamingConvention.Multiline = True
        Me.dgdUserDefinedNamingConvention.Name = "dgdUserDefinedNamingConvention"
        Me.dgdUserDefinedNamingConvention.SelectedIndex = 0
        Me.dgdUserDefinedNamingConvention.Size = New System.Drawing.Size(631, 509)
        Me.dgdUserDefinedNamingConvention.TabIndex = 14
        Me.dgdUserDefinedNamingConvention.Tag = ""
        '
        'tpgProgramLocations
        '
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox22)
        Me.tpgProgramLocations.Controls.Add(Me.GroupBox1)
        Me.tpgProgramLocations.Controls.Add(Me.Label22)
        Me.tpgProgramLocations.Controls.Add(Me.Label24)
        Me.tpgProgramLocations.Controls.Add(Me.btnResetAll)
        Me.tpgProgramLocations.Controls.Add(Me.linkAddCustomRule)
        Me.tpgProgramLocations.Controls.Add(Me.chkEnablePopularity)
        Me.tpgProgramLocations.Controls.Add(Me.chkSendInfo)
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox20)
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox23)
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox19)
        Me.tpgProgramLocations.Controls.Add(Me.chkFeedbackSound)
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox10)
        Me.tpgProgramLocations.Controls.Add(Me.PictureBox7)
        Me.tpgProgramLocations.Controls.Add(Me.GroupBox6)
        Me.tpgProgramLocations.Controls.Add(Me.Label16)
        Me.tpgProgramLocations.Controls.Add(Me.lblNote)
        Me.tpgProgramLocations.Controls.Add(Me.btnOpenQueryAnalyzer)
        Me.tpgProgramLocations.Controls.Add(Me.btnBrowse)
        Me.tpgProgramLocations.Controls.Add(Me.txtISQLFileName)
        Me.tpgProgramLocations.Controls.Add(Me.lblQueryAnalyzer)
        Me.tpgProgramLocations.Location = New System.Drawing.Point(4, 58)
        Me.tpgProgramLocations.Name = "tpgProgramLocations"
        Me.tpgProgramLocations.Size = New System.Drawing.Size(623, 447)
        Me.tpgProgramLocations.TabIndex = 2
        Me.tpgProgramLocations.Text = "General"
        Me.tpgProgramLocations.UseVisualStyleBackColor = True
        Me.tpgProgramLocations.Visible = False
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(19, 336)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox22.TabIndex = 53
        Me.PictureBox22.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(85, 318)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 2)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 310)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 51
        Me.Label22.Text = "Rules Options"
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.Location = New System.Drawing.Point(67, 337)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(435, 33)
        Me.Label24.TabIndex = 50
        Me.Label24.Text = "Reset the rule options to their default values. Click the ‘Reset All’ button if yo" & _
            "u want to restore the original rules’ settings. "
        '
        'btnResetAll
        '
        Me.btnResetAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetAll.Location = New System.Drawing.Point(526, 337)
        Me.btnResetAll.Name = "btnResetAll"
        Me.btnResetAll.Size = New System.Drawing.Size(75, 23)
        Me.btnResetAll.TabIndex = 49
        Me.btnResetAll.Text = "Reset &All"
        Me.btnResetAll.UseVisualStyleBackColor = True
        '
        'linkAddCustomRule
        '
        Me.linkAddCustomRule.LinkArea = New System.Windows.Forms.LinkArea(0, 28)
        Me.linkAddCustomRule.Location = New System.Drawing.Point(70, 386)
        Me.linkAddCustomRule.Name = "linkAddCustomRule"
        Me.linkAddCustomRule.Size = New System.Drawing.Size(540, 24)
        Me.linkAddCustomRule.TabIndex = 48
        Me.linkAddCustomRule.TabStop = True
        Me.linkAddCustomRule.Tag = "http://www.vendor.example/cyveto/CodeAuditor/UserGuideCustomRuleforSQL.aspx"
        Me.linkAddCustomRule.Text = "How do I make a custom rule?"
        '
        'chkEnablePopularity
        '
        Me.chkEnablePopularity.AutoSize = True
        Me.chkEnablePopularity.Checked = True
        Me.chkEnablePopularity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnablePopularity.Location = New System.Drawing.Point(70, 260)
        Me.chkEnablePopularity.Name = "chkEnablePopularity"
        Me.chkEnablePopularity.Size = New System.Drawing.Size(231, 17)
        Me.chkEnablePopularity.TabIndex = 43
        Me.chkEnablePopularity.Text = "Enable the popularity columns for the rules"
        Me.chkEnablePopularity.UseVisualStyleBackColor = True
        '
        'chkSendInfo
        '
        Me.chkSendInfo.AutoSize = True
        Me.chkSendInfo.Checked = True
        Me.chkSendInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendInfo.Location = New System.Drawing.Point(70, 221)
        Me.chkSendInfo.Name = "chkSendInfo"
        Me.chkSendInfo.Size = New System.Drawing.Size(345, 17)
        Me.chkSendInfo.TabIndex = 43
        Me.chkSendInfo.Text = "&Send information to CYVETO for product improvement (recommended)"
        Me.chkSendInfo.UseVisualStyleBackColor = True
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(19, 382)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox20.TabIndex = 42
        Me.PictureBox20.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(19, 256)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox23.TabIndex = 42
        Me.PictureBox23.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(19, 217)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox19.TabIndex = 42
        Me.PictureBox19.TabStop = False
        '
        'chkFeedbackSound
        '
        Me.chkFeedbackSound.AutoSize = True
        Me.chkFeedbackSound.Checked = True
        Me.chkFeedbackSound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFeedbackSound.Location = New System.Drawing.Point(70, 183)
        Me.chkFeedbackSound.Name = "chkFeedbackSound"
        Me.chkFeedbackSound.Size = New System.Drawing.Size(167, 17)
        Me.chkFeedbackSound.TabIndex = 41
        Me.chkFeedbackSound.Text = "Provide feedback with &sound "
        Me.chkFeedbackSound.UseVisualStyleBackColor = True
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(19, 178)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox10.TabIndex = 40
        Me.PictureBox10.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(19, 39)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox7.TabIndex = 40
        Me.PictureBox7.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(96, 21)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(505, 2)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "General Options"
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.Location = New System.Drawing.Point(70, 122)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(530, 40)
        Me.lblNote.TabIndex = 3
        Me.lblNote.Text = "Note: You do not need the full path if the folder C:\Program Files\Microsoft SQL " & _
            "Server\80\Tools\Binn is in the windows path (which it usually is)"
        '
        'btnOpenQueryAnalyzer
        '
        Me.btnOpenQueryAnalyzer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenQueryAnalyzer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpenQueryAnalyzer.Location = New System.Drawing.Point(525, 88)
        Me.btnOpenQueryAnalyzer.Name = "btnOpenQueryAnalyzer"
        Me.btnOpenQueryAnalyzer.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenQueryAnalyzer.TabIndex = 2
        Me.btnOpenQueryAnalyzer.Text = "&Open"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Location = New System.Drawing.Point(525, 59)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "&Browse ..."
        '
        'txtISQLFileName
        '
        Me.txtISQLFileName.AcceptsReturn = True
        Me.txtISQLFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtISQLFileName.Location = New System.Drawing.Point(70, 59)
        Me.txtISQLFileName.Multiline = True
        Me.txtISQLFileName.Name = "txtISQLFileName"
        Me.txtISQLFileName.Size = New System.Drawing.Size(449, 60)
        Me.txtISQLFileName.TabIndex = 1
        '
        'lblQueryAnalyzer
        '
        Me.lblQueryAnalyzer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQueryAnalyzer.Location = New System.Drawing.Point(67, 39)
        Me.lblQueryAnalyzer.Name = "lblQueryAnalyzer"
        Me.lblQueryAnalyzer.Size = New System.Drawing.Size(515, 15)
        Me.lblQueryAnalyzer.TabIndex = 0
        Me.lblQueryAnalyzer.Text = "Full Path and Filename of Query Analyzer (ISQLW.EXE);"
        '
        'tpgStandardColumn
        '
        Me.tpgStandardColumn.Controls.Add(Me.PictureBox11)
        Me.tpgStandardColumn.Controls.Add(Me.linkStandardColumn)
        Me.tpgStandardColumn.Controls.Add(Me.btnNewStandardColumn)
        Me.tpgStandardColumn.Controls.Add(Me.btnEditStandardColumn)
        Me.tpgStandardColumn.Controls.Add(Me.btnDeleteStandardColumn)
        Me.tpgStandardColumn.Controls.Add(Me.btnResetStandardColumn)
        Me.tpgStandardColumn.Controls.Add(Me.dgvStandardColumns)
        Me.tpgStandardColumn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpgStandardColumn.Location = New System.Drawing.Point(4, 22)
        Me.tpgStandardColumn.Name = "tpgStandardColumn"
        Me.tpgStandardColumn.Size = New System.Drawing.Size(623, 483)
        Me.tpgStandardColumn.TabIndex = 0
        Me.tpgStandardColumn.Tag = "03"
        Me.tpgStandardColumn.Text = "Standard Columns"
        Me.tpgStandardColumn.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.TabIndex = 35
        Me.PictureBox11.TabStop = False
        '
        'linkStandardColumn
        '
        Me.linkStandardColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkStandardColumn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkStandardColumn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkStandardColumn.LinkArea = New System.Windows.Forms.LinkArea(201, 4)
        Me.linkStandardColumn.Location = New System.Drawing.Point(54, 16)
        Me.linkStandardColumn.Name = "linkStandardColumn"
        Me.linkStandardColumn.Size = New System.Drawing.Size(553, 35)
        Me.linkStandardColumn.TabIndex = 18
        Me.linkStandardColumn.TabStop = True
        Me.linkStandardColumn.Tag = "http://www.vendor.example/CYVETO/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Sta" & _
            "ndardTableFields"
        Me.linkStandardColumn.Text = resources.GetString("linkStandardColumn.Text")
        Me.linkStandardColumn.UseCompatibleTextRendering = True
        '
        'btnNewStandardColumn
        '
        Me.btnNewStandardColumn.Location = New System.Drawing.Point(529, 411)
        Me.btnNewStandardColumn.Name = "btnNewStandardColumn"
        Me.btnNewStandardColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnNewStandardColumn.TabIndex = 17
        Me.btnNewStandardColumn.Text = "&New"
        Me.btnNewStandardColumn.UseVisualStyleBackColor = True
        '
        'btnEditStandardColumn
        '
        Me.btnEditStandardColumn.Location = New System.Drawing.Point(448, 411)
        Me.btnEditStandardColumn.Name = "btnEditStandardColumn"
        Me.btnEditStandardColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnEditStandardColumn.TabIndex = 17
        Me.btnEditStandardColumn.Text = "&Edit"
        Me.btnEditStandardColumn.UseVisualStyleBackColor = True
        '
        'btnDeleteStandardColumn
        '
        Me.btnDeleteStandardColumn.Location = New System.Drawing.Point(367, 411)
        Me.btnDeleteStandardColumn.Name = "btnDeleteStandardColumn"
        Me.btnDeleteStandardColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteStandardColumn.TabIndex = 17
        Me.btnDeleteStandardColumn.Text = "&Delete"
        Me.btnDeleteStandardColumn.UseVisualStyleBackColor = True
        '
        'btnResetStandardColumn
        '
        Me.btnResetStandardColumn.Location = New System.Drawing.Point(16, 411)
        Me.btnResetStandardColumn.Name = "btnResetStandardColumn"
        Me.btnResetStandardColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnResetStandardColumn.TabIndex = 17
        Me.btnResetStandardColumn.Text = "&Reset"
        Me.btnResetStandardColumn.UseVisualStyleBackColor = True
        '
        'dgvStandardColumns
        '
        Me.dgvStandardColumns.AllowUserToAddRows = False
        Me.dgvStandardColumns.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvStandardColumns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStandardColumns.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvStandardColumns.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvStandardColumns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvStandardColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStandardColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStandardColumn_ColumnName, Me.colStandardColumn_DataType, Me.colStandardColumn_DefaultValue, Me.colStandardColumn_DataLength, Me.colStandardColumn_AllowNulls, Me.colStandardColumn_WithCheck, Me.colStandardColumn_Description, Me.colStandardColumnId})
        Me.dgvStandardColumns.Location = New System.Drawing.Point(16, 54)
        Me.dgvStandardColumns.MultiSelect = False
        Me.dgvStandardColumns.Name = "dgvStandardColumns"
        Me.dgvStandardColumns.ReadOnly = True
        Me.dgvStandardColumns.RowHeadersWidth = 16
        Me.dgvStandardColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStandardColumns.Size = New System.Drawing.Size(590, 351)
        Me.dgvStandardColumns.TabIndex = 16
        '
        'colStandardColumn_ColumnName
        '
        Me.colStandardColumn_ColumnName.DataPropertyName = "ColumnName"
        Me.colStandardColumn_ColumnName.HeaderText = "Column Name"
        Me.colStandardColumn_ColumnName.MinimumWidth = 100
        Me.colStandardColumn_ColumnName.Name = "colStandardColumn_ColumnName"
        Me.colStandardColumn_ColumnName.ReadOnly = True
        '
        'colStandardColumn_DataType
        '
        Me.colStandardColumn_DataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colStandardColumn_DataType.DataPropertyName = "DataType"
        Me.colStandardColumn_DataType.HeaderText = "Data Type"
        Me.colStandardColumn_DataType.MinimumWidth = 86
        Me.colStandardColumn_DataType.Name = "colStandardColumn_DataType"
        Me.colStandardColumn_DataType.ReadOnly = True
        Me.colStandardColumn_DataType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStandardColumn_DataType.Width = 86
        '
        'colStandardColumn_DefaultValue
        '
        Me.colStandardColumn_DefaultValue.DataPropertyName = "DefaultValue"
        Me.colStandardColumn_DefaultValue.HeaderText = "Default Value"
        Me.colStandardColumn_DefaultValue.MinimumWidth = 80
        Me.colStandardColumn_DefaultValue.Name = "colStandardColumn_DefaultValue"
        Me.colStandardColumn_DefaultValue.ReadOnly = True
        '
        'colStandardColumn_DataLength
        '
        Me.colStandardColumn_DataLength.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colStandardColumn_DataLength.DataPropertyName = "DataLength"
        Me.colStandardColumn_DataLength.HeaderText = "Data Length"
        Me.colStandardColumn_DataLength.MinimumWidth = 48
        Me.colStandardColumn_DataLength.Name = "colStandardColumn_DataLength"
        Me.colStandardColumn_DataLength.ReadOnly = True
        Me.colStandardColumn_DataLength.Width = 48
        '
        'colStandardColumn_AllowNulls
        '
        Me.colStandardColumn_AllowNulls.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colStandardColumn_AllowNulls.DataPropertyName = "AllowNulls"
        Me.colStandardColumn_AllowNulls.HeaderText = "Allow Nulls"
        Me.colStandardColumn_AllowNulls.MinimumWidth = 48
        Me.colStandardColumn_AllowNulls.Name = "colStandardColumn_AllowNulls"
        Me.colStandardColumn_AllowNulls.ReadOnly = True
        Me.colStandardColumn_AllowNulls.Width = 48
        '
        'colStandardColumn_WithCheck
        '
        Me.colStandardColumn_WithCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colStandardColumn_WithCheck.DataPropertyName = "WithCheck"
        Me.colStandardColumn_WithCheck.HeaderText = "With Check"
        Me.colStandardColumn_WithCheck.MinimumWidth = 48
        Me.colStandardColumn_WithCheck.Name = "colStandardColumn_WithCheck"
        Me.colStandardColumn_WithCheck.ReadOnly = True
        Me.colStandardColumn_WithCheck.Width = 48
        '
        'colStandardColumn_Description
        '
        Me.colStandardColumn_Description.DataPropertyName = "Description"
        Me.colStandardColumn_Description.HeaderText = "Description"
        Me.colStandardColumn_Description.MinimumWidth = 100
        Me.colStandardColumn_Description.Name = "colStandardColumn_Description"
        Me.colStandardColumn_Description.ReadOnly = True
        '
        'colStandardColumnId
        '
        Me.colStandardColumnId.DataPropertyName = "ColumnId"
        Me.colStandardColumnId.HeaderText = "ColumnNameId"
        Me.colStandardColumnId.Name = "colStandardColumnId"
        Me.colStandardColumnId.ReadOnly = True
        Me.colStandardColumnId.Visible = False
        '
        'tpgConsistentColumn
        '
        Me.tpgConsistentColumn.Controls.Add(Me.Panel5)
        Me.tpgConsistentColumn.Controls.Add(Me.Panel4)
        Me.tpgConsistentColumn.Controls.Add(Me.btnResetConsistentColumn)
        Me.tpgConsistentColumn.Controls.Add(Me.Label31)
        Me.tpgConsistentColumn.Controls.Add(Me.Label29)
        Me.tpgConsistentColumn.Controls.Add(Me.LinkLabel3)
        Me.tpgConsistentColumn.Controls.Add(Me.PictureBox30)
        Me.tpgConsistentColumn.Location = New System.Drawing.Point(4, 22)
        Me.tpgConsistentColumn.Name = "tpgConsistentColumn"
        Me.tpgConsistentColumn.Size = New System.Drawing.Size(623, 483)
        Me.tpgConsistentColumn.TabIndex = 14
        Me.tpgConsistentColumn.Tag = "19"
        Me.tpgConsistentColumn.Text = "Consistent Columns"
        Me.tpgConsistentColumn.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.radConsistentColumnNotPrimary)
        Me.Panel5.Controls.Add(Me.radConsistentColumnPrimary)
        Me.Panel5.Location = New System.Drawing.Point(77, 246)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(347, 71)
        Me.Panel5.TabIndex = 44
        '
        'radConsistentColumnNotPrimary
        '
        Me.radConsistentColumnNotPrimary.AutoSize = True
        Me.radConsistentColumnNotPrimary.Location = New System.Drawing.Point(3, 31)
        Me.radConsistentColumnNotPrimary.Name = "radConsistentColumnNotPrimary"
        Me.radConsistentColumnNotPrimary.Size = New System.Drawing.Size(170, 17)
        Me.radConsistentColumnNotPrimary.TabIndex = 40
        Me.radConsistentColumnNotPrimary.Text = "This column is&n't a primary key"
        Me.radConsistentColumnNotPrimary.UseVisualStyleBackColor = True
        '
        'radConsistentColumnPrimary
        '
        Me.radConsistentColumnPrimary.AutoSize = True
        Me.radConsistentColumnPrimary.Checked = True
        Me.radConsistentColumnPrimary.Location = New System.Drawing.Point(3, 5)
        Me.radConsistentColumnPrimary.Name = "radConsistentColumnPrimary"
        Me.radConsistentColumnPrimary.Size = New System.Drawing.Size(246, 17)
        Me.radConsistentColumnPrimary.TabIndex = 40
        Me.radConsistentColumnPrimary.TabStop = True
        Me.radConsistentColumnPrimary.Text = "This column is the &primary key (recommended)"
        Me.radConsistentColumnPrimary.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.radConsistentColumnOtherSuffix)
        Me.Panel4.Controls.Add(Me.radConsistentColumnDefaultSuffix)
        Me.Panel4.Controls.Add(Me.txtConsistentColumnSuffix)
        Me.Panel4.Location = New System.Drawing.Point(77, 139)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(347, 67)
        Me.Panel4.TabIndex = 43
        '
        'radConsistentColumnOtherSuffix
        '
        Me.radConsistentColumnOtherSuffix.AutoSize = True
        Me.radConsistentColumnOtherSuffix.Location = New System.Drawing.Point(3, 31)
        Me.radConsistentColumnOtherSuffix.Name = "radConsistentColumnOtherSuffix"
        Me.radConsistentColumnOtherSuffix.Size = New System.Drawing.Size(87, 17)
        Me.radConsistentColumnOtherSuffix.TabIndex = 40
        Me.radConsistentColumnOtherSuffix.Text = "&Other suffix:"
        Me.radConsistentColumnOtherSuffix.UseVisualStyleBackColor = True
        '
        'radConsistentColumnDefaultSuffix
        '
        Me.radConsistentColumnDefaultSuffix.AutoSize = True
        Me.radConsistentColumnDefaultSuffix.Checked = True
        Me.radConsistentColumnDefaultSuffix.Location = New System.Drawing.Point(3, 5)
        Me.radConsistentColumnDefaultSuffix.Name = "radConsistentColumnDefaultSuffix"
        Me.radConsistentColumnDefaultSuffix.Size = New System.Drawing.Size(177, 17)
        Me.radConsistentColumnDefaultSuffix.TabIndex = 40
        Me.radConsistentColumnDefaultSuffix.TabStop = True
        Me.radConsistentColumnDefaultSuffix.Text = "&With suffix ""ID"" (recommended)"
        Me.radConsistentColumnDefaultSuffix.UseVisualStyleBackColor = True
        '
        'txtConsistentColumnSuffix
        '
        Me.txtConsistentColumnSuffix.AcceptsReturn = True
        Me.txtConsistentColumnSuffix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConsistentColumnSuffix.Enabled = False
        Me.txtConsistentColumnSuffix.Location = New System.Drawing.Point(90, 30)
        Me.txtConsistentColumnSuffix.Name = "txtConsistentColumnSuffix"
        Me.txtConsistentColumnSuffix.Size = New System.Drawing.Size(153, 21)
        Me.txtConsistentColumnSuffix.TabIndex = 39
        '
        'btnResetConsistentColumn
        '
        Me.btnResetConsistentColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetConsistentColumn.Location = New System.Drawing.Point(529, 447)
        Me.btnResetConsistentColumn.Name = "btnResetConsistentColumn"
        Me.btnResetConsistentColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnResetConsistentColumn.TabIndex = 42
        Me.btnResetConsistentColumn.Text = "&Reset"
        Me.btnResetConsistentColumn.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(54, 225)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(118, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "Primary key option:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(54, 119)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(204, 13)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "Consistent column suffix definition:"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkArea = New System.Windows.Forms.LinkArea(111, 4)
        Me.LinkLabel3.Location = New System.Drawing.Point(54, 16)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(553, 93)
        Me.LinkLabel3.TabIndex = 36
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Tag = "http://www.vendor.example/cyveto/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#con" & _
            "sistentcolumn"
        Me.LinkLabel3.Text = resources.GetString("LinkLabel3.Text")
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'PictureBox30
        '
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox30.TabIndex = 37
        Me.PictureBox30.TabStop = False
        '
        'tpgNamingConventions
        '
        Me.tpgNamingConventions.Controls.Add(Me.chkNamingConventionForeignConstraints)
        Me.tpgNamingConventions.Controls.Add(Me.chkNamingConventionColumnNameShouldnotBeTableName)
        Me.tpgNamingConventions.Controls.Add(Me.chkNamingConventionTableName)
        Me.tpgNamingConventions.Controls.Add(Me.btnNameConventionEdit)
        Me.tpgNamingConventions.Controls.Add(Me.dgvNamingConvetions)
        Me.tpgNamingConventions.Controls.Add(Me.imgInfoForNamingConventions)
        Me.tpgNamingConventions.Controls.Add(Me.PictureBox12)
        Me.tpgNamingConventions.Controls.Add(Me.btnResetNamingConventions)
        Me.tpgNamingConventions.Controls.Add(Me.Label36)
        Me.tpgNamingConventions.Controls.Add(Me.Label32)
        Me.tpgNamingConventions.Controls.Add(Me.lblNamingConventionsNote)
        Me.tpgNamingConventions.Controls.Add(Me.lnkNamingConventions)
        Me.tpgNamingConventions.Controls.Add(Me.pnlTableNameOption)
        Me.tpgNamingConventions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpgNamingConventions.Location = New System.Drawing.Point(4, 22)
        Me.tpgNamingConventions.Name = "tpgNamingConventions"
        Me.tpgNamingConventions.Size = New System.Drawing.Size(623, 483)
        Me.tpgNamingConventions.TabIndex = 3
        Me.tpgNamingConventions.Tag = "39"
        Me.tpgNamingConventions.Text = "Naming Conventions"
        Me.tpgNamingConventions.UseVisualStyleBackColor = True
        Me.tpgNamingConventions.Visible = False
        '
        'chkNamingConventionForeignConstraints
        '
        Me.chkNamingConventionForeignConstraints.AutoSize = True
        Me.chkNamingConventionForeignConstraints.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkNamingConventionForeignConstraints.Location = New System.Drawing.Point(54, 361)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
