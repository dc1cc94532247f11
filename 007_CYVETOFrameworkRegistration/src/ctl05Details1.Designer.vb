<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl05Details1
    Inherits CYVETO.Framework.Registration.WizardPage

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

    Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtIndustry As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtReEnter As System.Windows.Forms.TextBox
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents txtSuburb As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtState2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPostcode2 As System.Windows.Forms.TextBox
    Friend WithEvents txtStreet2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuburb2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry2 As System.Windows.Forms.TextBox
    Friend WithEvents chkSame As System.Windows.Forms.CheckBox
    Friend WithEvents lblBusinessHomeAddress As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblIndustry As System.Windows.Forms.Label
    Friend WithEvents lblPassword2 As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblSuburb As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblPostcode As System.Windows.Forms.Label
    Friend WithEvents lblSuburb2 As System.Windows.Forms.Label
    Friend WithEvents lblState2 As System.Windows.Forms.Label
    Friend WithEvents lblCountry2 As System.Windows.Forms.Label
    Friend WithEvents lblStreet2 As System.Windows.Forms.Label
    Friend WithEvents lblPostcode2 As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtIndustry = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtReEnter = New System.Windows.Forms.TextBox
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.lblIndustry = New System.Windows.Forms.Label
        Me.lblPassword2 = New System.Windows.Forms.Label
        Me.lblLastName = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblPosition = New System.Windows.Forms.Label
        Me.lblSuburb = New System.Windows.Forms.Label
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.txtSuburb = New System.Windows.Forms.TextBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.lblStreet = New System.Windows.Forms.Label
        Me.lblCountry = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.lblPostcode = New System.Windows.Forms.Label
        Me.txtState2 = New System.Windows.Forms.TextBox
        Me.lblSuburb2 = New System.Windows.Forms.Label
        Me.lblState2 = New System.Windows.Forms.Label
        Me.txtPostcode2 = New System.Windows.Forms.TextBox
        Me.lblCountry2 = New System.Windows.Forms.Label
        Me.txtStreet2 = New System.Windows.Forms.TextBox
        Me.txtSuburb2 = New System.Windows.Forms.TextBox
        Me.txtCountry2 = New System.Windows.Forms.TextBox
        Me.lblStreet2 = New System.Windows.Forms.Label
        Me.lblPostcode2 = New System.Windows.Forms.Label
        Me.chkSame = New System.Windows.Forms.CheckBox
        Me.lblBusinessHomeAddress = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'errErrorProvider
        '
        Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errErrorProvider.ContainerControl = Me
        Me.errErrorProvider.DataMember = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(80, 32)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(136, 21)
        Me.txtFirstName.TabIndex = 2
        Me.txtFirstName.Text = ""
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(80, 56)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(136, 21)
        Me.txtLastName.TabIndex = 4
        Me.txtLastName.Text = ""
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(80, 80)
        Me.txtCompanyName.MaxLength = 100
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(136, 21)
        Me.txtCompanyName.TabIndex = 6
        Me.txtCompanyName.Text = ""
        '
        'txtIndustry
        '
        Me.txtIndustry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndustry.Location = New System.Drawing.Point(296, 56)
        Me.txtIndustry.MaxLength = 50
        Me.txtIndustry.Name = "txtIndustry"
        Me.txtIndustry.Size = New System.Drawing.Size(136, 21)
        Me.txtIndustry.TabIndex = 10
        Me.txtIndustry.Text = ""
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(296, 80)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(136, 21)
        Me.txtPassword.TabIndex = 12
        Me.txtPassword.Text = ""
        '
        'txtReEnter
        '
        Me.txtReEnter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReEnter.Location = New System.Drawing.Point(296, 104)
        Me.txtReEnter.MaxLength = 50
        Me.txtReEnter.Name = "txtReEnter"
        Me.txtReEnter.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtReEnter.Size = New System.Drawing.Size(136, 21)
        Me.txtReEnter.TabIndex = 14
        Me.txtReEnter.Text = ""
        '
        'txtPosition
        '
        Me.txtPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.Location = New System.Drawing.Point(296, 32)
        Me.txtPosition.MaxLength = 50
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(136, 21)
        Me.txtPosition.TabIndex = 8
        Me.txtPosition.Text = ""
        '
        'lblCompany
        '
        Me.lblCompany.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCompany.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.Black
        Me.lblCompany.Location = New System.Drawing.Point(16, 80)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(60, 16)
        Me.lblCompany.TabIndex = 5
        Me.lblCompany.Text = "Company: "
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.White
        Me.lblFirstName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.ForeColor = System.Drawing.Color.Black
        Me.lblFirstName.Location = New System.Drawing.Point(16, 32)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(60, 16)
        Me.lblFirstName.TabIndex = 1
        Me.lblFirstName.Text = "First Name: "
        '
        'lblIndustry
        '
        Me.lblIndustry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblIndustry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndustry.ForeColor = System.Drawing.Color.Black
        Me.lblIndustry.Location = New System.Drawing.Point(232, 56)
        Me.lblIndustry.Name = "lblIndustry"
        Me.lblIndustry.Size = New System.Drawing.Size(56, 16)
        Me.lblIndustry.TabIndex = 9
        Me.lblIndustry.Text = "Industry: "
        '
        'lblPassword2
        '
        Me.lblPassword2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPassword2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword2.ForeColor = System.Drawing.Color.Black
        Me.lblPassword2.Location = New System.Drawing.Point(184, 104)
        Me.lblPassword2.Name = "lblPassword2"
        Me.lblPassword2.Size = New System.Drawing.Size(104, 16)
        Me.lblPassword2.TabIndex = 13
        Me.lblPassword2.Text = "Re-Enter Password: "
        '
        'lblLastName
        '
        Me.lblLastName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.Color.Black
        Me.lblLastName.Location = New System.Drawing.Point(16, 56)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(60, 16)
        Me.lblLastName.TabIndex = 3
        Me.lblLastName.Text = "Last Name: "
        '
        'lblPassword
        '
        Me.lblPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.ForeColor = System.Drawing.Color.Black
        Me.lblPassword.Location = New System.Drawing.Point(232, 80)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 16)
        Me.lblPassword.TabIndex = 11
        Me.lblPassword.Text = "Password: "
        '
        'lblPosition
        '
        Me.lblPosition.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.Color.Black
        Me.lblPosition.Location = New System.Drawing.Point(232, 32)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(56, 16)
        Me.lblPosition.TabIndex = 7
        Me.lblPosition.Text = "Position: "
        '
        'lblSuburb
        '
        Me.lblSuburb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb.ForeColor = System.Drawing.Color.Black
        Me.lblSuburb.Location = New System.Drawing.Point(32, 176)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(48, 16)
        Me.lblSuburb.TabIndex = 18
        Me.lblSuburb.Text = "Suburb:"
        '
        'txtPostCode
        '
        Me.txtPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.Location = New System.Drawing.Point(208, 200)
        Me.txtPostCode.MaxLength = 20
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(40, 21)
        Me.txtPostCode.TabIndex = 23
        Me.txtPostCode.Text = ""
        '
        'txtStreet
        '
        Me.txtStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet.Location = New System.Drawing.Point(80, 152)
        Me.txtStreet.MaxLength = 100
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(352, 21)
        Me.txtStreet.TabIndex = 17
        Me.txtStreet.Text = ""
        '
        'txtSuburb
        '
        Me.txtSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuburb.Location = New System.Drawing.Point(80, 176)
        Me.txtSuburb.MaxLength = 50
        Me.txtSuburb.Name = "txtSuburb"
        Me.txtSuburb.Size = New System.Drawing.Size(352, 21)
        Me.txtSuburb.TabIndex = 19
        Me.txtSuburb.Text = ""
        '
        'txtCountry
        '
        Me.txtCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.Location = New System.Drawing.Point(312, 200)
        Me.txtCountry.MaxLength = 50
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(120, 21)
        Me.txtCountry.TabIndex = 25
        Me.txtCountry.Text = ""
        '
        'lblStreet
        '
        Me.lblStreet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet.ForeColor = System.Drawing.Color.Black
        Me.lblStreet.Location = New System.Drawing.Point(32, 152)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(48, 16)
        Me.lblStreet.TabIndex = 16
        Me.lblStreet.Text = "Street:"
        '
        'lblCountry
        '
        Me.lblCountry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.ForeColor = System.Drawing.Color.Black
        Me.lblCountry.Location = New System.Drawing.Point(256, 204)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(48, 16)
        Me.lblCountry.TabIndex = 24
        Me.lblCountry.Text = "Country:"
        '
        'txtState
        '
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(80, 200)
        Me.txtState.MaxLength = 20
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(40, 21)
        Me.txtState.TabIndex = 21
        Me.txtState.Tag = "DontCheck"
        Me.txtState.Text = ""
        '
        'lblState
        '
        Me.lblState.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.Color.Black
        Me.lblState.Location = New System.Drawing.Point(32, 200)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(48, 16)
        Me.lblState.TabIndex = 20
        Me.lblState.Text = "State:"
        '
        'lblPostcode
        '
        Me.lblPostcode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPostcode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostcode.ForeColor = System.Drawing.Color.Black
        Me.lblPostcode.Location = New System.Drawing.Point(144, 204)
        Me.lblPostcode.Name = "lblPostcode"
        Me.lblPostcode.Size = New System.Drawing.Size(56, 16)
        Me.lblPostcode.TabIndex = 22
        Me.lblPostcode.Text = "Postcode:"
        '
        'txtState2
        '
        Me.txtState2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState2.Location = New System.Drawing.Point(80, 304)
        Me.txtState2.MaxLength = 20
        Me.txtState2.Name = "txtState2"
        Me.txtState2.Size = New System.Drawing.Size(40, 21)
        Me.txtState2.TabIndex = 32
        Me.txtState2.Tag = "DontCheck"
        Me.txtState2.Text = ""
        '
        'lblSuburb2
        '
        Me.lblSuburb2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSuburb2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb2.ForeColor = System.Drawing.Color.Black
        Me.lblSuburb2.Location = New System.Drawing.Point(32, 280)
        Me.lblSuburb2.Name = "lblSuburb2"
        Me.lblSuburb2.Size = New System.Drawing.Size(48, 16)
        Me.lblSuburb2.TabIndex = 29
        Me.lblSuburb2.Text = "Suburb:"
        '
        'lblState2
        '
        Me.lblState2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblState2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState2.ForeColor = System.Drawing.Color.Black
        Me.lblState2.Location = New System.Drawing.Point(32, 304)
        Me.lblState2.Name = "lblState2"
        Me.lblState2.Size = New System.Drawing.Size(48, 16)
        Me.lblState2.TabIndex = 31
        Me.lblState2.Text = "State:"
        '
        'txtPostcode2
        '
        Me.txtPostcode2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostcode2.Location = New System.Drawing.Point(208, 304)
        Me.txtPostcode2.MaxLength = 20
        Me.txtPostcode2.Name = "txtPostcode2"
        Me.txtPostcode2.Size = New System.Drawing.Size(40, 21)
        Me.txtPostcode2.TabIndex = 34
        Me.txtPostcode2.Text = ""
        '
        'lblCountry2
        '
        Me.lblCountry2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCountry2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry2.ForeColor = System.Drawing.Color.Black
        Me.lblCountry2.Location = New System.Drawing.Point(264, 308)
        Me.lblCountry2.Name = "lblCountry2"
        Me.lblCountry2.Size = New System.Drawing.Size(48, 16)
        Me.lblCountry2.TabIndex = 35
        Me.lblCountry2.Text = "Country:"
        '
        'txtStreet2
        '
        Me.txtStreet2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet2.Location = New System.Drawing.Point(80, 256)
        Me.txtStreet2.MaxLength = 100
        Me.txtStreet2.Name = "txtStreet2"
        Me.txtStreet2.Size = New System.Drawing.Size(352, 21)
        Me.txtStreet2.TabIndex = 28
        Me.txtStreet2.Text = ""
        '
        'txtSuburb2
        '
        Me.txtSuburb2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuburb2.Location = New System.Drawing.Point(80, 280)
        Me.txtSuburb2.MaxLength = 50
        Me.txtSuburb2.Name = "txtSuburb2"
        Me.txtSuburb2.Size = New System.Drawing.Size(352, 21)
        Me.txtSuburb2.TabIndex = 30
        Me.txtSuburb2.Text = ""
        '
        'txtCountry2
        '
        Me.txtCountry2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry2.Location = New System.Drawing.Point(312, 304)
        Me.txtCountry2.MaxLength = 50
        Me.txtCountry2.Name = "txtCountry2"
        Me.txtCountry2.Size = New System.Drawing.Size(120, 21)
        Me.txtCountry2.TabIndex = 36
        Me.txtCountry2.Text = ""
        '
        'lblStreet2
        '
        Me.lblStreet2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStreet2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet2.ForeColor = System.Drawing.Color.Black
        Me.lblStreet2.Location = New System.Drawing.Point(32, 256)
        Me.lblStreet2.Name = "lblStreet2"
        Me.lblStreet2.Size = New System.Drawing.Size(48, 16)
        Me.lblStreet2.TabIndex = 27
        Me.lblStreet2.Text = "Street:"
        '
        'lblPostcode2
        '
        Me.lblPostcode2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPostcode2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostcode2.ForeColor = System.Drawing.Color.Black
        Me.lblPostcode2.Location = New System.Drawing.Point(144, 308)
        Me.lblPostcode2.Name = "lblPostcode2"
        Me.lblPostcode2.Size = New System.Drawing.Size(56, 16)
        Me.lblPostcode2.TabIndex = 33
        Me.lblPostcode2.Text = "Postcode:"
        '
        'chkSame
        '
        Me.chkSame.BackColor = System.Drawing.Color.Transparent
        Me.chkSame.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSame.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkSame.ForeColor = System.Drawing.Color.Black
        Me.chkSame.Location = New System.Drawing.Point(8, 232)
        Me.chkSame.Name = "chkSame"
        Me.chkSame.Size = New System.Drawing.Size(264, 16)
        Me.chkSame.TabIndex = 26
        Me.chkSame.Text = "&Postal Address is the same as above"
        '
        'lblBusinessHomeAddress
        '
        Me.lblBusinessHomeAddress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBusinessHomeAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBusinessHomeAddress.ForeColor = System.Drawing.Color.Black
        Me.lblBusinessHomeAddress.Location = New System.Drawing.Point(8, 128)
        Me.lblBusinessHomeAddress.Name = "lblBusinessHomeAddress"
        Me.lblBusinessHomeAddress.Size = New System.Drawing.Size(152, 16)
        Me.lblBusinessHomeAddress.TabIndex = 15
        Me.lblBusinessHomeAddress.Text = "Business / Home Address"
        Me.lblBusinessHomeAddress.UseMnemonic = False
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.White
        Me.lblHeading.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.Black
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(296, 16)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Contact Details"
        Me.lblHeading.UseMnemonic = False
        '
        'ctl05Details1
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.lblBusinessHomeAddress)
        Me.Controls.Add(Me.txtReEnter)
        Me.Controls.Add(Me.txtPosition)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.lblIndustry)
        Me.Controls.Add(Me.lblPassword2)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtIndustry)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblPostcode)
        Me.Controls.Add(Me.lblSuburb)
        Me.Controls.Add(Me.txtPostCode)
        Me.Controls.Add(Me.txtStreet)
        Me.Controls.Add(Me.txtSuburb)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.lblStreet)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.txtCountry2)
        Me.Controls.Add(Me.txtState2)
        Me.Controls.Add(Me.lblCountry2)
        Me.Controls.Add(Me.lblSuburb2)
        Me.Controls.Add(Me.lblState2)
        Me.Controls.Add(Me.txtStreet2)
        Me.Controls.Add(Me.lblStreet2)
        Me.Controls.Add(Me.lblPostcode2)
        Me.Controls.Add(Me.chkSame)
        Me.Controls.Add(Me.txtPostcode2)
        Me.Controls.Add(Me.txtSuburb2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl05Details1"
        Me.Size = New System.Drawing.Size(440, 344)
        Me.ResumeLayout(False)

    End Sub

End Class
