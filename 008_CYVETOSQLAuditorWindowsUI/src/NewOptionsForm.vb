' Declares the state of an options dialog derived from CYVETO.Framework.WindowsUI.BaseForm: its
' Windows Forms controls, three typed data sets, two rule objects and a set of flags, counters and
' strings. The declaration is Partial, so every member here is shared with any other declaration
' of NewOptionsForm in the project. No method or initializer appears here, so each field starts at
' its type's default value: Nothing for references, arrays and strings, False for Booleans and 0
' for Integers. Option Compare Text makes string comparisons with =, <>, Like and similar
' operators in this file case-insensitive, but this file contains no such comparison.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Properties
Imports CYVETO.SQLAuditor.RAD.Common

Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let methods with Handles clauses bind to these controls; assigning a new
    ''' control to one of them detaches those handlers from the old instance and attaches them to
    ''' the new one. This field is typed as a TabControl despite its dgd prefix, and the tpg fields
    ''' below are TabPage instances.
    ''' </summary>
    Friend WithEvents dgdUserDefinedNamingConvention As System.Windows.Forms.TabControl
    Friend WithEvents tpgStandardColumn As System.Windows.Forms.TabPage
    Friend WithEvents tpgProgramLocations As System.Windows.Forms.TabPage
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtISQLFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblQueryAnalyzer As System.Windows.Forms.Label
    Friend WithEvents tpgColumnDataTypeDate As System.Windows.Forms.TabPage
    Friend WithEvents lnklblDateData As System.Windows.Forms.LinkLabel
    Friend WithEvents tpgDatabaseCollation As System.Windows.Forms.TabPage
    Friend WithEvents radDefaultUSA As System.Windows.Forms.RadioButton
    Friend WithEvents radDefaultNonUSAEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents tpgStandardProcDescription As System.Windows.Forms.TabPage
    Friend WithEvents btnTestStandardProcDescription As System.Windows.Forms.Button
    Friend WithEvents txtStandardProcDescriptionRegex As System.Windows.Forms.TextBox
    Friend WithEvents txtStandardProcDescription As System.Windows.Forms.TextBox
    Friend WithEvents tpgNamingConventions As System.Windows.Forms.TabPage
    Friend WithEvents btnResetNamingConventions As System.Windows.Forms.Button
    Friend WithEvents lnkNamingConventions As System.Windows.Forms.LinkLabel
    Friend WithEvents dataEntryControl1 As CYVETO.Framework.WindowsUI.DataEntryControl
    Friend WithEvents ofdBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblSimpleText As System.Windows.Forms.Label
    Friend WithEvents lblRegularExpression As System.Windows.Forms.Label
    Friend WithEvents lblNamingConventionsNote As System.Windows.Forms.Label
    Friend WithEvents tpgInvalidCharacter As System.Windows.Forms.TabPage
    Friend WithEvents chkInvalidCharacterSP As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvalidCharacterTrigger As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvalidCharacterView As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvalidCharacterTable As System.Windows.Forms.CheckBox
    Friend WithEvents grpInvalidCharacters As System.Windows.Forms.GroupBox
    Friend WithEvents ctlCheckWith As System.Windows.Forms.GroupBox
    Friend WithEvents txtOtherInvalidCharacters As System.Windows.Forms.TextBox
    Friend WithEvents lblInvalidCharactersNote As System.Windows.Forms.Label
    Friend WithEvents radCheckCollationAllDatabase As System.Windows.Forms.RadioButton
    Friend WithEvents radCheckCollationCurrentDatabase As System.Windows.Forms.RadioButton
    Friend WithEvents btnResetDefaultValueForSPComments As System.Windows.Forms.Button
    Friend WithEvents tpgCharacterColumns As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdbNotAllowNull As System.Windows.Forms.RadioButton
    Friend WithEvents lblNotAllowEmpty As System.Windows.Forms.Label
    Friend WithEvents rdbNotAllowEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents lblNotAllowNull As System.Windows.Forms.Label
    Friend WithEvents lblNotAllowEmptyInNullableField As System.Windows.Forms.Label
    Friend WithEvents rdbNotAllowEmptyInNullableField As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkCharacterColumn As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents tpgRelationships As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LinkNotForReplication As System.Windows.Forms.LinkLabel
    Friend WithEvents rdbNotUseNotForReplication As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUseNotForReplication As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkDeleteCascade As System.Windows.Forms.LinkLabel
    Friend WithEvents rdbDeleteCascade As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNotDeleteCascade As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkUpdateCascade As System.Windows.Forms.LinkLabel
    Friend WithEvents rdbNotUpdateCascade As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUpdateCascade As System.Windows.Forms.RadioButton
    Friend WithEvents tpgColumnDataTypeText As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents linkAlwaysUseVarchar As System.Windows.Forms.LinkLabel
    Friend WithEvents linkUseRightTextDataType As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents chkFeedbackSound As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents chkDataTypeConsistent As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDataTypeText As System.Windows.Forms.Panel
    Friend WithEvents rdbForCustomizeCharacters As System.Windows.Forms.RadioButton
    Friend WithEvents rdbForUnicodeCharacters As System.Windows.Forms.RadioButton
    Friend WithEvents rdbForEnglishCharacters As System.Windows.Forms.RadioButton
    Friend WithEvents FromDataTypeComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Grid declared as a plain field, so the rows it shows come from whatever source is bound or
    ''' added to it at run time.
    ''' </summary>
    Friend WithEvents dgvRuleDataTypeCheck As System.Windows.Forms.DataGridView
    Friend WithEvents chkSelectPredefinedCharacters As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' CheckBox2 through CheckBox22, twenty-one boxes in all, are declared out of numeric order;
    ''' declaration order has no effect on layout or tab order, which Windows Forms takes from the
    ''' Controls collections and TabIndex.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInvalidCharacters As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteStandardColumn As System.Windows.Forms.Button
    Friend WithEvents btnResetStandardColumn As System.Windows.Forms.Button
    ''' <summary>
    ''' The three colStandardColumn_ fields below are text-box columns, held as fields so code can
    ''' address them directly instead of by column index or name.
    ''' </summary>
    Friend WithEvents dgvStandardColumns As System.Windows.Forms.DataGridView
    Friend WithEvents btnNewStandardColumn As System.Windows.Forms.Button
    Friend WithEvents btnEditStandardColumn As System.Windows.Forms.Button
    Friend WithEvents linkStandardColumn As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents colStandardColumn_ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStandardColumn_DataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStandardColumn_DefaultValue As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Two of these typed data sets come from the RAD.Data namespace and one from Business; all
    ''' three stay Nothing until assigned, so any use before loading throws NullReferenceException.
    ''' </summary>
    Private dsNamingConvention As CYVETO.SQLAuditor.RAD.Data.tblOptionNamingConventionsDataSet
    Private dsStandardColumns As CYVETO.SQLAuditor.RAD.Data.tblOptionStandardColumnsDataSet
    Private dsDataType As CYVETO.SQLAuditor.Business.OptionDataTypesDataSet

    ''' <summary>
    ''' Friend rather than Private, so code anywhere in the same assembly can read or set it before
    ''' or after the form is shown.
    ''' </summary>
    Friend m_isShowSelectedOptions As Boolean
    ''' <summary>
    ''' Starts as Nothing, not an empty string, so String.Length or other instance calls on it fail
    ''' until it is assigned.
    ''' </summary>
    Private CustomizedPrefixCaption As String

    ' used for saving all the invalid character in data option
    Private arrayofRuleOptionRadioButtons() As RadioButton
    Private arrayofRuleOptionInvalidCharInData() As CheckBox

    ''' <summary>
    ''' Fully qualified here, while the rule field below relies on the file's Imports to resolve its
    ''' type name.
    ''' </summary>
    Private rule_CheckInvalidCharInData As CYVETO.SQLAuditor.Business.RuleCheckInvalidCharactersInData

    'Rule Primary Key Column Datatype - Int OR GUID
    Private rule_PrimaryKeyColumnDataType As RuleColumnPrimaryKeyAsRowGuid

    ''' <summary>
    ''' Starts False, so until code sets it, every check box event is treated as not coming from a
    ''' select-all action.
    ''' </summary>
    Private isFromSelectAllCheckbox As Boolean
    ''' <summary>
    ''' Starts at 0, which is also a valid DataGridView row index, so this value cannot by itself
    ''' mean that no row has been recorded yet.
    ''' </summary>
    Private lastRow As Integer
    ''' <summary>
    ''' Uses the nested DataTable type of the same data set class as dsDataType, but it is a
    ''' separate field, so the table held here is not necessarily the one inside dsDataType.
    ''' </summary>
    Private dtbDatatype As CYVETO.SQLAuditor.Business.OptionDataTypesDataSet.tblOptionsDataTypeDataTable
    ''' <summary>
    ''' This flag and the one below both start False; each is independent, so one can be set without
    ''' the other.
    ''' </summary>
    Private updatedNamingConvention As Boolean
    Private updatedStandardColumns As Boolean
    ''' <summary>
    ''' Starts as Nothing; concatenating it with &amp; yields the other operand unchanged, while
    ''' calling an instance method on it throws.
    ''' </summary>
    Private messageForResetToDefaultValue As String
    ''' <summary>
    ''' Two separate Booleans rather than a single result value, so both start False and nothing in
    ''' these declarations keeps them from being True at the same time.
    ''' </summary>
    Private isOkButtonClicked As Boolean
    Private IsCancelButtonClicked As Boolean

End Class
