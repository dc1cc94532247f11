Imports CYVETO.Framework.Data
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.SQLAuditor.Common

Partial Public Class NewOptionsForm
  Inherits BaseForm

  Friend WithEvents pnlInvalidCharInDataCheckInvalidChars As System.Windows.Forms.Panel
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents chkInvalidCharInDataChr9 As System.Windows.Forms.CheckBox
  Friend WithEvents chkInvalidCharInDataChr10 As System.Windows.Forms.CheckBox
  Friend WithEvents chkInvalidCharInDataChr13 As System.Windows.Forms.CheckBox
  Friend WithEvents chkInvalidCharInDataUnrecognizedChar As System.Windows.Forms.CheckBox
  Friend WithEvents chkInvalidCharInDataSelectAllDefaultChar As System.Windows.Forms.CheckBox
  Friend WithEvents txtInvalidCharInDataInvalidCharString As System.Windows.Forms.TextBox
  Friend WithEvents txtInvalidCharInDataOtherChar As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents btnEditCustomDateData As System.Windows.Forms.Button
  Friend WithEvents txtCustomDateData As System.Windows.Forms.TextBox
  Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents radSmallDateTime As System.Windows.Forms.RadioButton
  Friend WithEvents radDateTime As System.Windows.Forms.RadioButton
  Friend WithEvents radCustom As System.Windows.Forms.RadioButton
  Friend WithEvents btnOpenQueryAnalyzer As System.Windows.Forms.Button
  Friend WithEvents btnResetAll As System.Windows.Forms.Button
  Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
  Friend WithEvents chkEnablePopularity As System.Windows.Forms.CheckBox
  Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
  Friend WithEvents txtUSADefaultCollation As System.Windows.Forms.TextBox
  Friend WithEvents txtNonUSACollation As System.Windows.Forms.TextBox
  Friend WithEvents tpgPrimaryKeyDataType As System.Windows.Forms.TabPage
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents radPKColumn_RowGuid As System.Windows.Forms.RadioButton
  Friend WithEvents radPKColumn_Int As System.Windows.Forms.RadioButton
  Friend WithEvents btnResetPKColumnOptions As System.Windows.Forms.Button
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents tpgNamingReservedWords As System.Windows.Forms.TabPage
  Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
  Friend WithEvents btnResetExcludedReservedWords As System.Windows.Forms.Button
  Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
  Friend WithEvents txtExcludedReservedWords As System.Windows.Forms.TextBox
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents lblPopularityNotAllowNull As System.Windows.Forms.Label
  Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
  Friend WithEvents lblPopularityNotAllowEmpty As System.Windows.Forms.Label
  Friend WithEvents lblPopularityNoEmptyInNullable As System.Windows.Forms.Label
  Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
  Friend WithEvents radNamingInvalidChars As System.Windows.Forms.RadioButton
  Friend WithEvents radNamingAlphanumeric As System.Windows.Forms.RadioButton
  Friend WithEvents chkInvalidCharacterColumns As System.Windows.Forms.CheckBox
  Friend WithEvents tpgConsistentColumn As System.Windows.Forms.TabPage
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents txtConsistentColumnSuffix As System.Windows.Forms.TextBox
End Class
