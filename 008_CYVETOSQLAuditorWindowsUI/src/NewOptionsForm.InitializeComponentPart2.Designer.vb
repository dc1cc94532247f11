Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewOptionsForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'chkNamingConventionForeignConstraints
        '
        Me.chkNamingConventionForeignConstraints.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.chkNamingConventionForeignConstraints.Name = "chkNamingConventionForeignConstraints"
        Me.chkNamingConventionForeignConstraints.Size = New System.Drawing.Size(233, 17)
        Me.chkNamingConventionForeignConstraints.TabIndex = 50
        Me.chkNamingConventionForeignConstraints.Text = "Foreign constraints must have same names"
        Me.chkNamingConventionForeignConstraints.UseVisualStyleBackColor = True
        '
        'chkNamingConventionColumnNameShouldnotBeTableName
        '
        Me.chkNamingConventionColumnNameShouldnotBeTableName.AutoSize = True
        Me.chkNamingConventionColumnNameShouldnotBeTableName.Location = New System.Drawing.Point(54, 340)
        Me.chkNamingConventionColumnNameShouldnotBeTableName.Name = "chkNamingConventionColumnNameShouldnotBeTableName"
        Me.chkNamingConventionColumnNameShouldnotBeTableName.Size = New System.Drawing.Size(272, 17)
        Me.chkNamingConventionColumnNameShouldnotBeTableName.TabIndex = 50
        Me.chkNamingConventionColumnNameShouldnotBeTableName.Text = "&Column name shouldn't be same with its table name"
        Me.chkNamingConventionColumnNameShouldnotBeTableName.UseVisualStyleBackColor = True
        '
        'chkNamingConventionTableName
        '
        Me.chkNamingConventionTableName.AutoSize = True
        Me.chkNamingConventionTableName.BackColor = System.Drawing.Color.Red
        Me.chkNamingConventionTableName.Location = New System.Drawing.Point(390, 342)
        Me.chkNamingConventionTableName.Name = "chkNamingConventionTableName"
        Me.chkNamingConventionTableName.Size = New System.Drawing.Size(176, 17)
        Me.chkNamingConventionTableName.TabIndex = 50
        Me.chkNamingConventionTableName.Text = "Table Names should always be:"
        Me.chkNamingConventionTableName.UseVisualStyleBackColor = False
        Me.chkNamingConventionTableName.Visible = False
        '
        'btnNameConventionEdit
        '
        Me.btnNameConventionEdit.Location = New System.Drawing.Point(529, 313)
        Me.btnNameConventionEdit.Name = "btnNameConventionEdit"
        Me.btnNameConventionEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnNameConventionEdit.TabIndex = 49
        Me.btnNameConventionEdit.Text = "&Edit"
        Me.btnNameConventionEdit.UseVisualStyleBackColor = True
        '
        'dgvNamingConvetions
        '
        Me.dgvNamingConvetions.AllowUserToAddRows = False
        Me.dgvNamingConvetions.AllowUserToDeleteRows = False
        Me.dgvNamingConvetions.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvNamingConvetions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNamingConvetions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNamingConvetions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNamingConvetions.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvNamingConvetions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvNamingConvetions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colObjectType, Me.colNamingConventionsDescription, Me.colNamingConventionsPrefix, Me.colNameConventionExcludedPrefix, Me.colNamingConventionsPrefixDefault, Me.colExcludedPrefixDefault, Me.colCustomizedPrefix})
        Me.dgvNamingConvetions.Location = New System.Drawing.Point(54, 76)
        Me.dgvNamingConvetions.Name = "dgvNamingConvetions"
        Me.dgvNamingConvetions.ReadOnly = True
        Me.dgvNamingConvetions.RowHeadersVisible = False
        Me.dgvNamingConvetions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvNamingConvetions.RowTemplate.Height = 20
        Me.dgvNamingConvetions.Size = New System.Drawing.Size(550, 267)
        Me.dgvNamingConvetions.TabIndex = 48
        '
        'colObjectType
        '
        Me.colObjectType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colObjectType.DataPropertyName = "ObjectType"
        Me.colObjectType.HeaderText = "Object Type"
        Me.colObjectType.MinimumWidth = 80
        Me.colObjectType.Name = "colObjectType"
        Me.colObjectType.ReadOnly = True
        Me.colObjectType.Width = 88
        '
        'colNamingConventionsDescription
        '
        Me.colNamingConventionsDescription.DataPropertyName = "Description"
        Me.colNamingConventionsDescription.HeaderText = "Description"
        Me.colNamingConventionsDescription.MinimumWidth = 144
        Me.colNamingConventionsDescription.Name = "colNamingConventionsDescription"
        Me.colNamingConventionsDescription.ReadOnly = True
        '
        'colNamingConventionsPrefix
        '
        Me.colNamingConventionsPrefix.DataPropertyName = "PrefixValue"
        Me.colNamingConventionsPrefix.HeaderText = "User Prefix Value"
        Me.colNamingConventionsPrefix.MinimumWidth = 120
        Me.colNamingConventionsPrefix.Name = "colNamingConventionsPrefix"
        Me.colNamingConventionsPrefix.ReadOnly = True
        '
        'colNameConventionExcludedPrefix
        '
        Me.colNameConventionExcludedPrefix.DataPropertyName = "ExcludedPrefixValue"
        Me.colNameConventionExcludedPrefix.HeaderText = "Excluded Prefix"
        Me.colNameConventionExcludedPrefix.MinimumWidth = 120
        Me.colNameConventionExcludedPrefix.Name = "colNameConventionExcludedPrefix"
        Me.colNameConventionExcludedPrefix.ReadOnly = True
        '
        'colNamingConventionsPrefixDefault
        '
        Me.colNamingConventionsPrefixDefault.DataPropertyName = "PrefixDefaultValue"
        Me.colNamingConventionsPrefixDefault.HeaderText = "Prefix Default Value"
        Me.colNamingConventionsPrefixDefault.MinimumWidth = 80
        Me.colNamingConventionsPrefixDefault.Name = "colNamingConventionsPrefixDefault"
        Me.colNamingConventionsPrefixDefault.ReadOnly = True
        Me.colNamingConventionsPrefixDefault.Visible = False
        '
        'colExcludedPrefixDefault
        '
        Me.colExcludedPrefixDefault.DataPropertyName = "ExcludedPrefixDefaultValue"
        Me.colExcludedPrefixDefault.HeaderText = "Excluded Prefix Default Value"
        Me.colExcludedPrefixDefault.MinimumWidth = 60
        Me.colExcludedPrefixDefault.Name = "colExcludedPrefixDefault"
        Me.colExcludedPrefixDefault.ReadOnly = True
        Me.colExcludedPrefixDefault.Visible = False
        '
        'colCustomizedPrefix
        '
        Me.colCustomizedPrefix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCustomizedPrefix.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCustomizedPrefix.HeaderText = ""
        Me.colCustomizedPrefix.MinimumWidth = 72
        Me.colCustomizedPrefix.Name = "colCustomizedPrefix"
        Me.colCustomizedPrefix.ReadOnly = True
        Me.colCustomizedPrefix.Width = 72
        '
        'imgInfoForNamingConventions
        '
        Me.imgInfoForNamingConventions.Image = My.Resources.Resources.SqlInformation
        Me.imgInfoForNamingConventions.Location = New System.Drawing.Point(72, 379)
        Me.imgInfoForNamingConventions.Name = "imgInfoForNamingConventions"
        Me.imgInfoForNamingConventions.Size = New System.Drawing.Size(16, 16)
        Me.imgInfoForNamingConventions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgInfoForNamingConventions.TabIndex = 36
        Me.imgInfoForNamingConventions.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.TabIndex = 36
        Me.PictureBox12.TabStop = False
        '
        'btnResetNamingConventions
        '
        Me.btnResetNamingConventions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetNamingConventions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetNamingConventions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetNamingConventions.Location = New System.Drawing.Point(529, 447)
        Me.btnResetNamingConventions.Name = "btnResetNamingConventions"
        Me.btnResetNamingConventions.Size = New System.Drawing.Size(75, 23)
        Me.btnResetNamingConventions.TabIndex = 17
        Me.btnResetNamingConventions.Text = "&Reset"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(89, 379)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(403, 56)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(13, 320)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(106, 13)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Additional option:"
        '
        'lblNamingConventionsNote
        '
        Me.lblNamingConventionsNote.AutoSize = True
        Me.lblNamingConventionsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamingConventionsNote.Location = New System.Drawing.Point(13, 57)
        Me.lblNamingConventionsNote.Name = "lblNamingConventionsNote"
        Me.lblNamingConventionsNote.Size = New System.Drawing.Size(54, 13)
        Me.lblNamingConventionsNote.TabIndex = 20
        Me.lblNamingConventionsNote.Text = "General:"
        '
        'lnkNamingConventions
        '
        Me.lnkNamingConventions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNamingConventions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkNamingConventions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNamingConventions.LinkArea = New System.Windows.Forms.LinkArea(209, 4)
        Me.lnkNamingConventions.Location = New System.Drawing.Point(54, 16)
        Me.lnkNamingConventions.Name = "lnkNamingConventions"
        Me.lnkNamingConventions.Size = New System.Drawing.Size(550, 32)
        Me.lnkNamingConventions.TabIndex = 2
        Me.lnkNamingConventions.TabStop = True
        Me.lnkNamingConventions.Tag = "http://www.dbstandards.example/Standards/DeveloperSQLServer/SQLServerStandard_1_Object" & _
            "Naming.aspx"
        Me.lnkNamingConventions.Text = resources.GetString("lnkNamingConventions.Text")
        Me.lnkNamingConventions.UseCompatibleTextRendering = True
        '
        'pnlTableNameOption
        '
        Me.pnlTableNameOption.BackColor = System.Drawing.Color.Red
        Me.pnlTableNameOption.Controls.Add(Me.rdoNamingConventionSingular)
        Me.pnlTableNameOption.Controls.Add(Me.rdoNamingConventionPlural)
        Me.pnlTableNameOption.Location = New System.Drawing.Point(404, 356)
        Me.pnlTableNameOption.Name = "pnlTableNameOption"
        Me.pnlTableNameOption.Size = New System.Drawing.Size(200, 40)
        Me.pnlTableNameOption.TabIndex = 52
        Me.pnlTableNameOption.Visible = False
        '
        'rdoNamingConventionSingular
        '
        Me.rdoNamingConventionSingular.AutoSize = True
        Me.rdoNamingConventionSingular.Location = New System.Drawing.Point(3, 3)
        Me.rdoNamingConventionSingular.Name = "rdoNamingConventionSingular"
        Me.rdoNamingConventionSingular.Size = New System.Drawing.Size(141, 17)
        Me.rdoNamingConventionSingular.TabIndex = 51
        Me.rdoNamingConventionSingular.TabStop = True
        Me.rdoNamingConventionSingular.Text = "Singular (recommended)"
        Me.rdoNamingConventionSingular.UseVisualStyleBackColor = True
        '
        'rdoNamingConventionPlural
        '
        Me.rdoNamingConventionPlural.AutoSize = True
        Me.rdoNamingConventionPlural.Location = New System.Drawing.Point(3, 22)
        Me.rdoNamingConventionPlural.Name = "rdoNamingConventionPlural"
        Me.rdoNamingConventionPlural.Size = New System.Drawing.Size(51, 17)
        Me.rdoNamingConventionPlural.TabIndex = 51
        Me.rdoNamingConventionPlural.TabStop = True
        Me.rdoNamingConventionPlural.Text = "Plural"
        Me.rdoNamingConventionPlural.UseVisualStyleBackColor = True
        '
        'tpgNamingReservedWords
        '
        Me.tpgNamingReservedWords.Controls.Add(Me.PictureBox32)
        Me.tpgNamingReservedWords.Controls.Add(Me.PictureBox31)
        Me.tpgNamingReservedWords.Controls.Add(Me.Label35)
        Me.tpgNamingReservedWords.Controls.Add(Me.Label34)
        Me.tpgNamingReservedWords.Controls.Add(Me.chkNamingFutureKeywords)
        Me.tpgNamingReservedWords.Controls.Add(Me.chkNamingReservedKeywords)
        Me.tpgNamingReservedWords.Controls.Add(Me.txtExcludedReservedWords)
        Me.tpgNamingReservedWords.Controls.Add(Me.Label28)
        Me.tpgNamingReservedWords.Controls.Add(Me.Label33)
        Me.tpgNamingReservedWords.Controls.Add(Me.Label30)
        Me.tpgNamingReservedWords.Controls.Add(Me.btnResetExcludedReservedWords)
        Me.tpgNamingReservedWords.Controls.Add(Me.LinkLabel2)
        Me.tpgNamingReservedWords.Controls.Add(Me.PictureBox26)
        Me.tpgNamingReservedWords.Location = New System.Drawing.Point(4, 22)
        Me.tpgNamingReservedWords.Name = "tpgNamingReservedWords"
        Me.tpgNamingReservedWords.Size = New System.Drawing.Size(623, 483)
        Me.tpgNamingReservedWords.TabIndex = 13
        Me.tpgNamingReservedWords.Tag = "36"
        Me.tpgNamingReservedWords.Text = "Naming -  Keywords"
        Me.tpgNamingReservedWords.UseVisualStyleBackColor = True
        '
        'PictureBox32
        '
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.Location = New System.Drawing.Point(92, 251)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox32.TabIndex = 60
        Me.PictureBox32.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(92, 176)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox31.TabIndex = 60
        Me.PictureBox31.TabStop = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(112, 250)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(474, 33)
        Me.Label35.TabIndex = 59
        Me.Label35.Tag = "15"
        Me.Label35.Text = "Future keywords could be reserved in future releases of SQL Server as new feature" & _
            "s are implemented. Consider avoiding the use of these words as identifiers"
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(112, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(474, 57)
        Me.Label34.TabIndex = 59
        Me.Label34.Tag = "15"
        Me.Label34.Text = resources.GetString("Label34.Text")
        '
        'chkNamingFutureKeywords
        '
        Me.chkNamingFutureKeywords.AutoSize = True
        Me.chkNamingFutureKeywords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNamingFutureKeywords.Location = New System.Drawing.Point(74, 234)
        Me.chkNamingFutureKeywords.Name = "chkNamingFutureKeywords"
        Me.chkNamingFutureKeywords.Size = New System.Drawing.Size(224, 18)
        Me.chkNamingFutureKeywords.TabIndex = 58
        Me.chkNamingFutureKeywords.Text = "Check &Future Keywords (recommended)"
        Me.chkNamingFutureKeywords.UseVisualStyleBackColor = True
        '
        'chkNamingReservedKeywords
        '
        Me.chkNamingReservedKeywords.AutoSize = True
        Me.chkNamingReservedKeywords.Checked = True
        Me.chkNamingReservedKeywords.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNamingReservedKeywords.Enabled = False
        Me.chkNamingReservedKeywords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNamingReservedKeywords.Location = New System.Drawing.Point(74, 160)
        Me.chkNamingReservedKeywords.Name = "chkNamingReservedKeywords"
        Me.chkNamingReservedKeywords.Size = New System.Drawing.Size(211, 18)
        Me.chkNamingReservedKeywords.TabIndex = 58
        Me.chkNamingReservedKeywords.Text = "Check &Reserved Keywords (required)"
        Me.chkNamingReservedKeywords.UseVisualStyleBackColor = True
        '
        'txtExcludedReservedWords
        '
        Me.txtExcludedReservedWords.Location = New System.Drawing.Point(74, 307)
        Me.txtExcludedReservedWords.Multiline = True
        Me.txtExcludedReservedWords.Name = "txtExcludedReservedWords"
        Me.txtExcludedReservedWords.Size = New System.Drawing.Size(530, 62)
        Me.txtExcludedReservedWords.TabIndex = 57
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(71, 372)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(533, 28)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = resources.GetString("Label28.Text")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(54, 141)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(119, 13)
        Me.Label33.TabIndex = 56
        Me.Label33.Text = "Keywords selection:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(54, 288)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(118, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Excluded Keywords:"
        '
        'btnResetExcludedReservedWords
        '
        Me.btnResetExcludedReservedWords.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetExcludedReservedWords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetExcludedReservedWords.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetExcludedReservedWords.Location = New System.Drawing.Point(529, 447)
        Me.btnResetExcludedReservedWords.Name = "btnResetExcludedReservedWords"
        Me.btnResetExcludedReservedWords.Size = New System.Drawing.Size(75, 23)
        Me.btnResetExcludedReservedWords.TabIndex = 50
        Me.btnResetExcludedReservedWords.Text = "&Reset"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkArea = New System.Windows.Forms.LinkArea(736, 4)
        Me.LinkLabel2.Location = New System.Drawing.Point(54, 16)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(550, 112)
        Me.LinkLabel2.TabIndex = 49
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Tag = "http://www.dbstandards.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#Obj" & _
            "ectNameReservedWord"
        Me.LinkLabel2.Text = resources.GetString("LinkLabel2.Text")
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'PictureBox26
        '
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox26.TabIndex = 52
        Me.PictureBox26.TabStop = False
        '
        'tpgInvalidCharacter
        '
        Me.tpgInvalidCharacter.BackColor = System.Drawing.Color.Transparent
        Me.tpgInvalidCharacter.Controls.Add(Me.radNamingInvalidChars)
        Me.tpgInvalidCharacter.Controls.Add(Me.radNamingAlphanumeric)
        Me.tpgInvalidCharacter.Controls.Add(Me.linkInvalidCharactersDescription)
        Me.tpgInvalidCharacter.Controls.Add(Me.btnResetInvalidCharacters)
        Me.tpgInvalidCharacter.Controls.Add(Me.ctlCheckWith)
        Me.tpgInvalidCharacter.Controls.Add(Me.grpInvalidCharacters)
        Me.tpgInvalidCharacter.Controls.Add(Me.PictureBox17)
        Me.tpgInvalidCharacter.Location = New System.Drawing.Point(4, 22)
        Me.tpgInvalidCharacter.Name = "tpgInvalidCharacter"
        Me.tpgInvalidCharacter.Size = New System.Drawing.Size(623, 483)
        Me.tpgInvalidCharacter.TabIndex = 7
        Me.tpgInvalidCharacter.Tag = "41"
        Me.tpgInvalidCharacter.Text = "Naming - Invalid Characters"
        Me.tpgInvalidCharacter.UseVisualStyleBackColor = True
        '
        'radNamingInvalidChars
        '
        Me.radNamingInvalidChars.AutoSize = True
        Me.radNamingInvalidChars.Location = New System.Drawing.Point(57, 177)
        Me.radNamingInvalidChars.Name = "radNamingInvalidChars"
        Me.radNamingInvalidChars.Size = New System.Drawing.Size(141, 17)
        Me.radNamingInvalidChars.TabIndex = 7
        Me.radNamingInvalidChars.Text = "Check &invalid characters"
        Me.radNamingInvalidChars.UseVisualStyleBackColor = True
        '
        'radNamingAlphanumeric
        '
        Me.radNamingAlphanumeric.AutoSize = True
        Me.radNamingAlphanumeric.Checked = True
        Me.radNamingAlphanumeric.Location = New System.Drawing.Point(57, 152)
        Me.radNamingAlphanumeric.Name = "radNamingAlphanumeric"
        Me.radNamingAlphanumeric.Size = New System.Drawing.Size(414, 17)
        Me.radNamingAlphanumeric.TabIndex = 6
        Me.radNamingAlphanumeric.TabStop = True
        Me.radNamingAlphanumeric.Text = "&Only alphanumeric and underline (0-9, a-z, A-Z and '_') are valid. (recommended)" & _
            ""
        Me.radNamingAlphanumeric.UseVisualStyleBackColor = True
        '
        'linkInvalidCharactersDescription
        '
        Me.linkInvalidCharactersDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkInvalidCharactersDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkInvalidCharactersDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkInvalidCharactersDescription.LinkArea = New System.Windows.Forms.LinkArea(46, 4)
        Me.linkInvalidCharactersDescription.Location = New System.Drawing.Point(57, 16)
        Me.linkInvalidCharactersDescription.Name = "linkInvalidCharactersDescription"
        Me.linkInvalidCharactersDescription.Size = New System.Drawing.Size(553, 35)
        Me.linkInvalidCharactersDescription.TabIndex = 38
        Me.linkInvalidCharactersDescription.TabStop = True
        Me.linkInvalidCharactersDescription.Tag = "http://www.dbstandards.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Inv" & _
            "alidCharInData"
        Me.linkInvalidCharactersDescription.Text = "Don’t use invalid characters in object names. more"
        Me.linkInvalidCharactersDescription.UseCompatibleTextRendering = True
        '
        'btnResetInvalidCharacters
        '
        Me.btnResetInvalidCharacters.Location = New System.Drawing.Point(529, 411)
        Me.btnResetInvalidCharacters.Name = "btnResetInvalidCharacters"
        Me.btnResetInvalidCharacters.Size = New System.Drawing.Size(75, 23)
        Me.btnResetInvalidCharacters.TabIndex = 37
        Me.btnResetInvalidCharacters.Text = "&Reset"
        Me.btnResetInvalidCharacters.UseVisualStyleBackColor = True
        '
        'ctlCheckWith
        '
        Me.ctlCheckWith.Controls.Add(Me.chkInvalidCharacterSP)
        Me.ctlCheckWith.Controls.Add(Me.chkInvalidCharacterTrigger)
        Me.ctlCheckWith.Controls.Add(Me.chkInvalidCharacterView)
        Me.ctlCheckWith.Controls.Add(Me.chkInvalidCharacterTable)
        Me.ctlCheckWith.Controls.Add(Me.chkInvalidCharacterColumns)
        Me.ctlCheckWith.Location = New System.Drawing.Point(57, 54)
        Me.ctlCheckWith.Name = "ctlCheckWith"
        Me.ctlCheckWith.Size = New System.Drawing.Size(547, 81)
        Me.ctlCheckWith.TabIndex = 12
        Me.ctlCheckWith.TabStop = False
        Me.ctlCheckWith.Text = "Check with"
        '
        'chkInvalidCharacterSP
        '
        Me.chkInvalidCharacterSP.Checked = True
        Me.chkInvalidCharacterSP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharacterSP.Location = New System.Drawing.Point(147, 48)
        Me.chkInvalidCharacterSP.Name = "chkInvalidCharacterSP"
        Me.chkInvalidCharacterSP.Size = New System.Drawing.Size(212, 24)
        Me.chkInvalidCharacterSP.TabIndex = 5
        Me.chkInvalidCharacterSP.Tag = "d"
        Me.chkInvalidCharacterSP.Text = "Stored &Procedures"
        '
        'chkInvalidCharacterTrigger
        '
        Me.chkInvalidCharacterTrigger.Checked = True
        Me.chkInvalidCharacterTrigger.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharacterTrigger.Location = New System.Drawing.Point(24, 48)
        Me.chkInvalidCharacterTrigger.Name = "chkInvalidCharacterTrigger"
        Me.chkInvalidCharacterTrigger.Size = New System.Drawing.Size(104, 24)
        Me.chkInvalidCharacterTrigger.TabIndex = 4
        Me.chkInvalidCharacterTrigger.Text = "Tri&ggers"
        '
        'chkInvalidCharacterView
        '
        Me.chkInvalidCharacterView.Checked = True
        Me.chkInvalidCharacterView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharacterView.Location = New System.Drawing.Point(279, 20)
        Me.chkInvalidCharacterView.Name = "chkInvalidCharacterView"
        Me.chkInvalidCharacterView.Size = New System.Drawing.Size(104, 24)
        Me.chkInvalidCharacterView.TabIndex = 3
        Me.chkInvalidCharacterView.Text = "&Views"
        '
        'chkInvalidCharacterTable
        '
        Me.chkInvalidCharacterTable.Checked = True
        Me.chkInvalidCharacterTable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharacterTable.Location = New System.Drawing.Point(24, 20)
        Me.chkInvalidCharacterTable.Name = "chkInvalidCharacterTable"
        Me.chkInvalidCharacterTable.Size = New System.Drawing.Size(104, 24)
        Me.chkInvalidCharacterTable.TabIndex = 1
        Me.chkInvalidCharacterTable.Text = "&Tables"
        '
        'chkInvalidCharacterColumns
        '
        Me.chkInvalidCharacterColumns.Checked = True
        Me.chkInvalidCharacterColumns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharacterColumns.Location = New System.Drawing.Point(147, 20)
        Me.chkInvalidCharacterColumns.Name = "chkInvalidCharacterColumns"
        Me.chkInvalidCharacterColumns.Size = New System.Drawing.Size(104, 24)
        Me.chkInvalidCharacterColumns.TabIndex = 2
        Me.chkInvalidCharacterColumns.Text = "&Columns"
        '
        'grpInvalidCharacters
        '
        Me.grpInvalidCharacters.Controls.Add(Me.Label6)
        Me.grpInvalidCharacters.Controls.Add(Me.Label5)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox16)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox17)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox18)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox19)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox20)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox21)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox22)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox9)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox10)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox11)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox12)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox13)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox14)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox15)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox8)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox7)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox6)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox5)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox4)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox3)
        Me.grpInvalidCharacters.Controls.Add(Me.CheckBox2)
        Me.grpInvalidCharacters.Controls.Add(Me.chkSelectPredefinedCharacters)
        Me.grpInvalidCharacters.Controls.Add(Me.txtInvalidCharacters)
        Me.grpInvalidCharacters.Controls.Add(Me.txtOtherInvalidCharacters)
        Me.grpInvalidCharacters.Controls.Add(Me.lblInvalidCharactersNote)
        Me.grpInvalidCharacters.Enabled = False
        Me.grpInvalidCharacters.Location = New System.Drawing.Point(75, 200)
        Me.grpInvalidCharacters.Name = "grpInvalidCharacters"
        Me.grpInvalidCharacters.Size = New System.Drawing.Size(529, 189)
        Me.grpInvalidCharacters.TabIndex = 11
        Me.grpInvalidCharacters.TabStop = False
        Me.grpInvalidCharacters.Text = "&Invalid characters defination"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Selected:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Others:"
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.Location = New System.Drawing.Point(448, 90)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox16.TabIndex = 23
        Me.CheckBox16.Text = "(|)"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Checked = True
        Me.CheckBox17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox17.Location = New System.Drawing.Point(381, 90)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(39, 17)
        Me.CheckBox17.TabIndex = 24
        Me.CheckBox17.Text = "(})"
        Me.CheckBox17.UseMnemonic = False
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Checked = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.Location = New System.Drawing.Point(311, 90)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(39, 17)
        Me.CheckBox18.TabIndex = 25
        Me.CheckBox18.Text = "({)"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Checked = True
        Me.CheckBox19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox19.Location = New System.Drawing.Point(240, 90)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox19.TabIndex = 22
        Me.CheckBox19.Text = "(/)"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Checked = True
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.Location = New System.Drawing.Point(170, 90)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox20.TabIndex = 19
        Me.CheckBox20.Text = "(\)"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Checked = True
        Me.CheckBox21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox21.Location = New System.Drawing.Point(100, 90)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox21.TabIndex = 20
        Me.CheckBox21.Text = "(>)"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Checked = True
        Me.CheckBox22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox22.Location = New System.Drawing.Point(30, 90)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox22.TabIndex = 21
        Me.CheckBox22.Text = "(<)"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(448, 67)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(40, 17)
        Me.CheckBox9.TabIndex = 16
        Me.CheckBox9.Text = "(*)"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(381, 67)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(41, 17)
        Me.CheckBox10.TabIndex = 17
        Me.CheckBox10.Text = "(&)"
        Me.CheckBox10.UseMnemonic = False
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(311, 67)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox11.TabIndex = 18
        Me.CheckBox11.Text = "(^)"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.Location = New System.Drawing.Point(240, 67)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox12.TabIndex = 15
        Me.CheckBox12.Text = "(%)"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(170, 67)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.Text = "(#)"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Location = New System.Drawing.Point(100, 67)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(44, 17)
        Me.CheckBox14.TabIndex = 13
        Me.CheckBox14.Text = "(@)"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Checked = True
        Me.CheckBox15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox15.Location = New System.Drawing.Point(30, 67)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox15.TabIndex = 14
        Me.CheckBox15.Text = "(~)"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(448, 44)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox8.TabIndex = 11
        Me.CheckBox8.Text = "(')"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Location = New System.Drawing.Point(381, 44)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox7.TabIndex = 11
        Me.CheckBox7.Text = "("")"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(311, 44)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox6.TabIndex = 11
        Me.CheckBox6.Text = "(!)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(240, 44)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(39, 17)
        Me.CheckBox5.TabIndex = 11
        Me.CheckBox5.Text = "(?)"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(170, 44)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox4.TabIndex = 11
        Me.CheckBox4.Text = "(:)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(100, 44)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox3.TabIndex = 11
        Me.CheckBox3.Text = "(;)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(30, 44)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox2.TabIndex = 11
        Me.CheckBox2.Text = "(,)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'chkSelectPredefinedCharacters
        '
        Me.chkSelectPredefinedCharacters.AutoSize = True
        Me.chkSelectPredefinedCharacters.Checked = True
        Me.chkSelectPredefinedCharacters.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectPredefinedCharacters.Location = New System.Drawing.Point(18, 21)
        Me.chkSelectPredefinedCharacters.Name = "chkSelectPredefinedCharacters"
        Me.chkSelectPredefinedCharacters.Size = New System.Drawing.Size(291, 17)
        Me.chkSelectPredefinedCharacters.TabIndex = 1
        Me.chkSelectPredefinedCharacters.Tag = "ALL"
        Me.chkSelectPredefinedCharacters.Text = "Select &all pre defined invalid characters (recommended)"
        Me.chkSelectPredefinedCharacters.UseVisualStyleBackColor = True
        '
        'txtInvalidCharacters
        '
        Me.txtInvalidCharacters.AcceptsReturn = True
        Me.txtInvalidCharacters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvalidCharacters.Location = New System.Drawing.Point(73, 140)
        Me.txtInvalidCharacters.Multiline = True
        Me.txtInvalidCharacters.Name = "txtInvalidCharacters"
        Me.txtInvalidCharacters.ReadOnly = True
        Me.txtInvalidCharacters.Size = New System.Drawing.Size(435, 38)
        Me.txtInvalidCharacters.TabIndex = 31
        '
        'txtOtherInvalidCharacters
        '
        Me.txtOtherInvalidCharacters.AcceptsReturn = True
        Me.txtOtherInvalidCharacters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOtherInvalidCharacters.Location = New System.Drawing.Point(73, 113)
        Me.txtOtherInvalidCharacters.Name = "txtOtherInvalidCharacters"
        Me.txtOtherInvalidCharacters.Size = New System.Drawing.Size(256, 21)
        Me.txtOtherInvalidCharacters.TabIndex = 30
        '
        'lblInvalidCharactersNote
        '
        Me.lblInvalidCharactersNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInvalidCharactersNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvalidCharactersNote.Location = New System.Drawing.Point(335, 116)
        Me.lblInvalidCharactersNote.Name = "lblInvalidCharactersNote"
        Me.lblInvalidCharactersNote.Size = New System.Drawing.Size(185, 15)
        Me.lblInvalidCharactersNote.TabIndex = 10
        Me.lblInvalidCharactersNote.Text = "Note: Allow multiples, e.g. +=@#$"
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox17.TabIndex = 39
        Me.PictureBox17.TabStop = False
        '
        'tpgStandardProcDescription
        '
        Me.tpgStandardProcDescription.Controls.Add(Me.PictureBox16)
        Me.tpgStandardProcDescription.Controls.Add(Me.PictureBox14)
        Me.tpgStandardProcDescription.Controls.Add(Me.linkStoredProcedureComments)
        Me.tpgStandardProcDescription.Controls.Add(Me.linkStoredProcedureSystemPrefix)
        Me.tpgStandardProcDescription.Controls.Add(Me.TextBox2)
        Me.tpgStandardProcDescription.Controls.Add(Me.txtStoredProcedureExcludedPrefix)
        Me.tpgStandardProcDescription.Controls.Add(Me.txtStoredProcedureSystemPrefix)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label19)
        Me.tpgStandardProcDescription.Controls.Add(Me.btnResetStoredProcedureSystemPrefix)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label18)
        Me.tpgStandardProcDescription.Controls.Add(Me.btnResetDefaultValueForSPComments)
        Me.tpgStandardProcDescription.Controls.Add(Me.btnTestStandardProcDescription)
        Me.tpgStandardProcDescription.Controls.Add(Me.lblSimpleText)
        Me.tpgStandardProcDescription.Controls.Add(Me.lblRegularExpression)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label3)
        Me.tpgStandardProcDescription.Controls.Add(Me.txtStandardProcDescriptionRegex)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label23)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label2)
        Me.tpgStandardProcDescription.Controls.Add(Me.txtStandardProcDescription)
        Me.tpgStandardProcDescription.Controls.Add(Me.Label21)
        Me.tpgStandardProcDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpgStandardProcDescription.Location = New System.Drawing.Point(4, 40)
        Me.tpgStandardProcDescription.Name = "tpgStandardProcDescription"
        Me.tpgStandardProcDescription.Size = New System.Drawing.Size(623, 465)
        Me.tpgStandardProcDescription.TabIndex = 1
        Me.tpgStandardProcDescription.Tag = "33,34"
        Me.tpgStandardProcDescription.Text = "Naming - Stored Procedures"
        Me.tpgStandardProcDescription.UseVisualStyleBackColor = True
        Me.tpgStandardProcDescription.Visible = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(16, 163)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox16.TabIndex = 48
        Me.PictureBox16.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(16, 32)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.TabIndex = 48
        Me.PictureBox14.TabStop = False
        '
        'linkStoredProcedureComments
        '
        Me.linkStoredProcedureComments.LinkArea = New System.Windows.Forms.LinkArea(193, 4)
        Me.linkStoredProcedureComments.Location = New System.Drawing.Point(64, 160)
        Me.linkStoredProcedureComments.Name = "linkStoredProcedureComments"
        Me.linkStoredProcedureComments.Size = New System.Drawing.Size(540, 28)
        Me.linkStoredProcedureComments.TabIndex = 47
        Me.linkStoredProcedureComments.TabStop = True
        Me.linkStoredProcedureComments.Tag = "http://www.dbstandards.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#Sto" & _
            "redProcsStandardDesc"
        Me.linkStoredProcedureComments.Text = "It is a good practice to use a standard comment for each stored procedure. For ex" & _
            "ample, each stored procedure should contain the information of who created, date" & _
            " created and the purpose of it. more"
        Me.linkStoredProcedureComments.UseCompatibleTextRendering = True
        '
        'linkStoredProcedureSystemPrefix
        '
        Me.linkStoredProcedureSystemPrefix.LinkArea = New System.Windows.Forms.LinkArea(184, 4)
        Me.linkStoredProcedureSystemPrefix.Location = New System.Drawing.Point(64, 32)
        Me.linkStoredProcedureSystemPrefix.Name = "linkStoredProcedureSystemPrefix"
        Me.linkStoredProcedureSystemPrefix.Size = New System.Drawing.Size(539, 29)
        Me.linkStoredProcedureSystemPrefix.TabIndex = 47
        Me.linkStoredProcedureSystemPrefix.TabStop = True
        Me.linkStoredProcedureSystemPrefix.Tag = "http://www.dbstandards.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#Sto" & _
            "redProcsSystemPrefix"
        Me.linkStoredProcedureSystemPrefix.Text = "System stored procedures are created and stored in the master database and have th" & _
            "e sp_ prefix. System stored procedures can be executed from any database without" & _
            " having to qualify... more"
        Me.linkStoredProcedureSystemPrefix.UseCompatibleTextRendering = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(617, -286)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(370, 21)
        Me.TextBox2.TabIndex = 45
        Me.TextBox2.Text = "sp, dt"
        '
        'txtStoredProcedureExcludedPrefix
        '
        Me.txtStoredProcedureExcludedPrefix.Location = New System.Drawing.Point(155, 191)
        Me.txtStoredProcedureExcludedPrefix.Name = "txtStoredProcedureExcludedPrefix"
        Me.txtStoredProcedureExcludedPrefix.Size = New System.Drawing.Size(449, 21)
        Me.txtStoredProcedureExcludedPrefix.TabIndex = 45
        '
        'txtStoredProcedureSystemPrefix
        '
        Me.txtStoredProcedureSystemPrefix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStoredProcedureSystemPrefix.Location = New System.Drawing.Point(155, 64)
        Me.txtStoredProcedureSystemPrefix.Name = "txtStoredProcedureSystemPrefix"
        Me.txtStoredProcedureSystemPrefix.Size = New System.Drawing.Size(365, 21)
        Me.txtStoredProcedureSystemPrefix.TabIndex = 45
        Me.txtStoredProcedureSystemPrefix.Text = "sp_ , dt_ "
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(587, 15)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Stored Procedure - Use Standard Comments"
        '
        'btnResetStoredProcedureSystemPrefix
        '
        Me.btnResetStoredProcedureSystemPrefix.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetStoredProcedureSystemPrefix.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetStoredProcedureSystemPrefix.Location = New System.Drawing.Point(529, 62)
        Me.btnResetStoredProcedureSystemPrefix.Name = "btnResetStoredProcedureSystemPrefix"
        Me.btnResetStoredProcedureSystemPrefix.Size = New System.Drawing.Size(75, 23)
    End Sub

#End Region

End Class
