Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateDataEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DateDataEditForm))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.pnlDateStart = New System.Windows.Forms.Panel
        Me.dtpicketDateStartStatic = New System.Windows.Forms.DateTimePicker
        Me.updDateStartRelativeDays = New System.Windows.Forms.NumericUpDown
        Me.cboDateStartRelativeDirection = New System.Windows.Forms.ComboBox
        Me.radDateStartStatic = New System.Windows.Forms.RadioButton
        Me.radDateStartRelative = New System.Windows.Forms.RadioButton
        Me.lblDateStartRelativeDays = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.pnlDateEnd = New System.Windows.Forms.Panel
        Me.dtpicketDateEndStatic = New System.Windows.Forms.DateTimePicker
        Me.updDateEndRelativeDays = New System.Windows.Forms.NumericUpDown
        Me.cboDateEndRelativeDirection = New System.Windows.Forms.ComboBox
        Me.radDateEndStatic = New System.Windows.Forms.RadioButton
        Me.radDateEndRelative = New System.Windows.Forms.RadioButton
        Me.lblDateEndRelativeDays = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.dataEntryControl1 = New CYVETO.Framework.WindowsUI.DataEntryControl
        Me.btnDefault = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCustomDateData = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDateStart.SuspendLayout()
        CType(Me.updDateStartRelativeDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDateEnd.SuspendLayout()
        CType(Me.updDateEndRelativeDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(50, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(260, 32)
        Me.lblTitle.TabIndex = 37
        Me.lblTitle.Text = "Custom Date Data"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Panel1.Controls.Add(Me.PictureBox18)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(366, 53)
        Me.Panel1.TabIndex = 45
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox18.TabIndex = 46
        Me.PictureBox18.TabStop = False
        '
        'pnlDateStart
        '
        Me.pnlDateStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDateStart.Controls.Add(Me.dtpicketDateStartStatic)
        Me.pnlDateStart.Controls.Add(Me.updDateStartRelativeDays)
        Me.pnlDateStart.Controls.Add(Me.cboDateStartRelativeDirection)
        Me.pnlDateStart.Controls.Add(Me.radDateStartStatic)
        Me.pnlDateStart.Controls.Add(Me.radDateStartRelative)
        Me.pnlDateStart.Controls.Add(Me.lblDateStartRelativeDays)
        Me.pnlDateStart.Location = New System.Drawing.Point(16, 86)
        Me.pnlDateStart.Name = "pnlDateStart"
        Me.pnlDateStart.Size = New System.Drawing.Size(354, 69)
        Me.pnlDateStart.TabIndex = 47
        '
        'dtpicketDateStartStatic
        '
        Me.dtpicketDateStartStatic.CustomFormat = "dd/MM/yyyy"
        Me.dtpicketDateStartStatic.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpicketDateStartStatic.Location = New System.Drawing.Point(88, 6)
        Me.dtpicketDateStartStatic.Name = "dtpicketDateStartStatic"
        Me.dtpicketDateStartStatic.Size = New System.Drawing.Size(112, 21)
        Me.dtpicketDateStartStatic.TabIndex = 15
        '
        'updDateStartRelativeDays
        '
        Me.updDateStartRelativeDays.Location = New System.Drawing.Point(88, 38)
        Me.updDateStartRelativeDays.Name = "updDateStartRelativeDays"
        Me.updDateStartRelativeDays.Size = New System.Drawing.Size(84, 21)
        Me.updDateStartRelativeDays.TabIndex = 8
        '
        'cboDateStartRelativeDirection
        '
        Me.cboDateStartRelativeDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateStartRelativeDirection.Items.AddRange(New Object() {"in the future", "in the past"})
        Me.cboDateStartRelativeDirection.Location = New System.Drawing.Point(211, 38)
        Me.cboDateStartRelativeDirection.Name = "cboDateStartRelativeDirection"
        Me.cboDateStartRelativeDirection.Size = New System.Drawing.Size(98, 21)
        Me.cboDateStartRelativeDirection.TabIndex = 9
        Me.cboDateStartRelativeDirection.Tag = "1"
        '
        'radDateStartStatic
        '
        Me.radDateStartStatic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDateStartStatic.Location = New System.Drawing.Point(12, 9)
        Me.radDateStartStatic.Name = "radDateStartStatic"
        Me.radDateStartStatic.Size = New System.Drawing.Size(60, 16)
        Me.radDateStartStatic.TabIndex = 7
        Me.radDateStartStatic.Tag = "0"
        Me.radDateStartStatic.Text = "&Static"
        '
        'radDateStartRelative
        '
        Me.radDateStartRelative.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDateStartRelative.Location = New System.Drawing.Point(12, 39)
        Me.radDateStartRelative.Name = "radDateStartRelative"
        Me.radDateStartRelative.Size = New System.Drawing.Size(64, 16)
        Me.radDateStartRelative.TabIndex = 7
        Me.radDateStartRelative.Tag = "1"
        Me.radDateStartRelative.Text = "&Relative"
        '
        'lblDateStartRelativeDays
        '
        Me.lblDateStartRelativeDays.Location = New System.Drawing.Point(178, 40)
        Me.lblDateStartRelativeDays.Name = "lblDateStartRelativeDays"
        Me.lblDateStartRelativeDays.Size = New System.Drawing.Size(28, 16)
        Me.lblDateStartRelativeDays.TabIndex = 5
        Me.lblDateStartRelativeDays.Text = "days"
        '
        'lblStartDate
        '
        Me.lblStartDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.Location = New System.Drawing.Point(15, 68)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(69, 16)
        Me.lblStartDate.TabIndex = 46
        Me.lblStartDate.Text = "Start Date"
        '
        'pnlDateEnd
        '
        Me.pnlDateEnd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDateEnd.Controls.Add(Me.dtpicketDateEndStatic)
        Me.pnlDateEnd.Controls.Add(Me.updDateEndRelativeDays)
        Me.pnlDateEnd.Controls.Add(Me.cboDateEndRelativeDirection)
        Me.pnlDateEnd.Controls.Add(Me.radDateEndStatic)
        Me.pnlDateEnd.Controls.Add(Me.radDateEndRelative)
        Me.pnlDateEnd.Controls.Add(Me.lblDateEndRelativeDays)
        Me.pnlDateEnd.Location = New System.Drawing.Point(16, 186)
        Me.pnlDateEnd.Name = "pnlDateEnd"
        Me.pnlDateEnd.Size = New System.Drawing.Size(354, 68)
        Me.pnlDateEnd.TabIndex = 49
        '
        'dtpicketDateEndStatic
        '
        Me.dtpicketDateEndStatic.CustomFormat = "dd/MM/yyyy"
        Me.dtpicketDateEndStatic.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpicketDateEndStatic.Location = New System.Drawing.Point(88, 4)
        Me.dtpicketDateEndStatic.Name = "dtpicketDateEndStatic"
        Me.dtpicketDateEndStatic.Size = New System.Drawing.Size(112, 21)
        Me.dtpicketDateEndStatic.TabIndex = 15
        '
        'updDateEndRelativeDays
        '
        Me.updDateEndRelativeDays.Location = New System.Drawing.Point(88, 37)
        Me.updDateEndRelativeDays.Name = "updDateEndRelativeDays"
        Me.updDateEndRelativeDays.Size = New System.Drawing.Size(84, 21)
        Me.updDateEndRelativeDays.TabIndex = 8
        '
        'cboDateEndRelativeDirection
        '
        Me.cboDateEndRelativeDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateEndRelativeDirection.Items.AddRange(New Object() {"in the future", "in the past"})
        Me.cboDateEndRelativeDirection.Location = New System.Drawing.Point(211, 36)
        Me.cboDateEndRelativeDirection.Name = "cboDateEndRelativeDirection"
        Me.cboDateEndRelativeDirection.Size = New System.Drawing.Size(98, 21)
        Me.cboDateEndRelativeDirection.TabIndex = 9
        Me.cboDateEndRelativeDirection.Tag = "1"
        '
        'radDateEndStatic
        '
        Me.radDateEndStatic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDateEndStatic.Location = New System.Drawing.Point(12, 7)
        Me.radDateEndStatic.Name = "radDateEndStatic"
        Me.radDateEndStatic.Size = New System.Drawing.Size(60, 16)
        Me.radDateEndStatic.TabIndex = 7
        Me.radDateEndStatic.Tag = "0"
        Me.radDateEndStatic.Text = "&Static"
        '
        'radDateEndRelative
        '
        Me.radDateEndRelative.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDateEndRelative.Location = New System.Drawing.Point(12, 38)
        Me.radDateEndRelative.Name = "radDateEndRelative"
        Me.radDateEndRelative.Size = New System.Drawing.Size(64, 16)
        Me.radDateEndRelative.TabIndex = 7
        Me.radDateEndRelative.Tag = "1"
        Me.radDateEndRelative.Text = "&Relative"
        '
        'lblDateEndRelativeDays
        '
        Me.lblDateEndRelativeDays.Location = New System.Drawing.Point(178, 40)
        Me.lblDateEndRelativeDays.Name = "lblDateEndRelativeDays"
        Me.lblDateEndRelativeDays.Size = New System.Drawing.Size(28, 16)
        Me.lblDateEndRelativeDays.TabIndex = 5
        Me.lblDateEndRelativeDays.Text = "days"
        '
        'lblEndDate
        '
        Me.lblEndDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDate.Location = New System.Drawing.Point(15, 167)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(96, 16)
        Me.lblEndDate.TabIndex = 48
        Me.lblEndDate.Text = "End Date"
        '
        'dataEntryControl1
        '
        Me.dataEntryControl1.AcceptButton = CYVETO.Framework.WindowsUI.DataEntryButtons.OK
        Me.dataEntryControl1.ApplyButtonEnabled = False
        Me.dataEntryControl1.ApplyButtonVisible = False
        Me.dataEntryControl1.CancelButton = CYVETO.Framework.WindowsUI.DataEntryButtons.Cancel
        Me.dataEntryControl1.CancelButtonEnabled = True
        Me.dataEntryControl1.CancelButtonVisible = True
        Me.dataEntryControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dataEntryControl1.Location = New System.Drawing.Point(0, 331)
        Me.dataEntryControl1.Name = "dataEntryControl1"
        Me.dataEntryControl1.OKButtonEnabled = True
        Me.dataEntryControl1.OKButtonText = "OK"
        Me.dataEntryControl1.OKButtonVisible = True
        Me.dataEntryControl1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.dataEntryControl1.RightMargin = 12
        Me.dataEntryControl1.Size = New System.Drawing.Size(366, 40)
        Me.dataEntryControl1.TabIndex = 50
        '
        'btnDefault
        '
        Me.btnDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDefault.Location = New System.Drawing.Point(243, 297)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(111, 23)
        Me.btnDefault.TabIndex = 51
        Me.btnDefault.Text = "&Reset to Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox5.Location = New System.Drawing.Point(0, 329)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(366, 2)
        Me.GroupBox5.TabIndex = 52
        Me.GroupBox5.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 2)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        '
        'txtCustomDateData
        '
        Me.txtCustomDateData.Location = New System.Drawing.Point(100, 267)
        Me.txtCustomDateData.Name = "txtCustomDateData"
        Me.txtCustomDateData.ReadOnly = True
        Me.txtCustomDateData.Size = New System.Drawing.Size(254, 21)
        Me.txtCustomDateData.TabIndex = 54
        Me.txtCustomDateData.Text = "From 01/01/1753 To 31/12/9999"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 18)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Custom Date"
        '
        'DateDataEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 371)
        Me.Controls.Add(Me.txtCustomDateData)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.dataEntryControl1)
        Me.Controls.Add(Me.pnlDateEnd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblEndDate)
        Me.Controls.Add(Me.pnlDateStart)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DateDataEditForm"
        Me.Text = "Rule Options - Date Data"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDateStart.ResumeLayout(False)
        CType(Me.updDateStartRelativeDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDateEnd.ResumeLayout(False)
        CType(Me.updDateEndRelativeDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDateStart As System.Windows.Forms.Panel
    Friend WithEvents cboDateStartRelativeDirection As System.Windows.Forms.ComboBox
    Friend WithEvents radDateStartStatic As System.Windows.Forms.RadioButton
    Friend WithEvents radDateStartRelative As System.Windows.Forms.RadioButton
    Friend WithEvents lblDateStartRelativeDays As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents pnlDateEnd As System.Windows.Forms.Panel
    Friend WithEvents cboDateEndRelativeDirection As System.Windows.Forms.ComboBox
    Friend WithEvents radDateEndStatic As System.Windows.Forms.RadioButton
    Friend WithEvents radDateEndRelative As System.Windows.Forms.RadioButton
    Friend WithEvents lblDateEndRelativeDays As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dataEntryControl1 As CYVETO.Framework.WindowsUI.DataEntryControl
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents updDateStartRelativeDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpicketDateStartStatic As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpicketDateEndStatic As System.Windows.Forms.DateTimePicker
    Friend WithEvents updDateEndRelativeDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCustomDateData As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
