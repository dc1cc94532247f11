Partial Class ctl03Connection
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
  Friend WithEvents picAlert As System.Windows.Forms.PictureBox
  Friend WithEvents lnkInternetRequiredMessage As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkInternetRequiredMessage2 As System.Windows.Forms.LinkLabel
  Friend WithEvents lblInternetRequiredMessage As System.Windows.Forms.Label

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctl03Connection))
    Me.picAlert = New System.Windows.Forms.PictureBox
    Me.lblInternetRequiredMessage = New System.Windows.Forms.Label
    Me.lnkInternetRequiredMessage = New System.Windows.Forms.LinkLabel
    Me.lnkInternetRequiredMessage2 = New System.Windows.Forms.LinkLabel
    CType(Me.picAlert, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'picAlert
    '
    Me.picAlert.Image = CType(resources.GetObject("picAlert.Image"), System.Drawing.Image)
    Me.picAlert.Location = New System.Drawing.Point(16, 128)
    Me.picAlert.Name = "picAlert"
    Me.picAlert.Size = New System.Drawing.Size(48, 48)
    Me.picAlert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picAlert.TabIndex = 2
    Me.picAlert.TabStop = False
    '
    'lblInternetRequiredMessage
    '
    Me.lblInternetRequiredMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.lblInternetRequiredMessage.ForeColor = System.Drawing.Color.Black
    Me.lblInternetRequiredMessage.Location = New System.Drawing.Point(70, 248)
    Me.lblInternetRequiredMessage.Name = "lblInternetRequiredMessage"
    Me.lblInternetRequiredMessage.Size = New System.Drawing.Size(376, 120)
    Me.lblInternetRequiredMessage.TabIndex = 0
    Me.lblInternetRequiredMessage.Text = resources.GetString("lblInternetRequiredMessage.Text")
    Me.lblInternetRequiredMessage.Visible = False
    '
    'lnkInternetRequiredMessage
    '
    Me.lnkInternetRequiredMessage.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
    Me.lnkInternetRequiredMessage.Location = New System.Drawing.Point(70, 129)
    Me.lnkInternetRequiredMessage.Name = "lnkInternetRequiredMessage"
    Me.lnkInternetRequiredMessage.Size = New System.Drawing.Size(376, 53)
    Me.lnkInternetRequiredMessage.TabIndex = 3
    Me.lnkInternetRequiredMessage.Text = resources.GetString("lnkInternetRequiredMessage.Text")
    '
    'lnkInternetRequiredMessage2
    '
    Me.lnkInternetRequiredMessage2.Location = New System.Drawing.Point(70, 185)
    Me.lnkInternetRequiredMessage2.Name = "lnkInternetRequiredMessage2"
    Me.lnkInternetRequiredMessage2.Size = New System.Drawing.Size(376, 29)
    Me.lnkInternetRequiredMessage2.TabIndex = 4
    Me.lnkInternetRequiredMessage2.TabStop = True
    Me.lnkInternetRequiredMessage2.Text = "  "
    '
    'ctl03Connection
    '
    Me.BackColor = System.Drawing.Color.White
    Me.Controls.Add(Me.lnkInternetRequiredMessage2)
    Me.Controls.Add(Me.lnkInternetRequiredMessage)
    Me.Controls.Add(Me.lblInternetRequiredMessage)
    Me.Controls.Add(Me.picAlert)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Name = "ctl03Connection"
    Me.Size = New System.Drawing.Size(472, 368)
    CType(Me.picAlert, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
