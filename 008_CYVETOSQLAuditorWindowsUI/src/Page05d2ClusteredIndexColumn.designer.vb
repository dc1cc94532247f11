<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Page05d2ClusteredIndexColumn
    Inherits ContentWizardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05d2ClusteredIndexColumn))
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
        Me.lblTableCaption = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblNote = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.linkMoreInfo = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.txtTableCaption = New System.Windows.Forms.TextBox
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dgvResult.Size = New System.Drawing.Size(594, 213)
        Me.dgvResult.TabIndex = 28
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIsCandidate.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIsClustered.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colUniqueCount.DefaultCellStyle = DataGridViewCellStyle8
        Me.colUniqueCount.FillWeight = 50.52466!
        Me.colUniqueCount.HeaderText = "Unique Count"
        Me.colUniqueCount.MinimumWidth = 32
        Me.colUniqueCount.Name = "colUniqueCount"
        Me.colUniqueCount.ReadOnly = True
        '
        'colEmptyRecords
        '
        Me.colEmptyRecords.DataPropertyName = "EmptyNotNULLStringCount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEmptyRecords.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLength.DefaultCellStyle = DataGridViewCellStyle9
        Me.colLength.FillWeight = 50.52466!
        Me.colLength.HeaderText = "Length"
        Me.colLength.MinimumWidth = 32
        Me.colLength.Name = "colLength"
        Me.colLength.ReadOnly = True
        '
        'colAllowNulls
        '
        Me.colAllowNulls.DataPropertyName = "Allow_Nulls"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colAllowNulls.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAllowNulls.FillWeight = 50.52466!
        Me.colAllowNulls.HeaderText = "Allow Nulls"
        Me.colAllowNulls.MinimumWidth = 16
        Me.colAllowNulls.Name = "colAllowNulls"
        Me.colAllowNulls.ReadOnly = True
        Me.colAllowNulls.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAllowNulls.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblTableCaption
        '
        Me.lblTableCaption.AutoSize = True
        Me.lblTableCaption.Location = New System.Drawing.Point(20, 120)
        Me.lblTableCaption.Name = "lblTableCaption"
        Me.lblTableCaption.Size = New System.Drawing.Size(37, 13)
        Me.lblTableCaption.TabIndex = 29
        Me.lblTableCaption.Text = "Table:"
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
        Me.lblNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNote.Location = New System.Drawing.Point(20, 361)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(257, 21)
        Me.lblNote.TabIndex = 30
        Me.lblNote.Text = "Clustered Column with unique percentage from"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(356, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "to"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(542, 360)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 52
        Me.btnRefresh.Text = "&Apply"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(542, 388)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 53
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'linkMoreInfo
        '
        Me.linkMoreInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkMoreInfo.LinkArea = New System.Windows.Forms.LinkArea(158, 4)
        Me.linkMoreInfo.Location = New System.Drawing.Point(46, 385)
        Me.linkMoreInfo.Name = "linkMoreInfo"
        Me.linkMoreInfo.Size = New System.Drawing.Size(490, 29)
        Me.linkMoreInfo.TabIndex = 54
        Me.linkMoreInfo.TabStop = True
        Me.linkMoreInfo.Tag = "http://www.rules.example/Standards/Rules/RulestoBetterSQLServerdatabases.aspx#Clus" & _
            "tered"
        Me.linkMoreInfo.Text = "You're allowed one clustered index per table, so unless you are never going to que" & _
            "ry a table, you may as well choose a field to be part of a clustered index. more" & _
            ""
        Me.linkMoreInfo.UseCompatibleTextRendering = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 385)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox1.TabIndex = 55
        Me.PictureBox1.TabStop = False
        '
        'txtFrom
        '
        Me.txtFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFrom.Location = New System.Drawing.Point(264, 361)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(76, 21)
        Me.txtFrom.TabIndex = 50
        Me.txtFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Location = New System.Drawing.Point(388, 361)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(76, 21)
        Me.txtTo.TabIndex = 51
        Me.txtTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTableCaption
        '
        Me.txtTableCaption.Location = New System.Drawing.Point(57, 116)
        Me.txtTableCaption.Name = "txtTableCaption"
        Me.txtTableCaption.Size = New System.Drawing.Size(190, 21)
        Me.txtTableCaption.TabIndex = 49
        '
        'Page05d2ClusteredIndexColumn
        '
        Me.BackButtonState.Text = "< Back"
        Me.Controls.Add(Me.txtTableCaption)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.linkMoreInfo)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTableCaption)
        Me.Controls.Add(Me.dgvResult)
        Me.Name = "Page05d2ClusteredIndexColumn"
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
    Friend WithEvents lblTableCaption As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents linkMoreInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtTableCaption As System.Windows.Forms.TextBox
End Class
