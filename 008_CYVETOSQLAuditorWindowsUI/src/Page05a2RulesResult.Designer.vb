Partial Class Page05a2RulesResult
    Inherits CYVETO.SQLAuditor.WindowsUI.MainContentWizardPage

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05a2RulesResult))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnReportAll = New System.Windows.Forms.Button()
        Me.newimglstStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnInfomation = New System.Windows.Forms.Button()
        Me.btnScript = New System.Windows.Forms.Button()
        Me.btnWizard = New System.Windows.Forms.Button()
        Me.lblGood = New System.Windows.Forms.Label()
        Me.lblProblems = New System.Windows.Forms.Label()
        Me.lblSkipped = New System.Windows.Forms.Label()
        Me.GrpState = New System.Windows.Forms.GroupBox()
        Me.statusControlState = New CYVETO.Framework.WindowsUI.StatusControl()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.colStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRuleID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMore = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.colOption = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWizard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProblems = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReasonURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeTaken = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colScriptIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colScriptLimitation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSortOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuExecute = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSQL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkShowDetails = New System.Windows.Forms.CheckBox()
        Me.GrpState.SuspendLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuExecute.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnReportAll
        '
        Me.btnReportAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReportAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReportAll.Location = New System.Drawing.Point(23, 314)
        Me.btnReportAll.Name = "btnReportAll"
        Me.btnReportAll.Size = New System.Drawing.Size(75, 23)
        Me.btnReportAll.TabIndex = 27
        Me.btnReportAll.Text = "Report (&All)"
        '
        'newimglstStatus
        '
        Me.newimglstStatus.ImageStream = CType(resources.GetObject("newimglstStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.newimglstStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.newimglstStatus.Images.SetKeyName(0, "error.png")
        Me.newimglstStatus.Images.SetKeyName(1, "pass.png")
        Me.newimglstStatus.Images.SetKeyName(2, "information.png")
        Me.newimglstStatus.Images.SetKeyName(3, "disabled.png")
        '
        'btnReport
        '
        Me.btnReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReport.Location = New System.Drawing.Point(103, 314)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(75, 23)
        Me.btnReport.TabIndex = 27
        Me.btnReport.Text = "&Report"
        '
        'btnInfomation
        '
        Me.btnInfomation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInfomation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInfomation.Location = New System.Drawing.Point(383, 314)
        Me.btnInfomation.Name = "btnInfomation"
        Me.btnInfomation.Size = New System.Drawing.Size(75, 23)
        Me.btnInfomation.TabIndex = 27
        Me.btnInfomation.Text = "&Information"
        '
        'btnScript
        '
        Me.btnScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScript.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnScript.Location = New System.Drawing.Point(463, 314)
        Me.btnScript.Name = "btnScript"
        Me.btnScript.Size = New System.Drawing.Size(75, 23)
        Me.btnScript.TabIndex = 27
        Me.btnScript.Text = "&Script"
        '
        'btnWizard
        '
        Me.btnWizard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWizard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWizard.Location = New System.Drawing.Point(543, 314)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Size = New System.Drawing.Size(75, 23)
        Me.btnWizard.TabIndex = 27
        Me.btnWizard.Text = "&Wizard"
        '
        'lblGood
        '
        Me.lblGood.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGood.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGood.ImageIndex = 1
        Me.lblGood.ImageList = Me.newimglstStatus
        Me.lblGood.Location = New System.Drawing.Point(495, 12)
        Me.lblGood.Name = "lblGood"
        Me.lblGood.Size = New System.Drawing.Size(93, 20)
        Me.lblGood.TabIndex = 40
        Me.lblGood.Text = "      Good"
        Me.lblGood.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProblems
        '
        Me.lblProblems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProblems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProblems.ImageIndex = 0
        Me.lblProblems.ImageList = Me.newimglstStatus
        Me.lblProblems.Location = New System.Drawing.Point(495, 31)
        Me.lblProblems.Name = "lblProblems"
        Me.lblProblems.Size = New System.Drawing.Size(93, 18)
        Me.lblProblems.TabIndex = 39
        Me.lblProblems.Text = "      Problems"
        Me.lblProblems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSkipped
        '
        Me.lblSkipped.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSkipped.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSkipped.ImageIndex = 3
        Me.lblSkipped.ImageList = Me.newimglstStatus
        Me.lblSkipped.Location = New System.Drawing.Point(495, 50)
        Me.lblSkipped.Name = "lblSkipped"
        Me.lblSkipped.Size = New System.Drawing.Size(93, 16)
        Me.lblSkipped.TabIndex = 38
        Me.lblSkipped.Text = "      Disabled"
        '
        'GrpState
        '
        Me.GrpState.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpState.Controls.Add(Me.lblGood)
        Me.GrpState.Controls.Add(Me.lblProblems)
        Me.GrpState.Controls.Add(Me.lblSkipped)
        Me.GrpState.Controls.Add(Me.statusControlState)
        Me.GrpState.Controls.Add(Me.txtDescription)
        Me.GrpState.Location = New System.Drawing.Point(24, 337)
        Me.GrpState.Name = "GrpState"
        Me.GrpState.Size = New System.Drawing.Size(594, 72)
        Me.GrpState.TabIndex = 44
        Me.GrpState.TabStop = False
        '
        'statusControlState
        '
        Me.statusControlState.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusControlState.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top
        Me.statusControlState.ButtonText = "&Configure"
        Me.statusControlState.IsBorderVisible = False
        Me.statusControlState.Location = New System.Drawing.Point(14, 19)
        Me.statusControlState.Name = "statusControlState"
        Me.statusControlState.Size = New System.Drawing.Size(444, 40)
        Me.statusControlState.State = CYVETO.Framework.WindowsUI.StatusControlStates.Skipped
        Me.statusControlState.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Icon16x16
        Me.statusControlState.StatusMessage = "You haven't refreshed database."
        Me.statusControlState.TabIndex = 45
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription.Location = New System.Drawing.Point(6, 13)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(478, 55)
        Me.txtDescription.TabIndex = 46
        Me.txtDescription.Visible = False
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToAddRows = False
        Me.dgvResult.AllowUserToDeleteRows = False
        Me.dgvResult.AllowUserToResizeRows = False
        Me.dgvResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvResult.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStatus, Me.colCategory, Me.colRuleID, Me.colRule, Me.colMore, Me.colOption, Me.colDescription, Me.colWizard, Me.colProblems, Me.colReasonURL, Me.colTimeTaken, Me.colScriptIcon, Me.colScriptLimitation, Me.colSortOrder})
        Me.dgvResult.ContextMenuStrip = Me.ContextMenuExecute
        Me.dgvResult.GridColor = System.Drawing.SystemColors.Control
        Me.dgvResult.Location = New System.Drawing.Point(24, 122)
        Me.dgvResult.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvResult.MultiSelect = False
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResult.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvResult.RowHeadersVisible = False
        Me.dgvResult.RowHeadersWidth = 16
        Me.dgvResult.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvResult.RowTemplate.Height = 18
        Me.dgvResult.RowTemplate.ReadOnly = True
        Me.dgvResult.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResult.Size = New System.Drawing.Size(594, 185)
        Me.dgvResult.TabIndex = 46
        '
        'colStatus
        '
        Me.colStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colStatus.DataPropertyName = "Status"
        Me.colStatus.HeaderText = ""
        Me.colStatus.MinimumWidth = 24
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colStatus.Width = 24
        '
        'colCategory
        '
        Me.colCategory.DataPropertyName = "CategoryName"
        Me.colCategory.FillWeight = 50.0!
        Me.colCategory.HeaderText = "Category"
        Me.colCategory.MinimumWidth = 80
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ReadOnly = True
        '
        'colRuleID
        '
        Me.colRuleID.DataPropertyName = "RuleId"
        Me.colRuleID.HeaderText = "RuleID"
        Me.colRuleID.Name = "colRuleID"
        Me.colRuleID.ReadOnly = True
        Me.colRuleID.Visible = False
        '
        'colRule
        '
        Me.colRule.DataPropertyName = "Title"
        Me.colRule.HeaderText = "Rule"
        Me.colRule.MinimumWidth = 319
        Me.colRule.Name = "colRule"
        Me.colRule.ReadOnly = True
        '
        'colMore
        '
        Me.colMore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMore.DataPropertyName = "ReasonURL"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMore.DefaultCellStyle = DataGridViewCellStyle14
        Me.colMore.HeaderText = ""
        Me.colMore.MinimumWidth = 36
        Me.colMore.Name = "colMore"
        Me.colMore.ReadOnly = True
        Me.colMore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMore.Text = "more"
        Me.colMore.UseColumnTextForLinkValue = True
        Me.colMore.Width = 36
        '
        'colOption
        '
        Me.colOption.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colOption.DataPropertyName = "RuleOptionString"
        Me.colOption.HeaderText = ""
        Me.colOption.MinimumWidth = 52
        Me.colOption.Name = "colOption"
        Me.colOption.ReadOnly = True
        Me.colOption.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colOption.ToolTipText = "Rule Options"
        Me.colOption.Width = 52
        '
        'colDescription
        '
        Me.colDescription.DataPropertyName = "Description"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle15
        Me.colDescription.FillWeight = 125.0!
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.MinimumWidth = 32
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Visible = False
        '
        'colWizard
        '
        Me.colWizard.DataPropertyName = "WizardDescription"
        Me.colWizard.HeaderText = "Wizard"
        Me.colWizard.Name = "colWizard"
        Me.colWizard.ReadOnly = True
        Me.colWizard.Visible = False
        '
        'colProblems
        '
        Me.colProblems.DataPropertyName = "Problems"
        Me.colProblems.HeaderText = "Problems"
        Me.colProblems.Name = "colProblems"
        Me.colProblems.ReadOnly = True
        Me.colProblems.Visible = False
        '
        'colReasonURL
        '
        Me.colReasonURL.DataPropertyName = "ReasonURL"
        Me.colReasonURL.HeaderText = "ReasonURL"
        Me.colReasonURL.Name = "colReasonURL"
        Me.colReasonURL.ReadOnly = True
        Me.colReasonURL.Visible = False
        '
        'colTimeTaken
        '
        Me.colTimeTaken.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colTimeTaken.DataPropertyName = "TimeTaken"
        Me.colTimeTaken.FillWeight = 20.0!
        Me.colTimeTaken.HeaderText = "Time Taken"
        Me.colTimeTaken.MinimumWidth = 40
        Me.colTimeTaken.Name = "colTimeTaken"
        Me.colTimeTaken.ReadOnly = True
        Me.colTimeTaken.Width = 40
        '
        'colScriptIcon
        '
        Me.colScriptIcon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colScriptIcon.DataPropertyName = "WizardDescription"
        Me.colScriptIcon.HeaderText = ""
        Me.colScriptIcon.MinimumWidth = 24
        Me.colScriptIcon.Name = "colScriptIcon"
        Me.colScriptIcon.ReadOnly = True
        Me.colScriptIcon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colScriptIcon.Width = 24
        '
        'colScriptLimitation
        '
        Me.colScriptLimitation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colScriptLimitation.DataPropertyName = "ScriptLimitation"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colScriptLimitation.DefaultCellStyle = DataGridViewCellStyle16
        Me.colScriptLimitation.HeaderText = ""
        Me.colScriptLimitation.MinimumWidth = 16
        Me.colScriptLimitation.Name = "colScriptLimitation"
        Me.colScriptLimitation.ReadOnly = True
        Me.colScriptLimitation.Width = 16
        '
        'colSortOrder
        '
        Me.colSortOrder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colSortOrder.DataPropertyName = "SortOrder"
        Me.colSortOrder.HeaderText = "SortIndex"
        Me.colSortOrder.Name = "colSortOrder"
        Me.colSortOrder.ReadOnly = True
        Me.colSortOrder.Visible = False
        '
        'ContextMenuExecute
        '
        Me.ContextMenuExecute.AllowMerge = False
        Me.ContextMenuExecute.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCopy, Me.ToolStripSeparator1, Me.ToolStripMenuItemInformation, Me.ToolStripMenuItemSQL, Me.ToolStripMenuItemWizard})
        Me.ContextMenuExecute.Name = "ContextMenuExecute"
        Me.ContextMenuExecute.ShowItemToolTips = False
        Me.ContextMenuExecute.Size = New System.Drawing.Size(151, 98)
        '
        'ToolStripMenuItemCopy
        '
        Me.ToolStripMenuItemCopy.Name = "ToolStripMenuItemCopy"
        Me.ToolStripMenuItemCopy.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItemCopy.Text = "&Copy"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        '
        'ToolStripMenuItemInformation
        '
        Me.ToolStripMenuItemInformation.AutoToolTip = True
        Me.ToolStripMenuItemInformation.Image = My.Resources.Resources.SqlInformation
        Me.ToolStripMenuItemInformation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItemInformation.Name = "ToolStripMenuItemInformation"
        Me.ToolStripMenuItemInformation.ShowShortcutKeys = False
        Me.ToolStripMenuItemInformation.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItemInformation.Text = "More Information"
        '
        'ToolStripMenuItemSQL
        '
        Me.ToolStripMenuItemSQL.Image = My.Resources.Resources.ScriptIcon
        Me.ToolStripMenuItemSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItemSQL.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItemSQL.Name = "ToolStripMenuItemSQL"
        Me.ToolStripMenuItemSQL.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItemSQL.Text = "Run Script"
        '
        'ToolStripMenuItemWizard
        '
        Me.ToolStripMenuItemWizard.Image = My.Resources.Resources.table_sql_run
        Me.ToolStripMenuItemWizard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItemWizard.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItemWizard.Name = "ToolStripMenuItemWizard"
        Me.ToolStripMenuItemWizard.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItemWizard.Text = "Run Wizard"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(261, 319)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Recommend Action:"
        '
        'chkShowDetails
        '
        Me.chkShowDetails.AutoSize = True
        Me.chkShowDetails.Location = New System.Drawing.Point(24, 104)
        Me.chkShowDetails.Name = "chkShowDetails"
        Me.chkShowDetails.Size = New System.Drawing.Size(87, 17)
        Me.chkShowDetails.TabIndex = 48
        Me.chkShowDetails.Text = "&Show Details"
        Me.chkShowDetails.UseVisualStyleBackColor = True
        '
        'Page05a2RulesResult
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.chkShowDetails)
        Me.Controls.Add(Me.GrpState)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnReportAll)
        Me.Controls.Add(Me.btnInfomation)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.btnScript)
        Me.Controls.Add(Me.btnWizard)
        Me.Name = "Page05a2RulesResult"
        Me.GrpState.ResumeLayout(False)
        Me.GrpState.PerformLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuExecute.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents newimglstStatus As System.Windows.Forms.ImageList
    Friend WithEvents btnInfomation As System.Windows.Forms.Button
    Friend WithEvents btnScript As System.Windows.Forms.Button
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents btnReportAll As System.Windows.Forms.Button
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents lblGood As System.Windows.Forms.Label
    Friend WithEvents lblProblems As System.Windows.Forms.Label
    Friend WithEvents lblSkipped As System.Windows.Forms.Label
    Friend WithEvents GrpState As System.Windows.Forms.GroupBox
    Friend WithEvents statusControlState As CYVETO.Framework.WindowsUI.StatusControl
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuExecute As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemSQL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkShowDetails As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRuleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMore As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colOption As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWizard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProblems As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReasonURL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeTaken As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScriptIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colScriptLimitation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSortOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
