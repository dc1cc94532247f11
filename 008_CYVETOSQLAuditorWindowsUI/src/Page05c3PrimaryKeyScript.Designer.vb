Partial Public Class Page05c3PrimaryKeyScript
    Inherits ContentWizardPage

    'Component designer
    Private components As System.ComponentModel.IContainer

	Friend WithEvents txtColumn As System.Windows.Forms.TextBox
	Friend WithEvents txtTable As System.Windows.Forms.TextBox
	Friend WithEvents lblColumn As System.Windows.Forms.Label
	Friend WithEvents lblTable As System.Windows.Forms.Label
	Friend WithEvents lblColon As System.Windows.Forms.Label
	Friend WithEvents lblFillFactor As System.Windows.Forms.Label
	Friend WithEvents txtFillFactor As System.Windows.Forms.TextBox
	Friend WithEvents optNonClustered As System.Windows.Forms.RadioButton
	Friend WithEvents optClustered As System.Windows.Forms.RadioButton
	Friend WithEvents lblFileGroup As System.Windows.Forms.Label
    Friend WithEvents GrpIndexType As System.Windows.Forms.GroupBox
    Friend WithEvents cboFileGroup As System.Windows.Forms.ComboBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.txtColumn = New System.Windows.Forms.TextBox
        Me.txtTable = New System.Windows.Forms.TextBox
        Me.lblColumn = New System.Windows.Forms.Label
        Me.lblTable = New System.Windows.Forms.Label
        Me.lblFileGroup = New System.Windows.Forms.Label
        Me.cboFileGroup = New System.Windows.Forms.ComboBox
        Me.lblColon = New System.Windows.Forms.Label
        Me.lblFillFactor = New System.Windows.Forms.Label
        Me.txtFillFactor = New System.Windows.Forms.TextBox
        Me.GrpIndexType = New System.Windows.Forms.GroupBox
        Me.optNonClustered = New System.Windows.Forms.RadioButton
        Me.optClustered = New System.Windows.Forms.RadioButton
        Me.GrpIndexType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtColumn
        '
        Me.txtColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColumn.BackColor = System.Drawing.SystemColors.Control
        Me.txtColumn.Enabled = False
        Me.txtColumn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumn.Location = New System.Drawing.Point(180, 148)
        Me.txtColumn.Name = "txtColumn"
        Me.txtColumn.Size = New System.Drawing.Size(436, 21)
        Me.txtColumn.TabIndex = 44
        Me.txtColumn.Text = ""
        '
        'txtTable
        '
        Me.txtTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTable.BackColor = System.Drawing.SystemColors.Control
        Me.txtTable.Enabled = False
        Me.txtTable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTable.Location = New System.Drawing.Point(180, 124)
        Me.txtTable.Name = "txtTable"
        Me.txtTable.Size = New System.Drawing.Size(436, 21)
        Me.txtTable.TabIndex = 43
        Me.txtTable.Text = ""
        '
        'lblColumn
        '
        Me.lblColumn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblColumn.Location = New System.Drawing.Point(136, 148)
        Me.lblColumn.Name = "lblColumn"
        Me.lblColumn.Size = New System.Drawing.Size(40, 22)
        Me.lblColumn.TabIndex = 42
        Me.lblColumn.Text = "Column:"
        Me.lblColumn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTable
        '
        Me.lblTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTable.Location = New System.Drawing.Point(24, 124)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(156, 22)
        Me.lblTable.TabIndex = 41
        Me.lblTable.Text = "Creating Primary Key for Table:"
        Me.lblTable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileGroup
        '
        Me.lblFileGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFileGroup.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFileGroup.Location = New System.Drawing.Point(128, 292)
        Me.lblFileGroup.Name = "lblFileGroup"
        Me.lblFileGroup.Size = New System.Drawing.Size(107, 18)
        Me.lblFileGroup.TabIndex = 40
        Me.lblFileGroup.Text = "Index FileGroup"
        Me.lblFileGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboFileGroup
        '
        Me.cboFileGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFileGroup.Location = New System.Drawing.Point(128, 312)
        Me.cboFileGroup.Name = "cboFileGroup"
        Me.cboFileGroup.Size = New System.Drawing.Size(405, 21)
        Me.cboFileGroup.TabIndex = 39
        '
        'lblColon
        '
        Me.lblColon.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblColon.Location = New System.Drawing.Point(60, 316)
        Me.lblColon.Name = "lblColon"
        Me.lblColon.Size = New System.Drawing.Size(17, 16)
        Me.lblColon.TabIndex = 35
        Me.lblColon.Text = "%"
        Me.lblColon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFillFactor
        '
        Me.lblFillFactor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFillFactor.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFillFactor.Location = New System.Drawing.Point(24, 292)
        Me.lblFillFactor.Name = "lblFillFactor"
        Me.lblFillFactor.Size = New System.Drawing.Size(68, 18)
        Me.lblFillFactor.TabIndex = 33
        Me.lblFillFactor.Text = "Fill Factor"
        Me.lblFillFactor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFillFactor
        '
        Me.txtFillFactor.Location = New System.Drawing.Point(24, 312)
        Me.txtFillFactor.MaxLength = 3
        Me.txtFillFactor.Name = "txtFillFactor"
        Me.txtFillFactor.Size = New System.Drawing.Size(34, 21)
        Me.txtFillFactor.TabIndex = 32
        Me.txtFillFactor.Text = "0"
        '
        'GrpIndexType
        '
        Me.GrpIndexType.Controls.Add(Me.optNonClustered)
        Me.GrpIndexType.Controls.Add(Me.optClustered)
        Me.GrpIndexType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GrpIndexType.Location = New System.Drawing.Point(24, 180)
        Me.GrpIndexType.Name = "GrpIndexType"
        Me.GrpIndexType.TabIndex = 45
        Me.GrpIndexType.TabStop = False
        Me.GrpIndexType.Text = "Index Type"
        '
        'optNonClustered
        '
        Me.optNonClustered.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optNonClustered.Location = New System.Drawing.Point(12, 55)
        Me.optNonClustered.Name = "optNonClustered"
        Me.optNonClustered.Size = New System.Drawing.Size(140, 28)
        Me.optNonClustered.TabIndex = 1
        Me.optNonClustered.Text = "&Non-clustered Unique"
        '
        'optClustered
        '
        Me.optClustered.Checked = True
        Me.optClustered.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optClustered.Location = New System.Drawing.Point(12, 28)
        Me.optClustered.Name = "optClustered"
        Me.optClustered.Size = New System.Drawing.Size(140, 27)
        Me.optClustered.TabIndex = 0
        Me.optClustered.TabStop = True
        Me.optClustered.Text = "&Clustered Unique"
        '
        'Page05c3PrimaryKeyScript
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.GrpIndexType)
        Me.Controls.Add(Me.txtColumn)
        Me.Controls.Add(Me.txtTable)
        Me.Controls.Add(Me.lblColumn)
        Me.Controls.Add(Me.lblTable)
        Me.Controls.Add(Me.lblFileGroup)
        Me.Controls.Add(Me.cboFileGroup)
        Me.Controls.Add(Me.lblColon)
        Me.Controls.Add(Me.lblFillFactor)
        Me.Controls.Add(Me.txtFillFactor)
        Me.Name = "Page05c3PrimaryKeyScript"
        Me.GrpIndexType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
