Partial Class ctl12AutoRegMessage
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

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents picAlert As System.Windows.Forms.PictureBox

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctl12AutoRegMessage))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.picAlert = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(72, 64)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(328, 248)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "Message"
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.White
        Me.lblHeading.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.Black
        Me.lblHeading.Location = New System.Drawing.Point(72, 32)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(376, 16)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Heading"
        '
        'picAlert
        '
        Me.picAlert.Image = CType(resources.GetObject("picAlert.Image"), System.Drawing.Image)
        Me.picAlert.Location = New System.Drawing.Point(16, 32)
        Me.picAlert.Name = "picAlert"
        Me.picAlert.Size = New System.Drawing.Size(48, 48)
        Me.picAlert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAlert.TabIndex = 73
        Me.picAlert.TabStop = False
        '
        'ctl12AutoRegMessage
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picAlert)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.lblMessage)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl12AutoRegMessage"
        Me.Size = New System.Drawing.Size(456, 344)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
