<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ctl02Method
    Inherits CYVETO.Framework.Registration.WizardPage

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtRegBox As System.Windows.Forms.TextBox
    Friend WithEvents radRegisterNow As System.Windows.Forms.RadioButton
    Friend WithEvents radRegisterBy As System.Windows.Forms.RadioButton
    Friend WithEvents errErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblheading As System.Windows.Forms.Label
    Friend WithEvents txtPCID As System.Windows.Forms.TextBox
    Friend WithEvents radRegisteredAlready As System.Windows.Forms.RadioButton
    Friend WithEvents lblUnlock As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationID As System.Windows.Forms.Label
    Friend WithEvents tipUnlockID As CYVETO.Framework.WindowsUI.TipLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctl02Method))
        Me.txtRegBox = New System.Windows.Forms.TextBox
        Me.radRegisterNow = New System.Windows.Forms.RadioButton
        Me.radRegisterBy = New System.Windows.Forms.RadioButton
        Me.lblheading = New System.Windows.Forms.Label
        Me.errErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.txtPCID = New System.Windows.Forms.TextBox
        Me.radRegisteredAlready = New System.Windows.Forms.RadioButton
        Me.lblUnlock = New System.Windows.Forms.Label
        Me.lblRegistrationID = New System.Windows.Forms.Label
        Me.tipUnlockID = New CYVETO.Framework.WindowsUI.TipLabel
        Me.SuspendLayout()
        '
        'txtRegBox
        '
        Me.txtRegBox.Enabled = False
        Me.txtRegBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegBox.Location = New System.Drawing.Point(224, 186)
        Me.txtRegBox.MaxLength = 116
        Me.txtRegBox.Name = "txtRegBox"
        Me.txtRegBox.Size = New System.Drawing.Size(96, 21)
        Me.txtRegBox.TabIndex = 4
        Me.txtRegBox.Text = ""
        '
        'radRegisterNow
        '
        Me.radRegisterNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radRegisterNow.ForeColor = System.Drawing.Color.Black
        Me.radRegisterNow.Location = New System.Drawing.Point(36, 128)
        Me.radRegisterNow.Name = "radRegisterNow"
        Me.radRegisterNow.Size = New System.Drawing.Size(340, 32)
        Me.radRegisterNow.TabIndex = 3
        Me.radRegisterNow.Text = "I have an 'CYVETO Registration ID' and wish to register this product (aka Manual Off" & _
        "line Registration)"
        Me.radRegisterNow.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'radRegisterBy
        '
        Me.radRegisterBy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radRegisterBy.ForeColor = System.Drawing.Color.Black
        Me.radRegisterBy.Location = New System.Drawing.Point(36, 48)
        Me.radRegisterBy.Name = "radRegisterBy"
        Me.radRegisterBy.Size = New System.Drawing.Size(412, 16)
        Me.radRegisterBy.TabIndex = 1
        Me.radRegisterBy.Text = "I want to purchase and register this product (aka Automatic Online Registration)" & _
        ""
        '
        'lblheading
        '
        Me.lblheading.BackColor = System.Drawing.Color.White
        Me.lblheading.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblheading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblheading.ForeColor = System.Drawing.Color.Black
        Me.lblheading.Location = New System.Drawing.Point(8, 8)
        Me.lblheading.Name = "lblheading"
        Me.lblheading.Size = New System.Drawing.Size(128, 16)
        Me.lblheading.TabIndex = 0
        Me.lblheading.Text = "Registration Options"
        Me.lblheading.UseMnemonic = False
        '
        'errErrorProvider
        '
        Me.errErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errErrorProvider.ContainerControl = Me
        '
        'txtPCID
        '
        Me.txtPCID.Enabled = False
        Me.txtPCID.Location = New System.Drawing.Point(224, 165)
        Me.txtPCID.Name = "txtPCID"
        Me.txtPCID.ReadOnly = True
        Me.txtPCID.Size = New System.Drawing.Size(96, 21)
        Me.txtPCID.TabIndex = 7
        Me.txtPCID.TabStop = False
        Me.txtPCID.Text = ""
        '
        'radRegisteredAlready
        '
        Me.radRegisteredAlready.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radRegisteredAlready.ForeColor = System.Drawing.Color.Black
        Me.radRegisteredAlready.Location = New System.Drawing.Point(36, 88)
        Me.radRegisteredAlready.Name = "radRegisteredAlready"
        Me.radRegisteredAlready.Size = New System.Drawing.Size(348, 16)
        Me.radRegisteredAlready.TabIndex = 2
        Me.radRegisteredAlready.Text = "I am an existing client or have purchased this product in the past"
        '
        'lblUnlock
        '
        Me.lblUnlock.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblUnlock.Location = New System.Drawing.Point(56, 168)
        Me.lblUnlock.Name = "lblUnlock"
        Me.lblUnlock.Size = New System.Drawing.Size(72, 16)
        Me.lblUnlock.TabIndex = 6
        Me.lblUnlock.Text = "My Unlock ID:"
        Me.lblUnlock.UseMnemonic = False
        '
        'lblRegistrationID
        '
        Me.lblRegistrationID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRegistrationID.Location = New System.Drawing.Point(56, 188)
        Me.lblRegistrationID.Name = "lblRegistrationID"
        Me.lblRegistrationID.Size = New System.Drawing.Size(160, 16)
        Me.lblRegistrationID.TabIndex = 8
        Me.lblRegistrationID.Text = "The Registration ID from CYVETO is:"
        Me.lblRegistrationID.UseMnemonic = False
        '
        'tipUnlockID
        '
        Me.tipUnlockID.Image = CType(resources.GetObject("tipUnlockID.Image"), System.Drawing.Image)
        Me.tipUnlockID.Location = New System.Drawing.Point(318, 164)
        Me.tipUnlockID.Name = "tipUnlockID"
        Me.tipUnlockID.Size = New System.Drawing.Size(23, 22)
        Me.tipUnlockID.TabIndex = 105
        Me.tipUnlockID.Tip = "If you do not have access to the Internet then you need to register this product m" & _
        "anually." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The Unlock ID is a" & _
        " key specific to your PC (it comes from your system hardware)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "After purcha" & _
        "sing using this method you will receive an email from CYVETO with your ""Registratio" & _
        "n ID"""
        '
        'ctl02Method
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtPCID)
        Me.Controls.Add(Me.tipUnlockID)
        Me.Controls.Add(Me.lblRegistrationID)
        Me.Controls.Add(Me.lblUnlock)
        Me.Controls.Add(Me.lblheading)
        Me.Controls.Add(Me.txtRegBox)
        Me.Controls.Add(Me.radRegisterBy)
        Me.Controls.Add(Me.radRegisteredAlready)
        Me.Controls.Add(Me.radRegisterNow)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl02Method"
        Me.Size = New System.Drawing.Size(456, 344)
        Me.ResumeLayout(False)

    End Sub

End Class
