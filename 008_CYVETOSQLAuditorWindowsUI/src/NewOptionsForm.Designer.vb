Imports CYVETO.SQLAuditor.RAD.Data

Partial Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Friend WithEvents colStandardColumn_DataLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStandardColumn_AllowNulls As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colStandardColumn_WithCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colStandardColumn_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStandardColumnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNamingConvetions As System.Windows.Forms.DataGridView
    Friend WithEvents linkCollation As System.Windows.Forms.LinkLabel
    Friend WithEvents btnResetCollation As System.Windows.Forms.Button
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents btnResetDateData As System.Windows.Forms.Button
    Friend WithEvents radOtherCollation As System.Windows.Forms.RadioButton
    Friend WithEvents cboCollation As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtStoredProcedureSystemPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents linkStoredProcedureSystemPrefix As System.Windows.Forms.LinkLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents linkStoredProcedureComments As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents btnResetStoredProcedureSystemPrefix As System.Windows.Forms.Button
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCollation As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCollationCheckOption As System.Windows.Forms.GroupBox
    Friend WithEvents btnResetDataTypeText As System.Windows.Forms.Button
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents btnResetCharacterColumns As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents btnResetRelationships As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents linkInvalidCharactersDescription As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNameConventionEdit As System.Windows.Forms.Button
    Friend WithEvents txtStoredProcedureExcludedPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSendInfo As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents linkAddCustomRule As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents tpgInvalidCharInData As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents linkInvalidCharInData As System.Windows.Forms.LinkLabel
    Friend WithEvents btnResetInvalidCharInData As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbInvalidCharInDataCheckWords As System.Windows.Forms.RadioButton
    Friend WithEvents rdbInvalidCharInDataCheckChars As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtInvalidCharInDataSpecialWords As System.Windows.Forms.TextBox
End Class
