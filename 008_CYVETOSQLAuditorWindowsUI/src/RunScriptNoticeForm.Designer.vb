Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RunScriptNoticeForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RunScriptNoticeForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnYes = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.dgvSkippedRules = New System.Windows.Forms.DataGridView
        Me.colEnable = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colRuleTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScriptLimitation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMore = New System.Windows.Forms.DataGridViewLinkColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSkippedRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(66, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(522, 47)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "This will execute the 12 rule(s) SQL Auditor can generate a script for."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(120, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(438, 39)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SQL Scripts produced for these rules should be run individually. They are limited" & _
            " due to SQL Server limitations and any errors should be reviewed or require refr" & _
            "esh schema." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnYes
        '
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYes.Location = New System.Drawing.Point(221, 402)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 4
        Me.btnYes.Text = "&Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNo.Location = New System.Drawing.Point(315, 402)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 4
        Me.btnNo.Text = "&No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'dgvSkippedRules
        '
        Me.dgvSkippedRules.AllowUserToAddRows = False
        Me.dgvSkippedRules.AllowUserToDeleteRows = False
        Me.dgvSkippedRules.AllowUserToResizeRows = False
        Me.dgvSkippedRules.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSkippedRules.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSkippedRules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSkippedRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEnable, Me.colRuleTitle, Me.colScriptLimitation, Me.colMore})
        Me.dgvSkippedRules.Location = New System.Drawing.Point(69, 112)
        Me.dgvSkippedRules.Name = "dgvSkippedRules"
        Me.dgvSkippedRules.RowHeadersVisible = False
        Me.dgvSkippedRules.RowHeadersWidth = 16
        Me.dgvSkippedRules.RowTemplate.Height = 18
        Me.dgvSkippedRules.Size = New System.Drawing.Size(474, 249)
        Me.dgvSkippedRules.TabIndex = 5
        '
        'colEnable
        '
        Me.colEnable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colEnable.HeaderText = "Process"
        Me.colEnable.MinimumWidth = 24
        Me.colEnable.Name = "colEnable"
        Me.colEnable.Width = 48
        '
        'colRuleTitle
        '
        Me.colRuleTitle.DataPropertyName = "RuleTitle"
        Me.colRuleTitle.FillWeight = 170.1863!
        Me.colRuleTitle.HeaderText = "Rule"
        Me.colRuleTitle.Name = "colRuleTitle"
        Me.colRuleTitle.ReadOnly = True
        Me.colRuleTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colScriptLimitation
        '
        Me.colScriptLimitation.DataPropertyName = "HTMLMessageWhyScriptCantAlwaysRun"
        Me.colScriptLimitation.HeaderText = "Script Limitation"
        Me.colScriptLimitation.Name = "colScriptLimitation"
        Me.colScriptLimitation.ReadOnly = True
        Me.colScriptLimitation.Visible = False
        '
        'colMore
        '
        Me.colMore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colMore.DataPropertyName = "ScriptLimitationKBUrl"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMore.DefaultCellStyle = DataGridViewCellStyle1
        Me.colMore.HeaderText = ""
        Me.colMore.Name = "colMore"
        Me.colMore.ReadOnly = True
        Me.colMore.Text = "more"
        Me.colMore.UseColumnTextForLinkValue = True
        Me.colMore.Width = 36
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(66, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Warning:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(66, 361)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(388, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Note: you also can select to process the rule(s);"
        '
        'RunScriptNoticeForm
        '
        Me.AcceptButton = Me.btnYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnNo
        Me.ClientSize = New System.Drawing.Size(609, 434)
        Me.Controls.Add(Me.dgvSkippedRules)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RunScriptNoticeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RunScriptNoticeForm"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSkippedRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents dgvSkippedRules As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents colEnable As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colRuleTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScriptLimitation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMore As System.Windows.Forms.DataGridViewLinkColumn
End Class
