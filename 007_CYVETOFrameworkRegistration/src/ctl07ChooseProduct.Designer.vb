Partial Friend Class ctl07ChooseProduct
    Inherits WizardPage

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblProdWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lvProducts As System.Windows.Forms.ListView
    Friend WithEvents chProdPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents chprodName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblHeading = New System.Windows.Forms.Label
        Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.lblProdWebsite = New System.Windows.Forms.LinkLabel
        Me.lvProducts = New System.Windows.Forms.ListView
        Me.chprodName = New System.Windows.Forms.ColumnHeader
        Me.chProdPrice = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.White
        Me.lblHeading.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.Black
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(224, 16)
        Me.lblHeading.TabIndex = 2
        Me.lblHeading.Text = "Select a Product Type"
        '
        'errErrorProvider
        '
        Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errErrorProvider.ContainerControl = Me
        '
        'lblProdWebsite
        '
        Me.lblProdWebsite.Location = New System.Drawing.Point(32, 160)
        Me.lblProdWebsite.Name = "lblProdWebsite"
        Me.lblProdWebsite.Size = New System.Drawing.Size(104, 16)
        Me.lblProdWebsite.TabIndex = 1
        Me.lblProdWebsite.TabStop = True
        Me.lblProdWebsite.Text = "More Information"
        '
        'lvProducts
        '
        Me.lvProducts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chprodName, Me.chProdPrice})
        Me.lvProducts.FullRowSelect = True
        Me.lvProducts.GridLines = True
        Me.lvProducts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvProducts.HideSelection = False
        Me.lvProducts.Location = New System.Drawing.Point(32, 32)
        Me.lvProducts.MultiSelect = False
        Me.lvProducts.Name = "lvProducts"
        Me.lvProducts.Size = New System.Drawing.Size(368, 128)
        Me.lvProducts.TabIndex = 0
        Me.lvProducts.View = System.Windows.Forms.View.Details
        '
        'chprodName
        '
        Me.chprodName.Text = "Product name"
        Me.chprodName.Width = 272
        '
        'chProdPrice
        '
        Me.chProdPrice.Text = "Product Price"
        Me.chProdPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chProdPrice.Width = 92
        '
        'ctl07ChooseProduct
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lvProducts)
        Me.Controls.Add(Me.lblProdWebsite)
        Me.Controls.Add(Me.lblHeading)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl07ChooseProduct"
        Me.Size = New System.Drawing.Size(456, 360)
        Me.ResumeLayout(False)

    End Sub

End Class
