Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewOptionsForm))
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'btnResetStoredProcedureSystemPrefix
        '
        Me.btnResetStoredProcedureSystemPrefix.TabIndex = 21
        Me.btnResetStoredProcedureSystemPrefix.Text = "&Reset"
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(430, 15)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Stored Procedure - Do not start user stored procedures with system prefix"
        '
        'btnResetDefaultValueForSPComments
        '
        Me.btnResetDefaultValueForSPComments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetDefaultValueForSPComments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetDefaultValueForSPComments.Location = New System.Drawing.Point(67, 429)
        Me.btnResetDefaultValueForSPComments.Name = "btnResetDefaultValueForSPComments"
        Me.btnResetDefaultValueForSPComments.Size = New System.Drawing.Size(75, 23)
        Me.btnResetDefaultValueForSPComments.TabIndex = 21
        Me.btnResetDefaultValueForSPComments.Text = "&Reset"
        '
        'btnTestStandardProcDescription
        '
        Me.btnTestStandardProcDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestStandardProcDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTestStandardProcDescription.Location = New System.Drawing.Point(529, 429)
        Me.btnTestStandardProcDescription.Name = "btnTestStandardProcDescription"
        Me.btnTestStandardProcDescription.Size = New System.Drawing.Size(75, 23)
        Me.btnTestStandardProcDescription.TabIndex = 21
        Me.btnTestStandardProcDescription.Text = "&Test"
        '
        'lblSimpleText
        '
        Me.lblSimpleText.Location = New System.Drawing.Point(64, 317)
        Me.lblSimpleText.Name = "lblSimpleText"
        Me.lblSimpleText.Size = New System.Drawing.Size(184, 14)
        Me.lblSimpleText.TabIndex = 20
        Me.lblSimpleText.Text = "Standard Comments"
        '
        'lblRegularExpression
        '
        Me.lblRegularExpression.Location = New System.Drawing.Point(64, 235)
        Me.lblRegularExpression.Name = "lblRegularExpression"
        Me.lblRegularExpression.Size = New System.Drawing.Size(140, 14)
        Me.lblRegularExpression.TabIndex = 19
        Me.lblRegularExpression.Text = "Regular Expression"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(153, 215)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(326, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Note: All stored procedures with the defined prefix will be skipped."
        '
        'txtStandardProcDescriptionRegex
        '
        Me.txtStandardProcDescriptionRegex.AcceptsReturn = True
        Me.txtStandardProcDescriptionRegex.AcceptsTab = True
        Me.txtStandardProcDescriptionRegex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStandardProcDescriptionRegex.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardProcDescriptionRegex.Location = New System.Drawing.Point(67, 252)
        Me.txtStandardProcDescriptionRegex.Multiline = True
        Me.txtStandardProcDescriptionRegex.Name = "txtStandardProcDescriptionRegex"
        Me.txtStandardProcDescriptionRegex.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtStandardProcDescriptionRegex.Size = New System.Drawing.Size(537, 57)
        Me.txtStandardProcDescriptionRegex.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(152, 88)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(290, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Note: you can use commas to allow multiples, e.g. sp_, dt_"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(64, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 34)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Excluded Prefix"
        '
        'txtStandardProcDescription
        '
        Me.txtStandardProcDescription.AcceptsReturn = True
        Me.txtStandardProcDescription.AcceptsTab = True
        Me.txtStandardProcDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStandardProcDescription.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardProcDescription.Location = New System.Drawing.Point(67, 335)
        Me.txtStandardProcDescription.Multiline = True
        Me.txtStandardProcDescription.Name = "txtStandardProcDescription"
        Me.txtStandardProcDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtStandardProcDescription.Size = New System.Drawing.Size(537, 88)
        Me.txtStandardProcDescription.TabIndex = 17
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(64, 67)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 18)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "system prefix"
        '
        'tpgColumnDataTypeNumeric
        '
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.btnResetNumericDataType)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.chkNumericDataTypeTinyint)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.chkNumericDataTypeSmallint)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.chkNumericDataTypeInt)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.CheckBox1)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.LinkLabel4)
        Me.tpgColumnDataTypeNumeric.Controls.Add(Me.PictureBox33)
        Me.tpgColumnDataTypeNumeric.Location = New System.Drawing.Point(4, 40)
        Me.tpgColumnDataTypeNumeric.Name = "tpgColumnDataTypeNumeric"
        Me.tpgColumnDataTypeNumeric.Size = New System.Drawing.Size(623, 465)
        Me.tpgColumnDataTypeNumeric.TabIndex = 15
        Me.tpgColumnDataTypeNumeric.Tag = "13"
        Me.tpgColumnDataTypeNumeric.Text = "Data Types for Numeric"
        Me.tpgColumnDataTypeNumeric.UseVisualStyleBackColor = True
        '
        'btnResetNumericDataType
        '
        Me.btnResetNumericDataType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetNumericDataType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetNumericDataType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetNumericDataType.Location = New System.Drawing.Point(529, 429)
        Me.btnResetNumericDataType.Name = "btnResetNumericDataType"
        Me.btnResetNumericDataType.Size = New System.Drawing.Size(75, 23)
        Me.btnResetNumericDataType.TabIndex = 42
        Me.btnResetNumericDataType.Text = "&Reset"
        '
        'chkNumericDataTypeTinyint
        '
        Me.chkNumericDataTypeTinyint.AutoSize = True
        Me.chkNumericDataTypeTinyint.Checked = True
        Me.chkNumericDataTypeTinyint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumericDataTypeTinyint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNumericDataTypeTinyint.Location = New System.Drawing.Point(57, 241)
        Me.chkNumericDataTypeTinyint.Name = "chkNumericDataTypeTinyint"
        Me.chkNumericDataTypeTinyint.Size = New System.Drawing.Size(426, 18)
        Me.chkNumericDataTypeTinyint.TabIndex = 41
        Me.chkNumericDataTypeTinyint.Text = "Use &tinyint datatype, where possible, instead of smallint datatype (recommended)"
        Me.chkNumericDataTypeTinyint.UseVisualStyleBackColor = True
        '
        'chkNumericDataTypeSmallint
        '
        Me.chkNumericDataTypeSmallint.AutoSize = True
        Me.chkNumericDataTypeSmallint.Checked = True
        Me.chkNumericDataTypeSmallint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumericDataTypeSmallint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNumericDataTypeSmallint.Location = New System.Drawing.Point(57, 218)
        Me.chkNumericDataTypeSmallint.Name = "chkNumericDataTypeSmallint"
        Me.chkNumericDataTypeSmallint.Size = New System.Drawing.Size(408, 18)
        Me.chkNumericDataTypeSmallint.TabIndex = 41
        Me.chkNumericDataTypeSmallint.Text = "Use &smallint datatype, where possible, instead of int datatype (recommended)"
        Me.chkNumericDataTypeSmallint.UseVisualStyleBackColor = True
        '
        'chkNumericDataTypeInt
        '
        Me.chkNumericDataTypeInt.AutoSize = True
        Me.chkNumericDataTypeInt.Checked = True
        Me.chkNumericDataTypeInt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumericDataTypeInt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNumericDataTypeInt.Location = New System.Drawing.Point(57, 195)
        Me.chkNumericDataTypeInt.Name = "chkNumericDataTypeInt"
        Me.chkNumericDataTypeInt.Size = New System.Drawing.Size(399, 18)
        Me.chkNumericDataTypeInt.TabIndex = 41
        Me.chkNumericDataTypeInt.Text = "Use &int datatype, where possible, instead of bigint datatype (recommended)"
        Me.chkNumericDataTypeInt.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox1.Location = New System.Drawing.Point(57, 172)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(248, 18)
        Me.CheckBox1.TabIndex = 41
        Me.CheckBox1.Text = "&Use smallint datatype instead of bit datatype"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkArea = New System.Windows.Forms.LinkArea(858, 4)
        Me.LinkLabel4.Location = New System.Drawing.Point(54, 16)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(553, 153)
        Me.LinkLabel4.TabIndex = 39
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Tag = "http://www.rules.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#bit" & _
            "fields"
        Me.LinkLabel4.Text = resources.GetString("LinkLabel4.Text")
        Me.LinkLabel4.UseCompatibleTextRendering = True
        '
        'PictureBox33
        '
        Me.PictureBox33.Image = CType(resources.GetObject("PictureBox33.Image"), System.Drawing.Image)
        Me.PictureBox33.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox33.TabIndex = 40
        Me.PictureBox33.TabStop = False
        '
        'tpgColumnDataTypeDate
        '
        Me.tpgColumnDataTypeDate.Controls.Add(Me.btnEditCustomDateData)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.txtCustomDateData)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.TextBox3)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.TextBox1)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.radSmallDateTime)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.radDateTime)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.radCustom)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.Label1)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.btnResetDateData)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.lnklblDateData)
        Me.tpgColumnDataTypeDate.Controls.Add(Me.PictureBox18)
        Me.tpgColumnDataTypeDate.Location = New System.Drawing.Point(4, 40)
        Me.tpgColumnDataTypeDate.Name = "tpgColumnDataTypeDate"
        Me.tpgColumnDataTypeDate.Size = New System.Drawing.Size(623, 465)
        Me.tpgColumnDataTypeDate.TabIndex = 5
        Me.tpgColumnDataTypeDate.Tag = "23"
        Me.tpgColumnDataTypeDate.Text = "Data Types for Dates"
        Me.tpgColumnDataTypeDate.UseVisualStyleBackColor = True
        Me.tpgColumnDataTypeDate.Visible = False
        '
        'btnEditCustomDateData
        '
        Me.btnEditCustomDateData.Location = New System.Drawing.Point(529, 216)
        Me.btnEditCustomDateData.Name = "btnEditCustomDateData"
        Me.btnEditCustomDateData.Size = New System.Drawing.Size(75, 23)
        Me.btnEditCustomDateData.TabIndex = 44
        Me.btnEditCustomDateData.Text = "&Edit"
        Me.btnEditCustomDateData.UseVisualStyleBackColor = True
        '
        'txtCustomDateData
        '
        Me.txtCustomDateData.Location = New System.Drawing.Point(83, 216)
        Me.txtCustomDateData.Name = "txtCustomDateData"
        Me.txtCustomDateData.ReadOnly = True
        Me.txtCustomDateData.Size = New System.Drawing.Size(424, 21)
        Me.txtCustomDateData.TabIndex = 42
        Me.txtCustomDateData.Text = "From 01/01/1753 To 31/12/9999"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(83, 152)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(424, 21)
        Me.TextBox3.TabIndex = 43
        Me.TextBox3.Text = "From 01/01/1753 To 31/12/9999"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(83, 89)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(424, 21)
        Me.TextBox1.TabIndex = 41
        Me.TextBox1.Text = "From 01/01/1900 To 06/06/2079"
        '
        'radSmallDateTime
        '
        Me.radSmallDateTime.Checked = True
        Me.radSmallDateTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSmallDateTime.Location = New System.Drawing.Point(67, 67)
        Me.radSmallDateTime.Name = "radSmallDateTime"
        Me.radSmallDateTime.Size = New System.Drawing.Size(510, 24)
        Me.radSmallDateTime.TabIndex = 38
        Me.radSmallDateTime.TabStop = True
        Me.radSmallDateTime.Text = "&SmallDateTime (recommended) "
        '
        'radDateTime
        '
        Me.radDateTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDateTime.Location = New System.Drawing.Point(64, 130)
        Me.radDateTime.Name = "radDateTime"
        Me.radDateTime.Size = New System.Drawing.Size(510, 24)
        Me.radDateTime.TabIndex = 39
        Me.radDateTime.Text = "&DateTime"
        '
        'radCustom
        '
        Me.radCustom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radCustom.Location = New System.Drawing.Point(64, 194)
        Me.radCustom.Name = "radCustom"
        Me.radCustom.Size = New System.Drawing.Size(92, 24)
        Me.radCustom.TabIndex = 40
        Me.radCustom.Text = "&Custom"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(572, 15)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Date data should be between the range..."
        '
        'btnResetDateData
        '
        Me.btnResetDateData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetDateData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetDateData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetDateData.Location = New System.Drawing.Point(529, 429)
        Me.btnResetDateData.Name = "btnResetDateData"
        Me.btnResetDateData.Size = New System.Drawing.Size(75, 23)
        Me.btnResetDateData.TabIndex = 18
        Me.btnResetDateData.Text = "&Reset"
        '
        'lnklblDateData
        '
        Me.lnklblDateData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnklblDateData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnklblDateData.LinkArea = New System.Windows.Forms.LinkArea(70, 4)
        Me.lnklblDateData.Location = New System.Drawing.Point(64, 32)
        Me.lnklblDateData.Name = "lnklblDateData"
        Me.lnklblDateData.Size = New System.Drawing.Size(544, 32)
        Me.lnklblDateData.TabIndex = 11
        Me.lnklblDateData.TabStop = True
        Me.lnklblDateData.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Dat" & _
            "eData"
        Me.lnklblDateData.Text = "Scan data in date fields to find records outside the specified range. more"
        Me.lnklblDateData.UseCompatibleTextRendering = True
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(19, 32)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox18.TabIndex = 37
        Me.PictureBox18.TabStop = False
        '
        'tpgColumnDataTypeText
        '
        Me.tpgColumnDataTypeText.Controls.Add(Me.btnResetDataTypeText)
        Me.tpgColumnDataTypeText.Controls.Add(Me.pnlDataTypeText)
        Me.tpgColumnDataTypeText.Controls.Add(Me.chkDataTypeConsistent)
        Me.tpgColumnDataTypeText.Controls.Add(Me.linkAlwaysUseVarchar)
        Me.tpgColumnDataTypeText.Controls.Add(Me.linkUseRightTextDataType)
        Me.tpgColumnDataTypeText.Controls.Add(Me.Label8)
        Me.tpgColumnDataTypeText.Controls.Add(Me.PictureBox8)
        Me.tpgColumnDataTypeText.Controls.Add(Me.PictureBox9)
        Me.tpgColumnDataTypeText.Location = New System.Drawing.Point(4, 40)
        Me.tpgColumnDataTypeText.Name = "tpgColumnDataTypeText"
        Me.tpgColumnDataTypeText.Size = New System.Drawing.Size(623, 465)
        Me.tpgColumnDataTypeText.TabIndex = 10
        Me.tpgColumnDataTypeText.Tag = "09,10,11"
        Me.tpgColumnDataTypeText.Text = "Data Types for Text"
        Me.tpgColumnDataTypeText.UseVisualStyleBackColor = True
        '
        'btnResetDataTypeText
        '
        Me.btnResetDataTypeText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetDataTypeText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetDataTypeText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetDataTypeText.Location = New System.Drawing.Point(529, 369)
        Me.btnResetDataTypeText.Name = "btnResetDataTypeText"
        Me.btnResetDataTypeText.Size = New System.Drawing.Size(75, 23)
        Me.btnResetDataTypeText.TabIndex = 48
        Me.btnResetDataTypeText.Text = "&Reset"
        '
        'pnlDataTypeText
        '
        Me.pnlDataTypeText.Controls.Add(Me.FromDataTypeComboBox)
        Me.pnlDataTypeText.Controls.Add(Me.rdbForCustomizeCharacters)
        Me.pnlDataTypeText.Controls.Add(Me.rdbForUnicodeCharacters)
        Me.pnlDataTypeText.Controls.Add(Me.rdbForEnglishCharacters)
        Me.pnlDataTypeText.Controls.Add(Me.dgvRuleDataTypeCheck)
        Me.pnlDataTypeText.Location = New System.Drawing.Point(67, 113)
        Me.pnlDataTypeText.Name = "pnlDataTypeText"
        Me.pnlDataTypeText.Size = New System.Drawing.Size(536, 229)
        Me.pnlDataTypeText.TabIndex = 47
        '
        'FromDataTypeComboBox
        '
        Me.FromDataTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FromDataTypeComboBox.FormattingEnabled = True
        Me.FromDataTypeComboBox.Location = New System.Drawing.Point(60, 105)
        Me.FromDataTypeComboBox.Name = "FromDataTypeComboBox"
        Me.FromDataTypeComboBox.Size = New System.Drawing.Size(207, 21)
        Me.FromDataTypeComboBox.TabIndex = 48
        Me.FromDataTypeComboBox.Visible = False
        '
        'rdbForCustomizeCharacters
        '
        Me.rdbForCustomizeCharacters.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbForCustomizeCharacters.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbForCustomizeCharacters.Location = New System.Drawing.Point(14, 56)
        Me.rdbForCustomizeCharacters.Name = "rdbForCustomizeCharacters"
        Me.rdbForCustomizeCharacters.Size = New System.Drawing.Size(475, 17)
        Me.rdbForCustomizeCharacters.TabIndex = 49
        Me.rdbForCustomizeCharacters.Text = "&Customize"
        Me.rdbForCustomizeCharacters.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbForCustomizeCharacters.UseVisualStyleBackColor = True
        '
        'rdbForUnicodeCharacters
        '
        Me.rdbForUnicodeCharacters.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbForUnicodeCharacters.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbForUnicodeCharacters.Location = New System.Drawing.Point(14, 31)
        Me.rdbForUnicodeCharacters.Name = "rdbForUnicodeCharacters"
        Me.rdbForUnicodeCharacters.Size = New System.Drawing.Size(520, 15)
        Me.rdbForUnicodeCharacters.TabIndex = 51
        Me.rdbForUnicodeCharacters.Text = "To &Unicode characters (recommended when Chinese, Arabic etc is stored ?doubles t" & _
            "he space required)"
        Me.rdbForUnicodeCharacters.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbForUnicodeCharacters.UseVisualStyleBackColor = True
        '
        'rdbForEnglishCharacters
        '
        Me.rdbForEnglishCharacters.Checked = True
        Me.rdbForEnglishCharacters.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbForEnglishCharacters.Location = New System.Drawing.Point(14, 3)
        Me.rdbForEnglishCharacters.Name = "rdbForEnglishCharacters"
        Me.rdbForEnglishCharacters.Size = New System.Drawing.Size(475, 24)
        Me.rdbForEnglishCharacters.TabIndex = 52
        Me.rdbForEnglishCharacters.TabStop = True
        Me.rdbForEnglishCharacters.Text = "To &English characters (recommended for most USA/European databases)"
        Me.rdbForEnglishCharacters.UseVisualStyleBackColor = True
        '
        'dgvRuleDataTypeCheck
        '
        Me.dgvRuleDataTypeCheck.AllowUserToAddRows = False
        Me.dgvRuleDataTypeCheck.AllowUserToDeleteRows = False
        Me.dgvRuleDataTypeCheck.AllowUserToResizeRows = False
        Me.dgvRuleDataTypeCheck.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRuleDataTypeCheck.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRuleDataTypeCheck.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvRuleDataTypeCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvRuleDataTypeCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRuleDataTypeCheck.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDataTypeEnabled, Me.colDataTypeChangeFrom, Me.colDataTypeChangeImage, Me.colDataTypeChangeTo, Me.colDataTypeSource, Me.colOrderIndex})
        Me.dgvRuleDataTypeCheck.Location = New System.Drawing.Point(31, 79)
        Me.dgvRuleDataTypeCheck.Name = "dgvRuleDataTypeCheck"
        Me.dgvRuleDataTypeCheck.RowHeadersVisible = False
        Me.dgvRuleDataTypeCheck.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRuleDataTypeCheck.Size = New System.Drawing.Size(505, 147)
        Me.dgvRuleDataTypeCheck.TabIndex = 47
        '
        'colDataTypeEnabled
        '
        Me.colDataTypeEnabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDataTypeEnabled.DataPropertyName = "Enabled"
        Me.colDataTypeEnabled.Frozen = True
        Me.colDataTypeEnabled.HeaderText = "Enabled"
        Me.colDataTypeEnabled.MinimumWidth = 48
        Me.colDataTypeEnabled.Name = "colDataTypeEnabled"
        Me.colDataTypeEnabled.Width = 48
        '
        'colDataTypeChangeFrom
        '
        Me.colDataTypeChangeFrom.DataPropertyName = "DataTypeFrom"
        Me.colDataTypeChangeFrom.HeaderText = "Change From"
        Me.colDataTypeChangeFrom.Name = "colDataTypeChangeFrom"
        Me.colDataTypeChangeFrom.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDataTypeChangeFrom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDataTypeChangeTo
        '
        Me.colDataTypeChangeTo.DataPropertyName = "DataTypeTo"
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        Me.colDataTypeChangeTo.DefaultCellStyle = DataGridViewCellStyle41
        Me.colDataTypeChangeTo.HeaderText = "To"
        Me.colDataTypeChangeTo.Name = "colDataTypeChangeTo"
        Me.colDataTypeChangeTo.ReadOnly = True
        Me.colDataTypeChangeTo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDataTypeChangeTo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDataTypeSource
        '
        Me.colDataTypeSource.DataPropertyName = "DataTypeString"
        Me.colDataTypeSource.HeaderText = "Source"
        Me.colDataTypeSource.Name = "colDataTypeSource"
        Me.colDataTypeSource.ReadOnly = True
        Me.colDataTypeSource.Visible = False
        '
        'colOrderIndex
        '
        Me.colOrderIndex.DataPropertyName = "OrderIndex"
        Me.colOrderIndex.HeaderText = "OrderIndex"
        Me.colOrderIndex.Name = "colOrderIndex"
        Me.colOrderIndex.ReadOnly = True
        Me.colOrderIndex.Visible = False
        '
        'chkDataTypeConsistent
        '
        Me.chkDataTypeConsistent.Checked = True
        Me.chkDataTypeConsistent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDataTypeConsistent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDataTypeConsistent.Location = New System.Drawing.Point(66, 92)
        Me.chkDataTypeConsistent.Name = "chkDataTypeConsistent"
        Me.chkDataTypeConsistent.Size = New System.Drawing.Size(521, 22)
        Me.chkDataTypeConsistent.TabIndex = 45
        Me.chkDataTypeConsistent.Text = "&Keep text data types consistent (recommended)"
        Me.chkDataTypeConsistent.UseVisualStyleBackColor = True
        '
        'linkAlwaysUseVarchar
        '
        Me.linkAlwaysUseVarchar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkAlwaysUseVarchar.AutoEllipsis = True
        Me.linkAlwaysUseVarchar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkAlwaysUseVarchar.LinkArea = New System.Windows.Forms.LinkArea(205, 4)
        Me.linkAlwaysUseVarchar.Location = New System.Drawing.Point(63, 416)
        Me.linkAlwaysUseVarchar.Name = "linkAlwaysUseVarchar"
        Me.linkAlwaysUseVarchar.Size = New System.Drawing.Size(557, 34)
        Me.linkAlwaysUseVarchar.TabIndex = 35
        Me.linkAlwaysUseVarchar.TabStop = True
        Me.linkAlwaysUseVarchar.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Var" & _
            "char"
        Me.linkAlwaysUseVarchar.Text = resources.GetString("linkAlwaysUseVarchar.Text")
        Me.linkAlwaysUseVarchar.UseCompatibleTextRendering = True
        '
        'linkUseRightTextDataType
        '
        Me.linkUseRightTextDataType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkUseRightTextDataType.AutoEllipsis = True
        Me.linkUseRightTextDataType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkUseRightTextDataType.LinkArea = New System.Windows.Forms.LinkArea(311, 4)
        Me.linkUseRightTextDataType.Location = New System.Drawing.Point(64, 53)
        Me.linkUseRightTextDataType.Name = "linkUseRightTextDataType"
        Me.linkUseRightTextDataType.Size = New System.Drawing.Size(557, 55)
        Me.linkUseRightTextDataType.TabIndex = 35
        Me.linkUseRightTextDataType.TabStop = True
        Me.linkUseRightTextDataType.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Uni" & _
            "codeDatatype"
        Me.linkUseRightTextDataType.Text = resources.GetString("linkUseRightTextDataType.Text")
        Me.linkUseRightTextDataType.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 14)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(587, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Columns - Make all Text Data Types Consistent"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(19, 395)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 34)
        Me.PictureBox8.TabIndex = 34
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(19, 33)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.TabIndex = 34
        Me.PictureBox9.TabStop = False
        '
        'tpgPrimaryKeyDataType
        '
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.btnResetPKColumnOptions)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.Label27)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.Label26)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.radPKColumn_RowGuid)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.radPKColumn_Int)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.Label25)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.LinkLabel1)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.PictureBox25)
        Me.tpgPrimaryKeyDataType.Controls.Add(Me.PictureBox24)
        Me.tpgPrimaryKeyDataType.Location = New System.Drawing.Point(4, 58)
        Me.tpgPrimaryKeyDataType.Name = "tpgPrimaryKeyDataType"
        Me.tpgPrimaryKeyDataType.Size = New System.Drawing.Size(623, 447)
        Me.tpgPrimaryKeyDataType.TabIndex = 12
        Me.tpgPrimaryKeyDataType.Tag = "20"
        Me.tpgPrimaryKeyDataType.Text = "Data Types for Primary keys"
        Me.tpgPrimaryKeyDataType.UseVisualStyleBackColor = True
        '
        'btnResetPKColumnOptions
        '
        Me.btnResetPKColumnOptions.Location = New System.Drawing.Point(529, 411)
        Me.btnResetPKColumnOptions.Name = "btnResetPKColumnOptions"
        Me.btnResetPKColumnOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnResetPKColumnOptions.TabIndex = 42
        Me.btnResetPKColumnOptions.Text = "&Reset"
        Me.btnResetPKColumnOptions.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(121, 172)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(474, 107)
        Me.Label27.TabIndex = 40
        Me.Label27.Tag = "15"
        Me.Label27.Text = resources.GetString("Label27.Text")
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(119, 156)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(474, 21)
        Me.Label26.TabIndex = 40
        Me.Label26.Tag = "15"
        Me.Label26.Text = "Why is it not recommended?"
        '
        'radPKColumn_RowGuid
        '
        Me.radPKColumn_RowGuid.AutoSize = True
        Me.radPKColumn_RowGuid.Location = New System.Drawing.Point(70, 134)
        Me.radPKColumn_RowGuid.Name = "radPKColumn_RowGuid"
        Me.radPKColumn_RowGuid.Size = New System.Drawing.Size(120, 17)
        Me.radPKColumn_RowGuid.TabIndex = 39
        Me.radPKColumn_RowGuid.Text = "&RowGuid (16 bytes)"
        Me.radPKColumn_RowGuid.UseVisualStyleBackColor = True
        '
        'radPKColumn_Int
        '
        Me.radPKColumn_Int.AutoSize = True
        Me.radPKColumn_Int.Checked = True
        Me.radPKColumn_Int.Location = New System.Drawing.Point(70, 104)
        Me.radPKColumn_Int.Name = "radPKColumn_Int"
        Me.radPKColumn_Int.Size = New System.Drawing.Size(263, 17)
        Me.radPKColumn_Int.TabIndex = 39
        Me.radPKColumn_Int.TabStop = True
        Me.radPKColumn_Int.Text = "&Int or BigInt (4 bytes or 8 bytes)  (recommended)"
        Me.radPKColumn_Int.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(54, 75)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(271, 15)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "Data Type of primary key should be:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(274, 4)
        Me.LinkLabel1.Location = New System.Drawing.Point(54, 16)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(553, 50)
        Me.LinkLabel1.TabIndex = 36
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Tag = "http://www.rules.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#RowG" & _
            "uid"
        Me.LinkLabel1.Text = resources.GetString("LinkLabel1.Text")
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'PictureBox25
        '
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(87, 155)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox25.TabIndex = 41
        Me.PictureBox25.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox24.TabIndex = 37
        Me.PictureBox24.TabStop = False
        '
        'tpgCharacterColumns
        '
        Me.tpgCharacterColumns.Controls.Add(Me.lblPopularityNoEmptyInNullable)
        Me.tpgCharacterColumns.Controls.Add(Me.lblPopularityNotAllowEmpty)
        Me.tpgCharacterColumns.Controls.Add(Me.lblPopularityNotAllowNull)
        Me.tpgCharacterColumns.Controls.Add(Me.btnResetCharacterColumns)
        Me.tpgCharacterColumns.Controls.Add(Me.LinkCharacterColumn)
        Me.tpgCharacterColumns.Controls.Add(Me.lblNotAllowEmptyInNullableField)
        Me.tpgCharacterColumns.Controls.Add(Me.rdbNotAllowEmptyInNullableField)
        Me.tpgCharacterColumns.Controls.Add(Me.lblNotAllowEmpty)
        Me.tpgCharacterColumns.Controls.Add(Me.rdbNotAllowEmpty)
        Me.tpgCharacterColumns.Controls.Add(Me.lblNotAllowNull)
        Me.tpgCharacterColumns.Controls.Add(Me.rdbNotAllowNull)
        Me.tpgCharacterColumns.Controls.Add(Me.Label4)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox15)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox3)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox28)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox29)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox2)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox27)
        Me.tpgCharacterColumns.Controls.Add(Me.PictureBox1)
        Me.tpgCharacterColumns.Location = New System.Drawing.Point(4, 58)
        Me.tpgCharacterColumns.Name = "tpgCharacterColumns"
        Me.tpgCharacterColumns.Size = New System.Drawing.Size(623, 447)
        Me.tpgCharacterColumns.TabIndex = 8
        Me.tpgCharacterColumns.Tag = "15,16,17"
        Me.tpgCharacterColumns.Text = "Data for Nulls"
        Me.tpgCharacterColumns.UseVisualStyleBackColor = True
        '
        'lblPopularityNoEmptyInNullable
        '
        Me.lblPopularityNoEmptyInNullable.AutoSize = True
        Me.lblPopularityNoEmptyInNullable.Location = New System.Drawing.Point(104, 287)
        Me.lblPopularityNoEmptyInNullable.Name = "lblPopularityNoEmptyInNullable"
        Me.lblPopularityNoEmptyInNullable.Size = New System.Drawing.Size(411, 13)
        Me.lblPopularityNoEmptyInNullable.TabIndex = 37
        Me.lblPopularityNoEmptyInNullable.Text = "Popularity: 100 agreement in 20000 (23.33%), 34 implementation in 2000 (34.45%)"
        '
        'lblPopularityNotAllowEmpty
        '
        Me.lblPopularityNotAllowEmpty.AutoSize = True
        Me.lblPopularityNotAllowEmpty.Location = New System.Drawing.Point(104, 210)
        Me.lblPopularityNotAllowEmpty.Name = "lblPopularityNotAllowEmpty"
        Me.lblPopularityNotAllowEmpty.Size = New System.Drawing.Size(411, 13)
        Me.lblPopularityNotAllowEmpty.TabIndex = 37
        Me.lblPopularityNotAllowEmpty.Text = "Popularity: 100 agreement in 20000 (23.33%), 34 implementation in 2000 (34.45%)"
        '
        'lblPopularityNotAllowNull
        '
        Me.lblPopularityNotAllowNull.AutoSize = True
        Me.lblPopularityNotAllowNull.Location = New System.Drawing.Point(104, 134)
        Me.lblPopularityNotAllowNull.Name = "lblPopularityNotAllowNull"
        Me.lblPopularityNotAllowNull.Size = New System.Drawing.Size(411, 13)
        Me.lblPopularityNotAllowNull.TabIndex = 37
        Me.lblPopularityNotAllowNull.Text = "Popularity: 100 agreement in 20000 (23.33%), 34 implementation in 2000 (34.45%)"
        '
        'btnResetCharacterColumns
        '
        Me.btnResetCharacterColumns.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetCharacterColumns.Location = New System.Drawing.Point(529, 411)
        Me.btnResetCharacterColumns.Name = "btnResetCharacterColumns"
        Me.btnResetCharacterColumns.Size = New System.Drawing.Size(75, 23)
        Me.btnResetCharacterColumns.TabIndex = 36
        Me.btnResetCharacterColumns.Text = "&Reset"
        Me.btnResetCharacterColumns.UseVisualStyleBackColor = True
        '
        'LinkCharacterColumn
        '
        Me.LinkCharacterColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkCharacterColumn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkCharacterColumn.LinkArea = New System.Windows.Forms.LinkArea(407, 4)
        Me.LinkCharacterColumn.Location = New System.Drawing.Point(64, 33)
        Me.LinkCharacterColumn.Name = "LinkCharacterColumn"
        Me.LinkCharacterColumn.Size = New System.Drawing.Size(545, 79)
        Me.LinkCharacterColumn.TabIndex = 12
        Me.LinkCharacterColumn.TabStop = True
        Me.LinkCharacterColumn.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Avo" & _
            "idNullsTextFields"
        Me.LinkCharacterColumn.Text = resources.GetString("LinkCharacterColumn.Text")
        Me.LinkCharacterColumn.UseCompatibleTextRendering = True
        '
        'lblNotAllowEmptyInNullableField
        '
        Me.lblNotAllowEmptyInNullableField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotAllowEmptyInNullableField.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotAllowEmptyInNullableField.Location = New System.Drawing.Point(103, 306)
        Me.lblNotAllowEmptyInNullableField.Name = "lblNotAllowEmptyInNullableField"
        Me.lblNotAllowEmptyInNullableField.Size = New System.Drawing.Size(485, 36)
        Me.lblNotAllowEmptyInNullableField.TabIndex = 8
        Me.lblNotAllowEmptyInNullableField.Tag = "17"
        Me.lblNotAllowEmptyInNullableField.Text = "Technical Info: Add an empty string CHECK constraint on the nullable field and rep" & _
            "lace empty string with NULL"
        '
        'rdbNotAllowEmptyInNullableField
        '
        Me.rdbNotAllowEmptyInNullableField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotAllowEmptyInNullableField.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowEmptyInNullableField.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotAllowEmptyInNullableField.Location = New System.Drawing.Point(65, 268)
        Me.rdbNotAllowEmptyInNullableField.Name = "rdbNotAllowEmptyInNullableField"
        Me.rdbNotAllowEmptyInNullableField.Size = New System.Drawing.Size(540, 14)
        Me.rdbNotAllowEmptyInNullableField.TabIndex = 7
        Me.rdbNotAllowEmptyInNullableField.Tag = "17"
        Me.rdbNotAllowEmptyInNullableField.Text = "Don't allow Empty Strings in nullable character fields"
        Me.rdbNotAllowEmptyInNullableField.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowEmptyInNullableField.UseVisualStyleBackColor = True
        '
        'lblNotAllowEmpty
        '
        Me.lblNotAllowEmpty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotAllowEmpty.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotAllowEmpty.Location = New System.Drawing.Point(104, 229)
        Me.lblNotAllowEmpty.Name = "lblNotAllowEmpty"
        Me.lblNotAllowEmpty.Size = New System.Drawing.Size(474, 36)
        Me.lblNotAllowEmpty.TabIndex = 6
        Me.lblNotAllowEmpty.Tag = "16"
        Me.lblNotAllowEmpty.Text = "Technical Info: Use a NULL constraint and disallow empty strings with CHECK const" & _
            "raint + Fix Data"
        '
        'rdbNotAllowEmpty
        '
        Me.rdbNotAllowEmpty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotAllowEmpty.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowEmpty.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotAllowEmpty.Location = New System.Drawing.Point(65, 191)
        Me.rdbNotAllowEmpty.Name = "rdbNotAllowEmpty"
        Me.rdbNotAllowEmpty.Size = New System.Drawing.Size(519, 13)
        Me.rdbNotAllowEmpty.TabIndex = 5
        Me.rdbNotAllowEmpty.Tag = "16"
        Me.rdbNotAllowEmpty.Text = "Don't allow &Empty Strings in character fields"
        Me.rdbNotAllowEmpty.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowEmpty.UseVisualStyleBackColor = True
        '
        'lblNotAllowNull
        '
        Me.lblNotAllowNull.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotAllowNull.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotAllowNull.Location = New System.Drawing.Point(104, 152)
        Me.lblNotAllowNull.Name = "lblNotAllowNull"
        Me.lblNotAllowNull.Size = New System.Drawing.Size(474, 36)
        Me.lblNotAllowNull.TabIndex = 4
        Me.lblNotAllowNull.Tag = "15"
        Me.lblNotAllowNull.Text = "Technical Info: Use a NOT NULL constraint and allow empty strings instead of allow" & _
            "ing null values + Fix Data"
        '
        'rdbNotAllowNull
        '
        Me.rdbNotAllowNull.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotAllowNull.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowNull.Checked = True
        Me.rdbNotAllowNull.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotAllowNull.Location = New System.Drawing.Point(65, 115)
        Me.rdbNotAllowNull.Name = "rdbNotAllowNull"
        Me.rdbNotAllowNull.Size = New System.Drawing.Size(519, 16)
        Me.rdbNotAllowNull.TabIndex = 3
        Me.rdbNotAllowNull.TabStop = True
        Me.rdbNotAllowNull.Tag = "15"
        Me.rdbNotAllowNull.Text = "Don't allow &Nulls in character fields (recommended)"
        Me.rdbNotAllowNull.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotAllowNull.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(572, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Character Columns - Don't allow Nulls in text fields"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(19, 33)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox15.TabIndex = 35
        Me.PictureBox15.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(84, 306)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox28
        '
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(84, 209)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox28.TabIndex = 9
        Me.PictureBox28.TabStop = False
        '
        'PictureBox29
        '
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(84, 286)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox29.TabIndex = 9
        Me.PictureBox29.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(85, 229)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 19)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox27
        '
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(84, 133)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox27.TabIndex = 9
        Me.PictureBox27.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(84, 153)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'tpgInvalidCharInData
        '
        Me.tpgInvalidCharInData.Controls.Add(Me.PictureBox21)
        Me.tpgInvalidCharInData.Controls.Add(Me.linkInvalidCharInData)
        Me.tpgInvalidCharInData.Controls.Add(Me.btnResetInvalidCharInData)
        Me.tpgInvalidCharInData.Controls.Add(Me.GroupBox2)
        Me.tpgInvalidCharInData.Location = New System.Drawing.Point(4, 58)
        Me.tpgInvalidCharInData.Name = "tpgInvalidCharInData"
        Me.tpgInvalidCharInData.Size = New System.Drawing.Size(623, 447)
        Me.tpgInvalidCharInData.TabIndex = 11
        Me.tpgInvalidCharInData.Tag = "26"
    End Sub

#End Region

End Class
