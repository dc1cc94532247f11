Partial Class Page05c1PrimaryKey
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lblSelectTable As System.Windows.Forms.Label
	Friend WithEvents txtNote As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents radTablesMissingOnly As System.Windows.Forms.RadioButton
	Friend WithEvents radAllTables As System.Windows.Forms.RadioButton
	Friend WithEvents lvwTableList As System.Windows.Forms.ListView
	Friend WithEvents TableName As System.Windows.Forms.ColumnHeader
	Friend WithEvents IsClustered As System.Windows.Forms.ColumnHeader
	Friend WithEvents RecCount As System.Windows.Forms.ColumnHeader
	Friend WithEvents StatusControl1 As CYVETO.Framework.WindowsUI.StatusControl
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.lblSelectTable = New System.Windows.Forms.Label()
		Me.txtNote = New System.Windows.Forms.TextBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.radTablesMissingOnly = New System.Windows.Forms.RadioButton()
		Me.radAllTables = New System.Windows.Forms.RadioButton()
		Me.lvwTableList = New System.Windows.Forms.ListView()
		Me.TableName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.IsClustered = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.RecCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.StatusControl1 = New CYVETO.Framework.WindowsUI.StatusControl()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblSelectTable
		'
		Me.lblSelectTable.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblSelectTable.Location = New System.Drawing.Point(28, 208)
		Me.lblSelectTable.Name = "lblSelectTable"
		Me.lblSelectTable.Size = New System.Drawing.Size(563, 16)
		Me.lblSelectTable.TabIndex = 25
		Me.lblSelectTable.Text = "Select a Table"
		'
		'txtNote
		'
		Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtNote.Location = New System.Drawing.Point(234, 126)
		Me.txtNote.Multiline = True
		Me.txtNote.Name = "txtNote"
		Me.txtNote.ReadOnly = True
		Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtNote.Size = New System.Drawing.Size(383, 71)
		Me.txtNote.TabIndex = 24
		Me.txtNote.Text = "'Text' set from Strategy"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.radTablesMissingOnly)
		Me.GroupBox2.Controls.Add(Me.radAllTables)
		Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox2.Location = New System.Drawing.Point(24, 120)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(194, 76)
		Me.GroupBox2.TabIndex = 23
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Show which tables"
		'
		'radTablesMissingOnly
		'
		Me.radTablesMissingOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radTablesMissingOnly.Location = New System.Drawing.Point(7, 47)
		Me.radTablesMissingOnly.Name = "radTablesMissingOnly"
		Me.radTablesMissingOnly.Size = New System.Drawing.Size(176, 22)
		Me.radTablesMissingOnly.TabIndex = 1
		Me.radTablesMissingOnly.Text = "'&Text' set from Strategy"
		'
		'radAllTables
		'
		Me.radAllTables.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radAllTables.Location = New System.Drawing.Point(8, 22)
		Me.radAllTables.Name = "radAllTables"
		Me.radAllTables.Size = New System.Drawing.Size(77, 17)
		Me.radAllTables.TabIndex = 0
		Me.radAllTables.Text = "&All Tables"
		'
		'lvwTableList
		'
		Me.lvwTableList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvwTableList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TableName, Me.IsClustered, Me.RecCount})
		Me.lvwTableList.FullRowSelect = True
		Me.lvwTableList.HideSelection = False
		Me.lvwTableList.Location = New System.Drawing.Point(24, 224)
		Me.lvwTableList.MultiSelect = False
		Me.lvwTableList.Name = "lvwTableList"
		Me.lvwTableList.Size = New System.Drawing.Size(593, 172)
		Me.lvwTableList.TabIndex = 26
		Me.lvwTableList.UseCompatibleStateImageBehavior = False
		Me.lvwTableList.View = System.Windows.Forms.View.Details
		'
		'TableName
		'
		Me.TableName.Text = "Table"
		Me.TableName.Width = 248
		'
		'IsClustered
		'
		Me.IsClustered.Text = "Header set from Strategy"
		Me.IsClustered.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.IsClustered.Width = 228
		'
		'RecCount
		'
		Me.RecCount.Text = "Records"
		Me.RecCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.RecCount.Width = 70
		'
		'StatusControl1
		'
		Me.StatusControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.StatusControl1.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top
		Me.StatusControl1.ButtonText = "&Configure"
		Me.StatusControl1.Location = New System.Drawing.Point(24, 348)
		Me.StatusControl1.Name = "StatusControl1"
		Me.StatusControl1.Size = New System.Drawing.Size(592, 40)
		Me.StatusControl1.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top
		Me.StatusControl1.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Large
		Me.StatusControl1.StatusIsPass = True
		Me.StatusControl1.StatusMessage = "This is a test only."
		Me.StatusControl1.TabIndex = 35
		'
		'BackButtonState
		'
		Me.BackButtonState.Text = "< Back"
		'
		'CancelButtonState
		'
		Me.CancelButtonState.Text = "Close"
		'
		'Page05c1PrimaryKey
		'
		Me.Controls.Add(Me.StatusControl1)
		Me.Controls.Add(Me.lblSelectTable)
		Me.Controls.Add(Me.txtNote)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.lvwTableList)
		Me.Name = "Page05c1PrimaryKey"
		Me.GroupBox2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
