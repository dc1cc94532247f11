Partial Class Page05a1DatabaseOptimization
    Inherits MainContentWizardPage

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radProcess As System.Windows.Forms.RadioButton
    Friend WithEvents radSkip As System.Windows.Forms.RadioButton
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents dgvRule As System.Windows.Forms.DataGridView
    Friend WithEvents colEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRuleTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMore As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colOptionButton As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colAgreeDisabled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImplementDisabled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAgree As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colTotalTimes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImplementation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReasonURL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNotes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSortIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecuteOption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRuleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVote As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colTimeTaken As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBoxSelectAll As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05a1DatabaseOptimization))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radProcess = New System.Windows.Forms.RadioButton
        Me.radSkip = New System.Windows.Forms.RadioButton
        Me.grpDescription = New System.Windows.Forms.GroupBox
        Me.txtDescription = New System.Windows.Forms.RichTextBox
        Me.CheckBoxSelectAll = New System.Windows.Forms.CheckBox
        Me.dgvRule = New System.Windows.Forms.DataGridView
        Me.colEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colCategory = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRuleTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMore = New System.Windows.Forms.DataGridViewLinkColumn
        Me.colOptionButton = New System.Windows.Forms.DataGridViewLinkColumn
        Me.colAgreeDisabled = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colImplementDisabled = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAgree = New System.Windows.Forms.DataGridViewLinkColumn
        Me.colTotalTimes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colImplementation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReasonURL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColNotes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSortIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colExecuteOption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRuleID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVote = New System.Windows.Forms.DataGridViewLinkColumn
        Me.colTimeTaken = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        Me.grpDescription.SuspendLayout()
        CType(Me.dgvRule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.radProcess)
        Me.GroupBox1.Controls.Add(Me.radSkip)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(648, 325)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(109, 84)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action"
        '
        'radProcess
        '
        Me.radProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radProcess.Checked = True
        Me.radProcess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radProcess.Location = New System.Drawing.Point(15, 21)
        Me.radProcess.Name = "radProcess"
        Me.radProcess.Size = New System.Drawing.Size(76, 18)
        Me.radProcess.TabIndex = 16
        Me.radProcess.TabStop = True
        Me.radProcess.Text = "&Proceed"
        '
        'radSkip
        '
        Me.radSkip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radSkip.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSkip.Location = New System.Drawing.Point(15, 49)
        Me.radSkip.Name = "radSkip"
        Me.radSkip.Size = New System.Drawing.Size(76, 19)
        Me.radSkip.TabIndex = 16
        Me.radSkip.Text = "S&kip"
        '
        'grpDescription
        '
        Me.grpDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDescription.Controls.Add(Me.txtDescription)
        Me.grpDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDescription.Location = New System.Drawing.Point(24, 325)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(620, 84)
        Me.grpDescription.TabIndex = 24
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Details"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription.Location = New System.Drawing.Point(8, 14)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(605, 66)
        Me.txtDescription.TabIndex = 14
        Me.txtDescription.Text = resources.GetString("txtDescription.Text")
        '
        'CheckBoxSelectAll
        '
        Me.CheckBoxSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSelectAll.Checked = True
        Me.CheckBoxSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBoxSelectAll.Location = New System.Drawing.Point(29, 125)
        Me.CheckBoxSelectAll.Name = "CheckBoxSelectAll"
        Me.CheckBoxSelectAll.Size = New System.Drawing.Size(14, 14)
        Me.CheckBoxSelectAll.TabIndex = 31
        Me.CheckBoxSelectAll.UseVisualStyleBackColor = False
        '
        'dgvRule
        '
        Me.dgvRule.AllowUserToAddRows = False
        Me.dgvRule.AllowUserToDeleteRows = False
        Me.dgvRule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRule.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRule.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRule.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEnabled, Me.colCategory, Me.colRuleTitle, Me.colMore, Me.colOptionButton, Me.colAgreeDisabled, Me.colImplementDisabled, Me.colAgree, Me.colTotalTimes, Me.colImplementation, Me.colReasonURL, Me.ColNotes, Me.colSortIndex, Me.colExecuteOption, Me.colRuleID, Me.colVote, Me.colTimeTaken})
        Me.dgvRule.GridColor = System.Drawing.SystemColors.Control
        Me.dgvRule.Location = New System.Drawing.Point(24, 120)
        Me.dgvRule.MultiSelect = False
        Me.dgvRule.Name = "dgvRule"
        Me.dgvRule.RowHeadersVisible = False
        Me.dgvRule.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRule.RowTemplate.Height = 18
        Me.dgvRule.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRule.Size = New System.Drawing.Size(733, 199)
        Me.dgvRule.TabIndex = 32
        '
        'colEnabled
        '
        Me.colEnabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colEnabled.DataPropertyName = "HasToBeProcessed"
        Me.colEnabled.Frozen = True
        Me.colEnabled.HeaderText = "    Enabled"
        Me.colEnabled.MinimumWidth = 10
        Me.colEnabled.Name = "colEnabled"
        Me.colEnabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colEnabled.Width = 68
        '
        'colCategory
        '
        Me.colCategory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colCategory.DataPropertyName = "CategoryName"
        Me.colCategory.HeaderText = "Category"
        Me.colCategory.MinimumWidth = 80
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ReadOnly = True
        Me.colCategory.Width = 80
        '
        'colRuleTitle
        '
        Me.colRuleTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRuleTitle.DataPropertyName = "Title"
        Me.colRuleTitle.HeaderText = "Rule"
        Me.colRuleTitle.MinimumWidth = 80
        Me.colRuleTitle.Name = "colRuleTitle"
        Me.colRuleTitle.ReadOnly = True
        '
        'colMore
        '
        Me.colMore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMore.DataPropertyName = "ReasonURL"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMore.DefaultCellStyle = DataGridViewCellStyle2
        Me.colMore.HeaderText = ""
        Me.colMore.MinimumWidth = 48
        Me.colMore.Name = "colMore"
        Me.colMore.ReadOnly = True
        Me.colMore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMore.Text = "more"
        Me.colMore.UseColumnTextForLinkValue = True
        Me.colMore.Visible = False
        Me.colMore.Width = 48
        '
        'colOptionButton
        '
        Me.colOptionButton.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colOptionButton.DataPropertyName = "RuleOptionString"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOptionButton.DefaultCellStyle = DataGridViewCellStyle3
        Me.colOptionButton.HeaderText = ""
        Me.colOptionButton.MinimumWidth = 52
        Me.colOptionButton.Name = "colOptionButton"
        Me.colOptionButton.ReadOnly = True
        Me.colOptionButton.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colOptionButton.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colOptionButton.ToolTipText = "Rule Options"
        Me.colOptionButton.Width = 52
        '
        'colAgreeDisabled
        '
        Me.colAgreeDisabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Gray
        Me.colAgreeDisabled.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAgreeDisabled.HeaderText = "Agreement"
        Me.colAgreeDisabled.MinimumWidth = 80
        Me.colAgreeDisabled.Name = "colAgreeDisabled"
        Me.colAgreeDisabled.Visible = False
        Me.colAgreeDisabled.Width = 80
        '
        'colImplementDisabled
        '
        Me.colImplementDisabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Gray
        Me.colImplementDisabled.DefaultCellStyle = DataGridViewCellStyle5
        Me.colImplementDisabled.HeaderText = "Implementation"
        Me.colImplementDisabled.MinimumWidth = 80
        Me.colImplementDisabled.Name = "colImplementDisabled"
        Me.colImplementDisabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colImplementDisabled.Visible = False
        Me.colImplementDisabled.Width = 80
        '
        'colAgree
        '
        Me.colAgree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colAgree.DataPropertyName = "ProcessedTimes"
        Me.colAgree.HeaderText = "Agree population"
        Me.colAgree.Name = "colAgree"
        Me.colAgree.ReadOnly = True
        Me.colAgree.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAgree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colAgree.ToolTipText = "Agree population - Agree population Agree percentage (Total votes)"
        Me.colAgree.Visible = False
        '
        'colTotalTimes
        '
        Me.colTotalTimes.DataPropertyName = "TotalTimes"
        Me.colTotalTimes.HeaderText = "Column1"
        Me.colTotalTimes.Name = "colTotalTimes"
        Me.colTotalTimes.Visible = False
        Me.colTotalTimes.Width = 75
        '
        'colImplementation
        '
        Me.colImplementation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colImplementation.DataPropertyName = "ImplementTimes"
        Me.colImplementation.HeaderText = "Implementation population"
        Me.colImplementation.Name = "colImplementation"
        Me.colImplementation.ReadOnly = True
        Me.colImplementation.ToolTipText = "Implementation population - Implemented percentage (Total process times )"
        Me.colImplementation.Visible = False
        '
        'colReasonURL
        '
        Me.colReasonURL.DataPropertyName = "ReasonURL"
        Me.colReasonURL.HeaderText = "URL"
        Me.colReasonURL.Name = "colReasonURL"
        Me.colReasonURL.Visible = False
        Me.colReasonURL.Width = 53
        '
        'ColNotes
        '
        Me.ColNotes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColNotes.HeaderText = "Notes"
        Me.ColNotes.MinimumWidth = 40
        Me.ColNotes.Name = "ColNotes"
        Me.ColNotes.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNotes.Visible = False
        Me.ColNotes.Width = 60
        '
        'colSortIndex
        '
        Me.colSortIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colSortIndex.DataPropertyName = "SortOrder"
        Me.colSortIndex.HeaderText = ""
        Me.colSortIndex.Name = "colSortIndex"
        Me.colSortIndex.Visible = False
        '
        'colExecuteOption
        '
        Me.colExecuteOption.DataPropertyName = "WizardDescription"
        Me.colExecuteOption.HeaderText = ""
        Me.colExecuteOption.Name = "colExecuteOption"
        Me.colExecuteOption.ReadOnly = True
        Me.colExecuteOption.Visible = False
        Me.colExecuteOption.Width = 21
        '
        'colRuleID
        '
        Me.colRuleID.DataPropertyName = "RuleID"
        Me.colRuleID.HeaderText = "RuleID"
        Me.colRuleID.Name = "colRuleID"
        Me.colRuleID.Visible = False
        Me.colRuleID.Width = 66
        '
        'colVote
        '
        Me.colVote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVote.DefaultCellStyle = DataGridViewCellStyle6
        Me.colVote.HeaderText = "Vote"
        Me.colVote.MinimumWidth = 40
        Me.colVote.Name = "colVote"
        Me.colVote.ReadOnly = True
        Me.colVote.Text = "Vote"
        Me.colVote.ToolTipText = "Vote for this rule"
        Me.colVote.UseColumnTextForLinkValue = True
        Me.colVote.Width = 40
        '
        'colTimeTaken
        '
        Me.colTimeTaken.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colTimeTaken.DataPropertyName = "TimeTaken"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTimeTaken.DefaultCellStyle = DataGridViewCellStyle7
        Me.colTimeTaken.HeaderText = "Time Taken for last process"
        Me.colTimeTaken.MinimumWidth = 40
        Me.colTimeTaken.Name = "colTimeTaken"
        Me.colTimeTaken.ReadOnly = True
        Me.colTimeTaken.Width = 40
        '
        'Page05a1DatabaseOptimization
        '
        Me.AutoSize = True
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.CheckBoxSelectAll)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDescription)
        Me.Controls.Add(Me.dgvRule)
        Me.Name = "Page05a1DatabaseOptimization"
        Me.Size = New System.Drawing.Size(780, 416)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpDescription.ResumeLayout(False)
        CType(Me.dgvRule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
