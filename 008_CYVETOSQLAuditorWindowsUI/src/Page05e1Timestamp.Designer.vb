Partial Class Page05e1Timestamp
    Inherits ContentWizardPage

    'The page overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents grpTables As System.Windows.Forms.GroupBox
    Friend WithEvents cboTable As System.Windows.Forms.ComboBox
    Friend WithEvents radThisTable As System.Windows.Forms.RadioButton
    Friend WithEvents radAllTable As System.Windows.Forms.RadioButton
    Private WithEvents grpTimestampColumnName As System.Windows.Forms.GroupBox
    Friend WithEvents txtTimestampColumnName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents txtNote As System.Windows.Forms.RichTextBox
    Public WithEvents StatusControl1 As CYVETO.Framework.WindowsUI.StatusControl
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'This method is required for Windows Form Designer support.
    'Do not modify the contents of this method with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05e1Timestamp))
        Me.grpTables = New System.Windows.Forms.GroupBox
        Me.cboTable = New System.Windows.Forms.ComboBox
        Me.radThisTable = New System.Windows.Forms.RadioButton
        Me.radAllTable = New System.Windows.Forms.RadioButton
        Me.grpTimestampColumnName = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTimestampColumnName = New System.Windows.Forms.TextBox
        Me.StatusControl1 = New CYVETO.Framework.WindowsUI.StatusControl
        Me.lblInfo = New System.Windows.Forms.Label
        Me.picInfo = New System.Windows.Forms.PictureBox
        Me.txtNote = New System.Windows.Forms.RichTextBox
        Me.grpTables.SuspendLayout()
        Me.grpTimestampColumnName.SuspendLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTables
        '
        Me.grpTables.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.grpTables.Controls.Add(Me.cboTable)
        Me.grpTables.Controls.Add(Me.radThisTable)
        Me.grpTables.Controls.Add(Me.radAllTable)
        Me.grpTables.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTables.Location = New System.Drawing.Point(25, 268)
        Me.grpTables.Name = "grpTables"
        Me.grpTables.Size = New System.Drawing.Size(592, 79)
        Me.grpTables.TabIndex = 16
        Me.grpTables.TabStop = False
        Me.grpTables.Text = "Tables Option"
        '
        'cboTable
        '
        Me.cboTable.DropDownWidth = 160
        Me.cboTable.Enabled = False
        Me.cboTable.Location = New System.Drawing.Point(85, 49)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(289, 21)
        Me.cboTable.TabIndex = 2
        '
        'radThisTable
        '
        Me.radThisTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radThisTable.Location = New System.Drawing.Point(6, 46)
        Me.radThisTable.Name = "radThisTable"
        Me.radThisTable.Size = New System.Drawing.Size(73, 27)
        Me.radThisTable.TabIndex = 1
        Me.radThisTable.Text = "&This Table"
        '
        'radAllTable
        '
        Me.radAllTable.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.radAllTable.Checked = True
        Me.radAllTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radAllTable.Location = New System.Drawing.Point(6, 20)
        Me.radAllTable.Name = "radAllTable"
        Me.radAllTable.Size = New System.Drawing.Size(575, 27)
        Me.radAllTable.TabIndex = 0
        Me.radAllTable.TabStop = True
        Me.radAllTable.Text = "Tables &without timestamp ({0} of {1} tables)"
        '
        'grpTimestampColumnName
        '
        Me.grpTimestampColumnName.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.grpTimestampColumnName.Controls.Add(Me.Label1)
        Me.grpTimestampColumnName.Controls.Add(Me.txtTimestampColumnName)
        Me.grpTimestampColumnName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTimestampColumnName.Location = New System.Drawing.Point(25, 353)
        Me.grpTimestampColumnName.Name = "grpTimestampColumnName"
        Me.grpTimestampColumnName.Size = New System.Drawing.Size(592, 55)
        Me.grpTimestampColumnName.TabIndex = 17
        Me.grpTimestampColumnName.TabStop = False
        Me.grpTimestampColumnName.Text = "Timestamp Column"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Column Name"
        '
        'txtTimestampColumnName
        '
        Me.txtTimestampColumnName.Location = New System.Drawing.Point(81, 23)
        Me.txtTimestampColumnName.MaxLength = 255
        Me.txtTimestampColumnName.Name = "txtTimestampColumnName"
        Me.txtTimestampColumnName.Size = New System.Drawing.Size(289, 21)
        Me.txtTimestampColumnName.TabIndex = 0
        Me.txtTimestampColumnName.Text = "CYVETOTimestamp"
        '
        'StatusControl1
        '
        Me.StatusControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusControl1.ButtonText = "&Configure"
        Me.StatusControl1.Location = New System.Drawing.Point(24, 213)
        Me.StatusControl1.Name = "StatusControl1"
        Me.StatusControl1.Size = New System.Drawing.Size(592, 40)
        Me.StatusControl1.StatusIsPass = True
        Me.StatusControl1.StatusMessage = "This is a test only."
        Me.StatusControl1.TabIndex = 34
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(21, 119)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(373, 13)
        Me.lblInfo.TabIndex = 37
        Me.lblInfo.Text = "Why a timestamp column is important?"
        '
        'picInfo
        '
        Me.picInfo.Image = CType(resources.GetObject("picInfo.Image"), System.Drawing.Image)
        Me.picInfo.Location = New System.Drawing.Point(25, 135)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(24, 24)
        Me.picInfo.TabIndex = 38
        Me.picInfo.TabStop = False
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(55, 135)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.Size = New System.Drawing.Size(561, 118)
        Me.txtNote.TabIndex = 39
        Me.txtNote.Text = resources.GetString("txtNote.Text")
        '
        'Page05e1Timestamp
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.picInfo)
        Me.Controls.Add(Me.StatusControl1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.grpTables)
        Me.Controls.Add(Me.grpTimestampColumnName)
        Me.Name = "Page05e1Timestamp"
        Me.grpTables.ResumeLayout(False)
        Me.grpTimestampColumnName.ResumeLayout(False)
        Me.grpTimestampColumnName.PerformLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
