Option Strict Off
Option Explicit On 
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class Page05d3ClusteredIndexScript
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtColumn As System.Windows.Forms.TextBox
    Friend WithEvents txtTable As System.Windows.Forms.TextBox
    Friend WithEvents lblColumn As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents lblColon As System.Windows.Forms.Label
    Friend WithEvents lblFillFactor As System.Windows.Forms.Label
    Friend WithEvents txtFillFactor As System.Windows.Forms.TextBox
    Friend WithEvents grpIndexType As System.Windows.Forms.GroupBox
    Friend WithEvents optPrimaryKey As System.Windows.Forms.RadioButton
    Friend WithEvents optUnique As System.Windows.Forms.RadioButton
    Friend WithEvents optNonUnique As System.Windows.Forms.RadioButton
    Friend WithEvents chkStatistics As System.Windows.Forms.CheckBox
    Friend WithEvents chkPadIndex As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreDuplicateKey As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileGroup As System.Windows.Forms.Label
    Friend WithEvents cboFileGroup As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtColumn = New System.Windows.Forms.TextBox
        Me.txtTable = New System.Windows.Forms.TextBox
        Me.lblColumn = New System.Windows.Forms.Label
        Me.lblTable = New System.Windows.Forms.Label
        Me.lblFileGroup = New System.Windows.Forms.Label
        Me.cboFileGroup = New System.Windows.Forms.ComboBox
        Me.lblColon = New System.Windows.Forms.Label
        Me.lblFillFactor = New System.Windows.Forms.Label
        Me.txtFillFactor = New System.Windows.Forms.TextBox
        Me.grpIndexType = New System.Windows.Forms.GroupBox
        Me.optPrimaryKey = New System.Windows.Forms.RadioButton
        Me.optUnique = New System.Windows.Forms.RadioButton
        Me.optNonUnique = New System.Windows.Forms.RadioButton
        Me.chkStatistics = New System.Windows.Forms.CheckBox
        Me.chkPadIndex = New System.Windows.Forms.CheckBox
        Me.chkIgnoreDuplicateKey = New System.Windows.Forms.CheckBox
        Me.grpIndexType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtColumn
        '
        Me.txtColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColumn.BackColor = System.Drawing.SystemColors.Control
        Me.txtColumn.Enabled = False
        Me.txtColumn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumn.Location = New System.Drawing.Point(200, 148)
        Me.txtColumn.Name = "txtColumn"
        Me.txtColumn.Size = New System.Drawing.Size(416, 21)
        Me.txtColumn.TabIndex = 48
        Me.txtColumn.Text = ""
        '
        'txtTable
        '
        Me.txtTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTable.BackColor = System.Drawing.SystemColors.Control
        Me.txtTable.Enabled = False
        Me.txtTable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTable.Location = New System.Drawing.Point(200, 124)
        Me.txtTable.Name = "txtTable"
        Me.txtTable.Size = New System.Drawing.Size(416, 21)
        Me.txtTable.TabIndex = 47
        Me.txtTable.Text = ""
        '
        'lblColumn
        '
        Me.lblColumn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblColumn.Location = New System.Drawing.Point(156, 148)
        Me.lblColumn.Name = "lblColumn"
        Me.lblColumn.Size = New System.Drawing.Size(40, 22)
        Me.lblColumn.TabIndex = 46
        Me.lblColumn.Text = "Column:"
        Me.lblColumn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTable
        '
        Me.lblTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTable.Location = New System.Drawing.Point(24, 124)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(176, 22)
        Me.lblTable.TabIndex = 45
        Me.lblTable.Text = "Creating Clustered Index for Table:"
        Me.lblTable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileGroup
        '
        Me.lblFileGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFileGroup.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFileGroup.Location = New System.Drawing.Point(128, 292)
        Me.lblFileGroup.Name = "lblFileGroup"
        Me.lblFileGroup.Size = New System.Drawing.Size(107, 18)
        Me.lblFileGroup.TabIndex = 53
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
        Me.cboFileGroup.TabIndex = 52
        '
        'lblColon
        '
        Me.lblColon.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblColon.Location = New System.Drawing.Point(60, 316)
        Me.lblColon.Name = "lblColon"
        Me.lblColon.Size = New System.Drawing.Size(17, 16)
        Me.lblColon.TabIndex = 51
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
        Me.lblFillFactor.TabIndex = 50
        Me.lblFillFactor.Text = "Fill Factor"
        Me.lblFillFactor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFillFactor
        '
        Me.txtFillFactor.Location = New System.Drawing.Point(24, 312)
        Me.txtFillFactor.MaxLength = 3
        Me.txtFillFactor.Name = "txtFillFactor"
        Me.txtFillFactor.Size = New System.Drawing.Size(34, 21)
        Me.txtFillFactor.TabIndex = 49
        Me.txtFillFactor.Text = "0"
        '
        'grpIndexType
        '
        Me.grpIndexType.Controls.Add(Me.optPrimaryKey)
        Me.grpIndexType.Controls.Add(Me.optUnique)
        Me.grpIndexType.Controls.Add(Me.optNonUnique)
        Me.grpIndexType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpIndexType.Location = New System.Drawing.Point(24, 176)
        Me.grpIndexType.Name = "grpIndexType"
        Me.grpIndexType.Size = New System.Drawing.Size(223, 108)
        Me.grpIndexType.TabIndex = 54
        Me.grpIndexType.TabStop = False
        Me.grpIndexType.Text = "Clustered Index Type"
        '
        'optPrimaryKey
        '
        Me.optPrimaryKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optPrimaryKey.Location = New System.Drawing.Point(12, 74)
        Me.optPrimaryKey.Name = "optPrimaryKey"
        Me.optPrimaryKey.Size = New System.Drawing.Size(200, 28)
        Me.optPrimaryKey.TabIndex = 2
        Me.optPrimaryKey.Text = "&Primary Key Constraint"
        '
        'optUnique
        '
        Me.optUnique.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optUnique.Location = New System.Drawing.Point(12, 46)
        Me.optUnique.Name = "optUnique"
        Me.optUnique.Size = New System.Drawing.Size(200, 28)
        Me.optUnique.TabIndex = 1
        Me.optUnique.Text = "&Unique Index"
        '
        'optNonUnique
        '
        Me.optNonUnique.Checked = True
        Me.optNonUnique.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optNonUnique.Location = New System.Drawing.Point(12, 19)
        Me.optNonUnique.Name = "optNonUnique"
        Me.optNonUnique.Size = New System.Drawing.Size(200, 27)
        Me.optNonUnique.TabIndex = 0
        Me.optNonUnique.TabStop = True
        Me.optNonUnique.Text = "&Non-Unique Index (recommended)"
        '
        'chkStatistics
        '
        Me.chkStatistics.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkStatistics.Location = New System.Drawing.Point(24, 362)
        Me.chkStatistics.Name = "chkStatistics"
        Me.chkStatistics.Size = New System.Drawing.Size(247, 16)
        Me.chkStatistics.TabIndex = 57
        Me.chkStatistics.Text = "&Do not automatically recompute statistics"
        '
        'chkPadIndex
        '
        Me.chkPadIndex.Enabled = False
        Me.chkPadIndex.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPadIndex.Location = New System.Drawing.Point(24, 340)
        Me.chkPadIndex.Name = "chkPadIndex"
        Me.chkPadIndex.Size = New System.Drawing.Size(85, 18)
        Me.chkPadIndex.TabIndex = 56
        Me.chkPadIndex.Text = "Pad &Index"
        '
        'chkIgnoreDuplicateKey
        '
        Me.chkIgnoreDuplicateKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkIgnoreDuplicateKey.Location = New System.Drawing.Point(24, 382)
        Me.chkIgnoreDuplicateKey.Name = "chkIgnoreDuplicateKey"
        Me.chkIgnoreDuplicateKey.Size = New System.Drawing.Size(250, 18)
        Me.chkIgnoreDuplicateKey.TabIndex = 55
        Me.chkIgnoreDuplicateKey.Text = "&Ignore Duplicate Key"
        '
        'Page05d3ClusteredIndexScript
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.chkStatistics)
        Me.Controls.Add(Me.chkPadIndex)
        Me.Controls.Add(Me.chkIgnoreDuplicateKey)
        Me.Controls.Add(Me.grpIndexType)
        Me.Controls.Add(Me.lblFileGroup)
        Me.Controls.Add(Me.cboFileGroup)
        Me.Controls.Add(Me.lblColon)
        Me.Controls.Add(Me.lblFillFactor)
        Me.Controls.Add(Me.txtFillFactor)
        Me.Controls.Add(Me.txtColumn)
        Me.Controls.Add(Me.txtTable)
        Me.Controls.Add(Me.lblColumn)
        Me.Controls.Add(Me.lblTable)
        Me.Name = "Page05d3ClusteredIndexScript"
        Me.Size = New System.Drawing.Size(640, 440)
        Me.grpIndexType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
