Option Strict On
Option Explicit On 

Partial Friend Class ctl06Details2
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

	Friend WithEvents txtSearchEngine As System.Windows.Forms.TextBox
	Friend WithEvents chkNoPost As System.Windows.Forms.CheckBox
	Friend WithEvents chkNoEmail As System.Windows.Forms.CheckBox
	Friend WithEvents chkNoFax As System.Windows.Forms.CheckBox
	Friend WithEvents txtFindUs As System.Windows.Forms.TextBox
	Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
	Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
	Friend WithEvents txtEmail As System.Windows.Forms.TextBox
	Friend WithEvents lblPhoneWork As System.Windows.Forms.Label
	Friend WithEvents txtFaxHome As System.Windows.Forms.TextBox
	Friend WithEvents lblFaxHome As System.Windows.Forms.Label
	Friend WithEvents lblPhoneHome As System.Windows.Forms.Label
	Friend WithEvents txtMobile As System.Windows.Forms.TextBox
	Friend WithEvents txtPhoneHome As System.Windows.Forms.TextBox
	Friend WithEvents lblWarning As System.Windows.Forms.Label
	Friend WithEvents txtFaxWork As System.Windows.Forms.TextBox
	Friend WithEvents txtPhoneWork As System.Windows.Forms.TextBox
	Friend WithEvents lblEmail As System.Windows.Forms.Label
	Friend WithEvents txtwww As System.Windows.Forms.TextBox
	Friend WithEvents lblFaxWork As System.Windows.Forms.Label
	Friend WithEvents lblMobile As System.Windows.Forms.Label
	Friend WithEvents lblSearch As System.Windows.Forms.Label
	Friend WithEvents lblHowYouFindUs As System.Windows.Forms.Label
	Friend WithEvents lblCurrency As System.Windows.Forms.Label
	Friend WithEvents lblwww As System.Windows.Forms.Label
	Friend WithEvents lblHeading As System.Windows.Forms.Label
	Friend WithEvents lblFeedback As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cboCurrency = New System.Windows.Forms.ComboBox
		Me.txtSearchEngine = New System.Windows.Forms.TextBox
		Me.chkNoPost = New System.Windows.Forms.CheckBox
		Me.chkNoEmail = New System.Windows.Forms.CheckBox
		Me.lblSearch = New System.Windows.Forms.Label
		Me.lblHowYouFindUs = New System.Windows.Forms.Label
		Me.chkNoFax = New System.Windows.Forms.CheckBox
		Me.txtFindUs = New System.Windows.Forms.TextBox
		Me.lblCurrency = New System.Windows.Forms.Label
		Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
		Me.txtEmail = New System.Windows.Forms.TextBox
		Me.lblPhoneWork = New System.Windows.Forms.Label
		Me.txtFaxHome = New System.Windows.Forms.TextBox
		Me.lblFaxHome = New System.Windows.Forms.Label
		Me.lblPhoneHome = New System.Windows.Forms.Label
		Me.txtMobile = New System.Windows.Forms.TextBox
		Me.txtPhoneHome = New System.Windows.Forms.TextBox
		Me.lblWarning = New System.Windows.Forms.Label
		Me.txtFaxWork = New System.Windows.Forms.TextBox
		Me.txtPhoneWork = New System.Windows.Forms.TextBox
		Me.lblEmail = New System.Windows.Forms.Label
		Me.txtwww = New System.Windows.Forms.TextBox
		Me.lblFaxWork = New System.Windows.Forms.Label
		Me.lblMobile = New System.Windows.Forms.Label
		Me.lblwww = New System.Windows.Forms.Label
		Me.lblHeading = New System.Windows.Forms.Label
		Me.lblFeedback = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cboCurrency
		'
		Me.cboCurrency.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.cboCurrency.Items.AddRange(New Object() {"Please Select"})
		Me.cboCurrency.Location = New System.Drawing.Point(248, 232)
		Me.cboCurrency.Name = "cboCurrency"
		Me.cboCurrency.Size = New System.Drawing.Size(168, 21)
		Me.cboCurrency.TabIndex = 22
		'
		'txtSearchEngine
		'
		Me.txtSearchEngine.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.txtSearchEngine.Location = New System.Drawing.Point(248, 208)
		Me.txtSearchEngine.MaxLength = 255
		Me.txtSearchEngine.Name = "txtSearchEngine"
		Me.txtSearchEngine.Size = New System.Drawing.Size(168, 21)
		Me.txtSearchEngine.TabIndex = 20
		Me.txtSearchEngine.Text = ""
		'
		'chkNoPost
		'
		Me.chkNoPost.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkNoPost.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkNoPost.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.chkNoPost.ForeColor = System.Drawing.Color.Black
		Me.chkNoPost.Location = New System.Drawing.Point(56, 288)
		Me.chkNoPost.Name = "chkNoPost"
		Me.chkNoPost.Size = New System.Drawing.Size(200, 16)
		Me.chkNoPost.TabIndex = 24
		Me.chkNoPost.Text = "Never &post information from CYVETO "
		Me.chkNoPost.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'chkNoEmail
		'
		Me.chkNoEmail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkNoEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkNoEmail.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.chkNoEmail.ForeColor = System.Drawing.Color.Black
		Me.chkNoEmail.Location = New System.Drawing.Point(56, 264)
		Me.chkNoEmail.Name = "chkNoEmail"
		Me.chkNoEmail.Size = New System.Drawing.Size(200, 16)
		Me.chkNoEmail.TabIndex = 23
		Me.chkNoEmail.Text = "Never &email information from CYVETO "
		Me.chkNoEmail.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'lblSearch
		'
		Me.lblSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblSearch.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.lblSearch.ForeColor = System.Drawing.Color.Black
		Me.lblSearch.Location = New System.Drawing.Point(8, 216)
		Me.lblSearch.Name = "lblSearch"
		Me.lblSearch.Size = New System.Drawing.Size(232, 16)
		Me.lblSearch.TabIndex = 19
		Me.lblSearch.Text = "Which internet search engine do you prefer?"
		'
		'lblHowYouFindUs
		'
		Me.lblHowYouFindUs.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblHowYouFindUs.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.lblHowYouFindUs.ForeColor = System.Drawing.Color.Black
		Me.lblHowYouFindUs.Location = New System.Drawing.Point(120, 192)
		Me.lblHowYouFindUs.Name = "lblHowYouFindUs"
		Me.lblHowYouFindUs.Size = New System.Drawing.Size(120, 16)
		Me.lblHowYouFindUs.TabIndex = 17
		Me.lblHowYouFindUs.Text = "How did you find us?"
		'
		'chkNoFax
		'
		Me.chkNoFax.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkNoFax.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkNoFax.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.chkNoFax.ForeColor = System.Drawing.Color.Black
		Me.chkNoFax.Location = New System.Drawing.Point(56, 312)
		Me.chkNoFax.Name = "chkNoFax"
		Me.chkNoFax.Size = New System.Drawing.Size(200, 16)
		Me.chkNoFax.TabIndex = 25
		Me.chkNoFax.Text = "Never &fax information from CYVETO "
		Me.chkNoFax.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'txtFindUs
		'
		Me.txtFindUs.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.txtFindUs.Location = New System.Drawing.Point(248, 184)
		Me.txtFindUs.MaxLength = 150
		Me.txtFindUs.Name = "txtFindUs"
		Me.txtFindUs.Size = New System.Drawing.Size(168, 21)
		Me.txtFindUs.TabIndex = 18
		Me.txtFindUs.Text = ""
		'
		'lblCurrency
		'
		Me.lblCurrency.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblCurrency.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.lblCurrency.ForeColor = System.Drawing.Color.Black
		Me.lblCurrency.Location = New System.Drawing.Point(112, 240)
		Me.lblCurrency.Name = "lblCurrency"
		Me.lblCurrency.Size = New System.Drawing.Size(128, 16)
		Me.lblCurrency.TabIndex = 21
		Me.lblCurrency.Text = "What is your currency?"
		'
		'errErrorProvider
		'
		Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
		Me.errErrorProvider.ContainerControl = Me
		'
		'txtEmail
		'
		Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmail.Location = New System.Drawing.Point(296, 104)
		Me.txtEmail.MaxLength = 255
		Me.txtEmail.Name = "txtEmail"
		Me.txtEmail.Size = New System.Drawing.Size(136, 21)
		Me.txtEmail.TabIndex = 14
		Me.txtEmail.Text = ""
		'
		'lblPhoneWork
		'
		Me.lblPhoneWork.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblPhoneWork.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhoneWork.ForeColor = System.Drawing.Color.Black
		Me.lblPhoneWork.Location = New System.Drawing.Point(16, 32)
		Me.lblPhoneWork.Name = "lblPhoneWork"
		Me.lblPhoneWork.Size = New System.Drawing.Size(64, 16)
		Me.lblPhoneWork.TabIndex = 1
		Me.lblPhoneWork.Text = "Phone(W):"
		'
		'txtFaxHome
		'
		Me.txtFaxHome.CausesValidation = False
		Me.txtFaxHome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFaxHome.Location = New System.Drawing.Point(296, 56)
		Me.txtFaxHome.MaxLength = 50
		Me.txtFaxHome.Name = "txtFaxHome"
		Me.txtFaxHome.Size = New System.Drawing.Size(136, 21)
		Me.txtFaxHome.TabIndex = 10
		Me.txtFaxHome.Tag = "DontCheck"
		Me.txtFaxHome.Text = ""
		'
		'lblFaxHome
		'
		Me.lblFaxHome.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFaxHome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFaxHome.ForeColor = System.Drawing.Color.Black
		Me.lblFaxHome.Location = New System.Drawing.Point(248, 56)
		Me.lblFaxHome.Name = "lblFaxHome"
		Me.lblFaxHome.Size = New System.Drawing.Size(48, 16)
		Me.lblFaxHome.TabIndex = 9
		Me.lblFaxHome.Text = "Fax(H):"
		'
		'lblPhoneHome
		'
		Me.lblPhoneHome.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblPhoneHome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhoneHome.ForeColor = System.Drawing.Color.Black
		Me.lblPhoneHome.Location = New System.Drawing.Point(16, 56)
		Me.lblPhoneHome.Name = "lblPhoneHome"
		Me.lblPhoneHome.Size = New System.Drawing.Size(64, 16)
		Me.lblPhoneHome.TabIndex = 3
		Me.lblPhoneHome.Text = "Phone(H):"
		'
		'txtMobile
		'
		Me.txtMobile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMobile.Location = New System.Drawing.Point(80, 80)
		Me.txtMobile.MaxLength = 50
		Me.txtMobile.Name = "txtMobile"
		Me.txtMobile.Size = New System.Drawing.Size(136, 21)
		Me.txtMobile.TabIndex = 6
		Me.txtMobile.Text = ""
		'
		'txtPhoneHome
		'
		Me.txtPhoneHome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPhoneHome.Location = New System.Drawing.Point(80, 56)
		Me.txtPhoneHome.MaxLength = 50
		Me.txtPhoneHome.Name = "txtPhoneHome"
		Me.txtPhoneHome.Size = New System.Drawing.Size(136, 21)
		Me.txtPhoneHome.TabIndex = 4
		Me.txtPhoneHome.Text = ""
		'
		'lblWarning
		'
		Me.lblWarning.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblWarning.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning.ForeColor = System.Drawing.Color.Red
		Me.lblWarning.Location = New System.Drawing.Point(72, 128)
		Me.lblWarning.Name = "lblWarning"
		Me.lblWarning.Size = New System.Drawing.Size(360, 32)
		Me.lblWarning.TabIndex = 15
		Me.lblWarning.Text = "We will be getting in contact with you on this address after payment is confirmed" & _
		".  On the weekend this can take 3 days."
		Me.lblWarning.UseMnemonic = False
		'
		'txtFaxWork
		'
		Me.txtFaxWork.CausesValidation = False
		Me.txtFaxWork.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFaxWork.Location = New System.Drawing.Point(296, 32)
		Me.txtFaxWork.MaxLength = 50
		Me.txtFaxWork.Name = "txtFaxWork"
		Me.txtFaxWork.Size = New System.Drawing.Size(136, 21)
		Me.txtFaxWork.TabIndex = 8
		Me.txtFaxWork.Tag = "DontCheck"
		Me.txtFaxWork.Text = ""
		'
		'txtPhoneWork
		'
		Me.txtPhoneWork.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPhoneWork.Location = New System.Drawing.Point(80, 32)
		Me.txtPhoneWork.MaxLength = 50
		Me.txtPhoneWork.Name = "txtPhoneWork"
		Me.txtPhoneWork.Size = New System.Drawing.Size(136, 21)
		Me.txtPhoneWork.TabIndex = 2
		Me.txtPhoneWork.Text = ""
		'
		'lblEmail
		'
		Me.lblEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEmail.ForeColor = System.Drawing.Color.Black
		Me.lblEmail.Location = New System.Drawing.Point(248, 104)
		Me.lblEmail.Name = "lblEmail"
		Me.lblEmail.Size = New System.Drawing.Size(48, 16)
		Me.lblEmail.TabIndex = 13
		Me.lblEmail.Text = "Email:"
		'
		'txtwww
		'
		Me.txtwww.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtwww.Location = New System.Drawing.Point(296, 80)
		Me.txtwww.MaxLength = 255
		Me.txtwww.Name = "txtwww"
		Me.txtwww.Size = New System.Drawing.Size(136, 21)
		Me.txtwww.TabIndex = 12
		Me.txtwww.Text = ""
		'
		'lblFaxWork
		'
		Me.lblFaxWork.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFaxWork.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFaxWork.ForeColor = System.Drawing.Color.Black
		Me.lblFaxWork.Location = New System.Drawing.Point(248, 32)
		Me.lblFaxWork.Name = "lblFaxWork"
		Me.lblFaxWork.Size = New System.Drawing.Size(48, 16)
		Me.lblFaxWork.TabIndex = 7
		Me.lblFaxWork.Text = "Fax(W):"
		'
		'lblMobile
		'
		Me.lblMobile.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblMobile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMobile.ForeColor = System.Drawing.Color.Black
		Me.lblMobile.Location = New System.Drawing.Point(16, 80)
		Me.lblMobile.Name = "lblMobile"
		Me.lblMobile.Size = New System.Drawing.Size(64, 16)
		Me.lblMobile.TabIndex = 5
		Me.lblMobile.Text = "Mobile:"
		'
		'lblwww
		'
		Me.lblwww.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblwww.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblwww.ForeColor = System.Drawing.Color.Black
		Me.lblwww.Location = New System.Drawing.Point(248, 80)
		Me.lblwww.Name = "lblwww"
		Me.lblwww.Size = New System.Drawing.Size(48, 16)
		Me.lblwww.TabIndex = 11
		Me.lblwww.Text = "www:"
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
		Me.lblHeading.Text = "Contact Detail"
		Me.lblHeading.UseMnemonic = False
		'
		'lblFeedback
		'
		Me.lblFeedback.BackColor = System.Drawing.Color.White
		Me.lblFeedback.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFeedback.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFeedback.ForeColor = System.Drawing.Color.Black
		Me.lblFeedback.Location = New System.Drawing.Point(8, 168)
		Me.lblFeedback.Name = "lblFeedback"
		Me.lblFeedback.Size = New System.Drawing.Size(224, 16)
		Me.lblFeedback.TabIndex = 16
		Me.lblFeedback.Text = "Feedback"
		Me.lblFeedback.UseMnemonic = False
		'
		'ctl06Details2
		'
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.lblHeading)
		Me.Controls.Add(Me.txtPhoneHome)
		Me.Controls.Add(Me.lblWarning)
		Me.Controls.Add(Me.txtFaxWork)
		Me.Controls.Add(Me.txtPhoneWork)
		Me.Controls.Add(Me.lblEmail)
		Me.Controls.Add(Me.lblMobile)
		Me.Controls.Add(Me.txtwww)
		Me.Controls.Add(Me.lblFaxWork)
		Me.Controls.Add(Me.txtEmail)
		Me.Controls.Add(Me.lblwww)
		Me.Controls.Add(Me.lblPhoneWork)
		Me.Controls.Add(Me.txtFaxHome)
		Me.Controls.Add(Me.lblFaxHome)
		Me.Controls.Add(Me.lblPhoneHome)
		Me.Controls.Add(Me.txtMobile)
		Me.Controls.Add(Me.lblFeedback)
		Me.Controls.Add(Me.chkNoFax)
		Me.Controls.Add(Me.txtFindUs)
		Me.Controls.Add(Me.lblCurrency)
		Me.Controls.Add(Me.cboCurrency)
		Me.Controls.Add(Me.txtSearchEngine)
		Me.Controls.Add(Me.chkNoPost)
		Me.Controls.Add(Me.chkNoEmail)
		Me.Controls.Add(Me.lblSearch)
		Me.Controls.Add(Me.lblHowYouFindUs)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "ctl06Details2"
		Me.Size = New System.Drawing.Size(456, 344)
		Me.ResumeLayout(False)

	End Sub

End Class
