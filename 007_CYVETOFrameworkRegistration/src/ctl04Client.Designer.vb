Imports CYVETO.Framework.WindowsUI
Partial Class ctl04Client
    Inherits WizardPage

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
    '
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblHeadding = New System.Windows.Forms.Label
        Me.lblCurrentEmail = New System.Windows.Forms.Label
        Me.txtCurrentEmail = New System.Windows.Forms.TextBox
        Me.currentClientRadioButton = New System.Windows.Forms.RadioButton
        Me.newClientRadioButton = New System.Windows.Forms.RadioButton
        Me.lblNewEmail = New System.Windows.Forms.Label
        Me.txtNewEmail = New System.Windows.Forms.TextBox
        Me.lblCurrentPassword = New System.Windows.Forms.Label
        Me.txtCurrentPassword = New System.Windows.Forms.TextBox
        Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.lnkPassword = New System.Windows.Forms.LinkLabel
        Me.newClientPanel = New System.Windows.Forms.Panel
        Me.currentClientPanel = New System.Windows.Forms.Panel
        Me.newClientPanel.SuspendLayout()
        Me.currentClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeadding
        '
        Me.lblHeadding.BackColor = System.Drawing.Color.White
        Me.lblHeadding.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHeadding.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadding.ForeColor = System.Drawing.Color.Black
        Me.lblHeadding.Location = New System.Drawing.Point(8, 8)
        Me.lblHeadding.Name = "lblHeadding"
        Me.lblHeadding.Size = New System.Drawing.Size(224, 16)
        Me.lblHeadding.TabIndex = 0
        Me.lblHeadding.Text = "Registration Options"
        Me.lblHeadding.UseMnemonic = False
        '
        'lblCurrentEmail
        '
        Me.lblCurrentEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCurrentEmail.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentEmail.Location = New System.Drawing.Point(8, 8)
        Me.lblCurrentEmail.Name = "lblCurrentEmail"
        Me.lblCurrentEmail.Size = New System.Drawing.Size(72, 16)
        Me.lblCurrentEmail.TabIndex = 0
        Me.lblCurrentEmail.Text = "E&mail:"
        Me.lblCurrentEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCurrentEmail
        '
        Me.txtCurrentEmail.Location = New System.Drawing.Point(88, 8)
        Me.txtCurrentEmail.MaxLength = 255
        Me.txtCurrentEmail.Name = "txtCurrentEmail"
        Me.txtCurrentEmail.Size = New System.Drawing.Size(184, 21)
        Me.txtCurrentEmail.TabIndex = 1
        Me.txtCurrentEmail.Text = ""
        '
        'currentClientRadioButton
        '
        Me.currentClientRadioButton.CausesValidation = False
        Me.currentClientRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.currentClientRadioButton.ForeColor = System.Drawing.Color.Black
        Me.currentClientRadioButton.Location = New System.Drawing.Point(24, 112)
        Me.currentClientRadioButton.Name = "currentClientRadioButton"
        Me.currentClientRadioButton.Size = New System.Drawing.Size(104, 16)
        Me.currentClientRadioButton.TabIndex = 3
        Me.currentClientRadioButton.Text = "&Current Client"
        '
        'newClientRadioButton
        '
        Me.newClientRadioButton.CausesValidation = False
        Me.newClientRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.newClientRadioButton.ForeColor = System.Drawing.Color.Black
        Me.newClientRadioButton.Location = New System.Drawing.Point(24, 32)
        Me.newClientRadioButton.Name = "newClientRadioButton"
        Me.newClientRadioButton.Size = New System.Drawing.Size(104, 16)
        Me.newClientRadioButton.TabIndex = 1
        Me.newClientRadioButton.Text = "&New Client"
        '
        'lblNewEmail
        '
        Me.lblNewEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblNewEmail.ForeColor = System.Drawing.Color.Black
        Me.lblNewEmail.Location = New System.Drawing.Point(8, 8)
        Me.lblNewEmail.Name = "lblNewEmail"
        Me.lblNewEmail.Size = New System.Drawing.Size(72, 16)
        Me.lblNewEmail.TabIndex = 0
        Me.lblNewEmail.Text = "&Email:"
        Me.lblNewEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewEmail
        '
        Me.txtNewEmail.Location = New System.Drawing.Point(88, 8)
        Me.txtNewEmail.MaxLength = 255
        Me.txtNewEmail.Name = "txtNewEmail"
        Me.txtNewEmail.Size = New System.Drawing.Size(184, 21)
        Me.txtNewEmail.TabIndex = 1
        Me.txtNewEmail.Text = ""
        '
        'lblCurrentPassword
        '
        Me.lblCurrentPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCurrentPassword.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentPassword.Location = New System.Drawing.Point(8, 32)
        Me.lblCurrentPassword.Name = "lblCurrentPassword"
        Me.lblCurrentPassword.Size = New System.Drawing.Size(72, 16)
        Me.lblCurrentPassword.TabIndex = 2
        Me.lblCurrentPassword.Text = "&Password:"
        Me.lblCurrentPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCurrentPassword
        '
        Me.txtCurrentPassword.Location = New System.Drawing.Point(88, 32)
        Me.txtCurrentPassword.MaxLength = 50
        Me.txtCurrentPassword.Name = "txtCurrentPassword"
        Me.txtCurrentPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCurrentPassword.Size = New System.Drawing.Size(184, 21)
        Me.txtCurrentPassword.TabIndex = 3
        Me.txtCurrentPassword.Text = ""
        '
        'errErrorProvider
        '
        Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errErrorProvider.ContainerControl = Me
        Me.errErrorProvider.DataMember = ""
        '
        'lnkPassword
        '
        Me.lnkPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkPassword.Location = New System.Drawing.Point(88, 56)
        Me.lnkPassword.Name = "lnkPassword"
        Me.lnkPassword.Size = New System.Drawing.Size(192, 22)
        Me.lnkPassword.TabIndex = 4
        Me.lnkPassword.TabStop = True
        Me.lnkPassword.Text = "Forgotten your password?"
        '
        'newClientPanel
        '
        Me.newClientPanel.Controls.Add(Me.txtNewEmail)
        Me.newClientPanel.Controls.Add(Me.lblNewEmail)
        Me.newClientPanel.Enabled = False
        Me.newClientPanel.Location = New System.Drawing.Point(48, 56)
        Me.newClientPanel.Name = "newClientPanel"
        Me.newClientPanel.Size = New System.Drawing.Size(328, 32)
        Me.newClientPanel.TabIndex = 2
        '
        'currentClientPanel
        '
        Me.currentClientPanel.Controls.Add(Me.lblCurrentPassword)
        Me.currentClientPanel.Controls.Add(Me.lnkPassword)
        Me.currentClientPanel.Controls.Add(Me.lblCurrentEmail)
        Me.currentClientPanel.Controls.Add(Me.txtCurrentEmail)
        Me.currentClientPanel.Controls.Add(Me.txtCurrentPassword)
        Me.currentClientPanel.Enabled = False
        Me.currentClientPanel.Location = New System.Drawing.Point(48, 136)
        Me.currentClientPanel.Name = "currentClientPanel"
        Me.currentClientPanel.Size = New System.Drawing.Size(328, 80)
        Me.currentClientPanel.TabIndex = 4
        '
        'ctl04Client
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.currentClientPanel)
        Me.Controls.Add(Me.newClientPanel)
        Me.Controls.Add(Me.lblHeadding)
        Me.Controls.Add(Me.currentClientRadioButton)
        Me.Controls.Add(Me.newClientRadioButton)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl04Client"
        Me.Size = New System.Drawing.Size(456, 344)
        Me.newClientPanel.ResumeLayout(False)
        Me.currentClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lnkPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents currentClientRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents newClientRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents lblCurrentEmail As System.Windows.Forms.Label
    Friend WithEvents txtCurrentEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblNewEmail As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPassword As System.Windows.Forms.Label
    Friend WithEvents txtCurrentPassword As System.Windows.Forms.TextBox
    Friend WithEvents newClientPanel As System.Windows.Forms.Panel
    Friend WithEvents currentClientPanel As System.Windows.Forms.Panel
    Friend WithEvents lblHeadding As System.Windows.Forms.Label
    Friend WithEvents txtNewEmail As System.Windows.Forms.TextBox

End Class
