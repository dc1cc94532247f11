Partial Class ctl08Payment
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pnlCreditCard As System.Windows.Forms.Panel
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents txtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents txtExpiryDate As System.Windows.Forms.TextBox
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents txtAusChequeDetails As System.Windows.Forms.TextBox
    Friend WithEvents txtAusdirectDetails As System.Windows.Forms.TextBox
    Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents txtProduct As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents txtVerificationNumber As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtBilledPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblVerification As System.Windows.Forms.Label
    Friend WithEvents lblExpiry As System.Windows.Forms.Label
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents lblCardNumber As System.Windows.Forms.Label
    Friend WithEvents lblPayBy As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents lblBilledPrice As System.Windows.Forms.Label
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctl08Payment))
        Me.pnlCreditCard = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblVerification = New System.Windows.Forms.Label
        Me.txtVerificationNumber = New System.Windows.Forms.TextBox
        Me.txtCardName = New System.Windows.Forms.TextBox
        Me.txtCardNo = New System.Windows.Forms.TextBox
        Me.lblExpiry = New System.Windows.Forms.Label
        Me.txtExpiryDate = New System.Windows.Forms.TextBox
        Me.lblCardName = New System.Windows.Forms.Label
        Me.lblCardNumber = New System.Windows.Forms.Label
        Me.cboPaymentType = New System.Windows.Forms.ComboBox
        Me.lblPayBy = New System.Windows.Forms.Label
        Me.txtAusChequeDetails = New System.Windows.Forms.TextBox
        Me.txtAusdirectDetails = New System.Windows.Forms.TextBox
        Me.lblHeading = New System.Windows.Forms.Label
        Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.lblComments = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.lblProduct = New System.Windows.Forms.Label
        Me.txtProduct = New System.Windows.Forms.TextBox
        Me.txtLocalPrice = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtBilledPrice = New System.Windows.Forms.TextBox
        Me.lblBilledPrice = New System.Windows.Forms.Label
        Me.pnlCreditCard.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCreditCard
        '
        Me.pnlCreditCard.Controls.Add(Me.PictureBox1)
        Me.pnlCreditCard.Controls.Add(Me.lblVerification)
        Me.pnlCreditCard.Controls.Add(Me.txtVerificationNumber)
        Me.pnlCreditCard.Controls.Add(Me.txtCardName)
        Me.pnlCreditCard.Controls.Add(Me.txtCardNo)
        Me.pnlCreditCard.Controls.Add(Me.lblExpiry)
        Me.pnlCreditCard.Controls.Add(Me.txtExpiryDate)
        Me.pnlCreditCard.Controls.Add(Me.lblCardName)
        Me.pnlCreditCard.Controls.Add(Me.lblCardNumber)
        Me.pnlCreditCard.Location = New System.Drawing.Point(8, 136)
        Me.pnlCreditCard.Name = "pnlCreditCard"
        Me.pnlCreditCard.Size = New System.Drawing.Size(408, 104)
        Me.pnlCreditCard.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(320, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 72)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'lblVerification
        '
        Me.lblVerification.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVerification.ForeColor = System.Drawing.Color.Black
        Me.lblVerification.Location = New System.Drawing.Point(40, 56)
        Me.lblVerification.Name = "lblVerification"
        Me.lblVerification.Size = New System.Drawing.Size(112, 16)
        Me.lblVerification.TabIndex = 4
        Me.lblVerification.Text = "Verification Number:"
        '
        'txtVerificationNumber
        '
        Me.txtVerificationNumber.Location = New System.Drawing.Point(152, 54)
        Me.txtVerificationNumber.MaxLength = 5
        Me.txtVerificationNumber.Name = "txtVerificationNumber"
        Me.txtVerificationNumber.TabIndex = 5
        Me.txtVerificationNumber.Text = ""
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(152, 8)
        Me.txtCardName.MaxLength = 255
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.Size = New System.Drawing.Size(160, 21)
        Me.txtCardName.TabIndex = 1
        Me.txtCardName.Text = ""
        '
        'txtCardNo
        '
        Me.txtCardNo.Location = New System.Drawing.Point(152, 32)
        Me.txtCardNo.MaxLength = 20
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.Size = New System.Drawing.Size(160, 21)
        Me.txtCardNo.TabIndex = 3
        Me.txtCardNo.Text = ""
        '
        'lblExpiry
        '
        Me.lblExpiry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblExpiry.ForeColor = System.Drawing.Color.Black
        Me.lblExpiry.Location = New System.Drawing.Point(40, 80)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.Size = New System.Drawing.Size(112, 16)
        Me.lblExpiry.TabIndex = 6
        Me.lblExpiry.Text = "Expiry Date (MM/YY): "
        '
        'txtExpiryDate
        '
        Me.txtExpiryDate.Location = New System.Drawing.Point(152, 80)
        Me.txtExpiryDate.MaxLength = 5
        Me.txtExpiryDate.Name = "txtExpiryDate"
        Me.txtExpiryDate.Size = New System.Drawing.Size(80, 21)
        Me.txtExpiryDate.TabIndex = 7
        Me.txtExpiryDate.Text = ""
        '
        'lblCardName
        '
        Me.lblCardName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCardName.ForeColor = System.Drawing.Color.Black
        Me.lblCardName.Location = New System.Drawing.Point(40, 10)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(112, 16)
        Me.lblCardName.TabIndex = 0
        Me.lblCardName.Text = "Card Name: "
        '
        'lblCardNumber
        '
        Me.lblCardNumber.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCardNumber.ForeColor = System.Drawing.Color.Black
        Me.lblCardNumber.Location = New System.Drawing.Point(40, 34)
        Me.lblCardNumber.Name = "lblCardNumber"
        Me.lblCardNumber.Size = New System.Drawing.Size(112, 16)
        Me.lblCardNumber.TabIndex = 2
        Me.lblCardNumber.Text = "Card Number: "
        '
        'cboPaymentType
        '
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.Location = New System.Drawing.Point(160, 104)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(240, 21)
        Me.cboPaymentType.TabIndex = 8
        '
        'lblPayBy
        '
        Me.lblPayBy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPayBy.ForeColor = System.Drawing.Color.Black
        Me.lblPayBy.Location = New System.Drawing.Point(48, 104)
        Me.lblPayBy.Name = "lblPayBy"
        Me.lblPayBy.Size = New System.Drawing.Size(112, 16)
        Me.lblPayBy.TabIndex = 7
        Me.lblPayBy.Text = "I would like to pay by: "
        '
        'txtAusChequeDetails
        '
        Me.txtAusChequeDetails.AcceptsReturn = True
        Me.txtAusChequeDetails.AcceptsTab = True
        Me.txtAusChequeDetails.BackColor = System.Drawing.Color.White
        Me.txtAusChequeDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAusChequeDetails.ForeColor = System.Drawing.Color.Black
        Me.txtAusChequeDetails.Location = New System.Drawing.Point(40, 144)
        Me.txtAusChequeDetails.Multiline = True
        Me.txtAusChequeDetails.Name = "txtAusChequeDetails"
        Me.txtAusChequeDetails.ReadOnly = True
        Me.txtAusChequeDetails.Size = New System.Drawing.Size(344, 72)
        Me.txtAusChequeDetails.TabIndex = 5
        Me.txtAusChequeDetails.Text = "Example Vendor Pty Limited " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sample Court Suite 1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - 9 Example Road " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sampletown NSW 2000 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AUSTRALIA"
        '
        'txtAusdirectDetails
        '
        Me.txtAusdirectDetails.AcceptsReturn = True
        Me.txtAusdirectDetails.AcceptsTab = True
        Me.txtAusdirectDetails.BackColor = System.Drawing.Color.White
        Me.txtAusdirectDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAusdirectDetails.ForeColor = System.Drawing.Color.Black
        Me.txtAusdirectDetails.Location = New System.Drawing.Point(40, 144)
        Me.txtAusdirectDetails.Multiline = True
        Me.txtAusdirectDetails.Name = "txtAusdirectDetails"
        Me.txtAusdirectDetails.ReadOnly = True
        Me.txtAusdirectDetails.Size = New System.Drawing.Size(384, 96)
        Me.txtAusdirectDetails.TabIndex = 6
        Me.txtAusdirectDetails.Text = "Account Name: Example Vendor Pty Limited" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bank Name: Example Bank " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Branch: 1 Example Road, Sampletown, NSW, Australia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B" & _
        "SB Number: 000 000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Account Number: 0000 00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please email info@vendor.e" & _
        "xample to notify any EFT"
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
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Payment Method"
        Me.lblHeading.UseMnemonic = False
        '
        'errErrorProvider
        '
        Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errErrorProvider.ContainerControl = Me
        '
        'lblComments
        '
        Me.lblComments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblComments.ForeColor = System.Drawing.Color.Black
        Me.lblComments.Location = New System.Drawing.Point(24, 248)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(200, 16)
        Me.lblComments.TabIndex = 10
        Me.lblComments.Text = "Question and Comments please:"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(24, 264)
        Me.txtComments.MaxLength = 2000
        Me.txtComments.Multiline = True
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(344, 80)
        Me.txtComments.TabIndex = 11
        Me.txtComments.Text = ""
        '
        'lblProduct
        '
        Me.lblProduct.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProduct.ForeColor = System.Drawing.Color.Black
        Me.lblProduct.Location = New System.Drawing.Point(48, 32)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(112, 16)
        Me.lblProduct.TabIndex = 1
        Me.lblProduct.Text = "Product: "
        Me.lblProduct.UseMnemonic = False
        '
        'txtProduct
        '
        Me.txtProduct.Location = New System.Drawing.Point(160, 32)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.ReadOnly = True
        Me.txtProduct.Size = New System.Drawing.Size(240, 21)
        Me.txtProduct.TabIndex = 2
        Me.txtProduct.Text = ""
        '
        'txtLocalPrice
        '
        Me.txtLocalPrice.Location = New System.Drawing.Point(160, 56)
        Me.txtLocalPrice.Name = "txtLocalPrice"
        Me.txtLocalPrice.ReadOnly = True
        Me.txtLocalPrice.Size = New System.Drawing.Size(240, 21)
        Me.txtLocalPrice.TabIndex = 4
        Me.txtLocalPrice.Text = ""
        '
        'lblCurrency
        '
        Me.lblCurrency.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCurrency.ForeColor = System.Drawing.Color.Black
        Me.lblCurrency.Location = New System.Drawing.Point(48, 56)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(112, 16)
        Me.lblCurrency.TabIndex = 3
        Me.lblCurrency.Text = "Local Price: "
        Me.lblCurrency.UseMnemonic = False
        '
        'txtBilledPrice
        '
        Me.txtBilledPrice.Location = New System.Drawing.Point(160, 80)
        Me.txtBilledPrice.Name = "txtBilledPrice"
        Me.txtBilledPrice.ReadOnly = True
        Me.txtBilledPrice.Size = New System.Drawing.Size(240, 21)
        Me.txtBilledPrice.TabIndex = 6
        Me.txtBilledPrice.Text = ""
        '
        'lblBilledPrice
        '
        Me.lblBilledPrice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBilledPrice.ForeColor = System.Drawing.Color.Black
        Me.lblBilledPrice.Location = New System.Drawing.Point(48, 80)
        Me.lblBilledPrice.Name = "lblBilledPrice"
        Me.lblBilledPrice.Size = New System.Drawing.Size(112, 16)
        Me.lblBilledPrice.TabIndex = 5
        Me.lblBilledPrice.Text = "Billed Price: "
        Me.lblBilledPrice.UseMnemonic = False
        '
        'ctl08Payment
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtBilledPrice)
        Me.Controls.Add(Me.lblBilledPrice)
        Me.Controls.Add(Me.txtLocalPrice)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.txtProduct)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.cboPaymentType)
        Me.Controls.Add(Me.lblPayBy)
        Me.Controls.Add(Me.pnlCreditCard)
        Me.Controls.Add(Me.txtAusdirectDetails)
        Me.Controls.Add(Me.txtAusChequeDetails)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl08Payment"
        Me.Size = New System.Drawing.Size(456, 360)
        Me.pnlCreditCard.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
