<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl09Working
    Inherits WizardPage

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
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtReceipt As System.Windows.Forms.TextBox
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWebOrderSent As System.Windows.Forms.TextBox
    Friend WithEvents txtWebDescription As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctl09Working))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.txtReceipt = New System.Windows.Forms.TextBox
        Me.txtWebOrderSent = New System.Windows.Forms.TextBox
        Me.txtWebDescription = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'txtReceipt
        '
        Me.txtReceipt.BackColor = System.Drawing.Color.White
        Me.txtReceipt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtReceipt.Location = New System.Drawing.Point(80, 112)
        Me.txtReceipt.Multiline = True
        Me.txtReceipt.Name = "txtReceipt"
        Me.txtReceipt.ReadOnly = True
        Me.txtReceipt.Size = New System.Drawing.Size(288, 112)
        Me.txtReceipt.TabIndex = 5
        Me.txtReceipt.Text = ""
        '
        'txtWebOrderSent
        '
        Me.txtWebOrderSent.AcceptsReturn = True
        Me.txtWebOrderSent.BackColor = System.Drawing.Color.White
        Me.txtWebOrderSent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWebOrderSent.Location = New System.Drawing.Point(80, 16)
        Me.txtWebOrderSent.Multiline = True
        Me.txtWebOrderSent.Name = "txtWebOrderSent"
        Me.txtWebOrderSent.ReadOnly = True
        Me.txtWebOrderSent.Size = New System.Drawing.Size(360, 88)
        Me.txtWebOrderSent.TabIndex = 6
        Me.txtWebOrderSent.Text = "Your order has been submitted and your email has been sent. Check your inbox (rem" & _
            "ember to also check your Junk mail folder)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Once payment" & _
            " is confirmed, you will receive an email with registration instructions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtWebDescription
        '
        Me.txtWebDescription.AcceptsReturn = True
        Me.txtWebDescription.BackColor = System.Drawing.Color.Yellow
        Me.txtWebDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWebDescription.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebDescription.Location = New System.Drawing.Point(8, 240)
        Me.txtWebDescription.Multiline = True
        Me.txtWebDescription.Name = "txtWebDescription"
        Me.txtWebDescription.ReadOnly = True
        Me.txtWebDescription.Size = New System.Drawing.Size(448, 96)
        Me.txtWebDescription.TabIndex = 7
        Me.txtWebDescription.Text = "When the register by web method is chosen then the information will be sent to th" & _
            "e web service.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The web service will then connect to a E-Commerce server from" & _
            " ANZ Bank.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The ANZ bank will then validate and withdraw funds from the collecte" & _
            "d credit card details fields.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Then return a message to say if it was accepeted " & _
            "or rejected back to the web service.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If it is accepted it will generate a unloc" & _
            "k key and display it on the screen.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A ""Activate"" button will be shown at the bott" & _
            "om and they will just simply need to press activate and it will read the text fie" & _
            "ld containing the registration key and register the product also via the web ser" & _
            "vice passing the reg key and other client details to be stored in the CYVETO clients database"
        Me.txtWebDescription.Visible = False
        '
        'ctl09Working
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtReceipt)
        Me.Controls.Add(Me.txtWebDescription)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtWebOrderSent)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl09Working"
        Me.Size = New System.Drawing.Size(456, 344)
        Me.ResumeLayout(False)

    End Sub

End Class
