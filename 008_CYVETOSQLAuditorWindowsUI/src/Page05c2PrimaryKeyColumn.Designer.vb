<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Page05c2PrimaryKeyColumn
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05c2PrimaryKeyColumn))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblNote = New System.Windows.Forms.Label
        Me.dgvResult = New System.Windows.Forms.DataGridView
        Me.colImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.colColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUnique = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIsCandidate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIsClustered = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUniqueCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEmptyRecords = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDataType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLength = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAllowNulls = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtTableCaption = New System.Windows.Forms.TextBox
        Me.lblTableCaption = New System.Windows.Forms.Label
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.Location = New System.Drawing.Point(24, 380)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(593, 30)
        Me.lblNote.TabIndex = 24
        Me.lblNote.Text = "'Text' set from strategy"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToAddRows = False
        Me.dgvResult.AllowUserToDeleteRows = False
        Me.dgvResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvResult.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImage, Me.colColumnName, Me.colUnique, Me.colIsCandidate, Me.colIsClustered, Me.colUniqueCount, Me.colEmptyRecords, Me.colDataType, Me.colLength, Me.colAllowNulls})
        Me.dgvResult.GridColor = System.Drawing.SystemColors.Control
        Me.dgvResult.Location = New System.Drawing.Point(23, 140)
        Me.dgvResult.MultiSelect = False
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.ReadOnly = True
        Me.dgvResult.RowHeadersVisible = False
        Me.dgvResult.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvResult.RowTemplate.Height = 18
        Me.dgvResult.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResult.Size = New System.Drawing.Size(594, 237)
        Me.dgvResult.TabIndex = 27
        '
        'colImage
        '
        Me.colImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colImage.FillWeight = 88.1885!
        Me.colImage.HeaderText = ""
        Me.colImage.MinimumWidth = 32
        Me.colImage.Name = "colImage"
        Me.colImage.ReadOnly = True
        Me.colImage.Width = 32
        '
        'colColumnName
        '
        Me.colColumnName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colColumnName.DataPropertyName = "ColumnName"
        Me.colColumnName.FillWeight = 507.6143!
        Me.colColumnName.HeaderText = "Column Name"
        Me.colColumnName.MinimumWidth = 100
        Me.colColumnName.Name = "colColumnName"
        Me.colColumnName.ReadOnly = True
        '
        'colUnique
        '
        Me.colUnique.DataPropertyName = "UniquePercentage"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colUnique.DefaultCellStyle = DataGridViewCellStyle1
        Me.colUnique.FillWeight = 50.52466!
        Me.colUnique.HeaderText = "Unique %"
        Me.colUnique.MinimumWidth = 32
        Me.colUnique.Name = "colUnique"
        Me.colUnique.ReadOnly = True
        '
        'colIsCandidate
        '
        Me.colIsCandidate.DataPropertyName = "IsCandidate"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIsCandidate.DefaultCellStyle = DataGridViewCellStyle2
        Me.colIsCandidate.FillWeight = 60.0!
        Me.colIsCandidate.HeaderText = "Is Candidate"
        Me.colIsCandidate.MinimumWidth = 32
        Me.colIsCandidate.Name = "colIsCandidate"
        Me.colIsCandidate.ReadOnly = True
        Me.colIsCandidate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIsCandidate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colIsClustered
        '
        Me.colIsClustered.DataPropertyName = "IsClusteredIndex"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIsClustered.DefaultCellStyle = DataGridViewCellStyle3
        Me.colIsClustered.FillWeight = 55.0!
        Me.colIsClustered.HeaderText = "Is Clustered"
        Me.colIsClustered.MinimumWidth = 32
        Me.colIsClustered.Name = "colIsClustered"
        Me.colIsClustered.ReadOnly = True
        Me.colIsClustered.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIsClustered.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colUniqueCount
        '
        Me.colUniqueCount.DataPropertyName = "UniqueCount"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colUniqueCount.DefaultCellStyle = DataGridViewCellStyle4
        Me.colUniqueCount.FillWeight = 50.52466!
        Me.colUniqueCount.HeaderText = "Unique Count"
        Me.colUniqueCount.MinimumWidth = 32
        Me.colUniqueCount.Name = "colUniqueCount"
        Me.colUniqueCount.ReadOnly = True
        '
        'colEmptyRecords
        '
        Me.colEmptyRecords.DataPropertyName = "EmptyNotNULLStringCount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEmptyRecords.DefaultCellStyle = DataGridViewCellStyle5
        Me.colEmptyRecords.FillWeight = 50.52466!
        Me.colEmptyRecords.HeaderText = "Empty Records"
        Me.colEmptyRecords.MinimumWidth = 32
        Me.colEmptyRecords.Name = "colEmptyRecords"
        Me.colEmptyRecords.ReadOnly = True
        '
        'colDataType
        '
        Me.colDataType.DataPropertyName = "Datatype"
        Me.colDataType.FillWeight = 70.0!
        Me.colDataType.HeaderText = "Data Type"
        Me.colDataType.MinimumWidth = 32
        Me.colDataType.Name = "colDataType"
        Me.colDataType.ReadOnly = True
        '
        'colLength
        '
        Me.colLength.DataPropertyName = "Length"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLength.DefaultCellStyle = DataGridViewCellStyle6
        Me.colLength.FillWeight = 50.52466!
        Me.colLength.HeaderText = "Length"
        Me.colLength.MinimumWidth = 32
        Me.colLength.Name = "colLength"
        Me.colLength.ReadOnly = True
        '
        'colAllowNulls
        '
        Me.colAllowNulls.DataPropertyName = "Allow_Nulls"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colAllowNulls.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAllowNulls.FillWeight = 50.52466!
        Me.colAllowNulls.HeaderText = "Allow Nulls"
        Me.colAllowNulls.MinimumWidth = 16
        Me.colAllowNulls.Name = "colAllowNulls"
        Me.colAllowNulls.ReadOnly = True
        Me.colAllowNulls.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAllowNulls.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txtTableCaption
        '
        Me.txtTableCaption.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTableCaption.Location = New System.Drawing.Point(57, 116)
        Me.txtTableCaption.Name = "txtTableCaption"
        Me.txtTableCaption.ReadOnly = True
        Me.txtTableCaption.Size = New System.Drawing.Size(190, 21)
        Me.txtTableCaption.TabIndex = 28
        Me.txtTableCaption.Text = "Table name"
        '
        'lblTableCaption
        '
        Me.lblTableCaption.AutoSize = True
        Me.lblTableCaption.Location = New System.Drawing.Point(20, 120)
        Me.lblTableCaption.Name = "lblTableCaption"
        Me.lblTableCaption.Size = New System.Drawing.Size(37, 13)
        Me.lblTableCaption.TabIndex = 30
        Me.lblTableCaption.Text = "Table:"
        '
        'Page05c2PrimaryKeyColumn
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.lblTableCaption)
        Me.Controls.Add(Me.txtTableCaption)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.lblNote)
        Me.Name = "Page05c2PrimaryKeyColumn"
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents colImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnique As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsCandidate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsClustered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUniqueCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEmptyRecords As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAllowNulls As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTableCaption As System.Windows.Forms.TextBox
    Friend WithEvents lblTableCaption As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
