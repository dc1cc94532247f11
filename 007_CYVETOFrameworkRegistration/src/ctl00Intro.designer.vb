Partial Class ctl00Intro
    Inherits CYVETO.Framework.Registration.WizardPage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    Friend WithEvents lblRemaining As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlEval As System.Windows.Forms.Panel
    Friend WithEvents pnlRegister As System.Windows.Forms.Panel
    Friend WithEvents picRegister1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblRegister2 As System.Windows.Forms.Label
    Friend WithEvents lblRegister3 As System.Windows.Forms.Label
    Friend WithEvents lblEval3 As System.Windows.Forms.Label
    Friend WithEvents lblEval2 As System.Windows.Forms.Label
    Friend WithEvents picEval1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlQuit As System.Windows.Forms.Panel
    Friend WithEvents lblQuit3 As System.Windows.Forms.Label
    Friend WithEvents lblQuit2 As System.Windows.Forms.Label
    Friend WithEvents picQuit1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblProdName As System.Windows.Forms.Label
    Friend WithEvents lblThankYou As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctl00Intro))
        Me.lblRemaining = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picRegister1 = New System.Windows.Forms.PictureBox
        Me.lblRegister2 = New System.Windows.Forms.Label
        Me.lblRegister3 = New System.Windows.Forms.Label
        Me.lblEval3 = New System.Windows.Forms.Label
        Me.lblEval2 = New System.Windows.Forms.Label
        Me.picEval1 = New System.Windows.Forms.PictureBox
        Me.pnlEval = New System.Windows.Forms.Panel
        Me.pnlRegister = New System.Windows.Forms.Panel
        Me.pnlQuit = New System.Windows.Forms.Panel
        Me.lblQuit3 = New System.Windows.Forms.Label
        Me.lblQuit2 = New System.Windows.Forms.Label
        Me.picQuit1 = New System.Windows.Forms.PictureBox
        Me.lblProdName = New System.Windows.Forms.Label
        Me.lblThankYou = New System.Windows.Forms.Label
        Me.pnlEval.SuspendLayout()
        Me.pnlRegister.SuspendLayout()
        Me.pnlQuit.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRemaining
        '
        Me.lblRemaining.BackColor = System.Drawing.Color.White
        Me.lblRemaining.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRemaining.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemaining.ForeColor = System.Drawing.Color.Black
        Me.lblRemaining.Location = New System.Drawing.Point(72, 32)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(376, 27)
        Me.lblRemaining.TabIndex = 0
        Me.lblRemaining.Text = "xx uses remaining"
        Me.lblRemaining.UseMnemonic = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(440, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'picRegister1
        '
        Me.picRegister1.Image = CType(resources.GetObject("picRegister1.Image"), System.Drawing.Image)
        Me.picRegister1.Location = New System.Drawing.Point(8, 8)
        Me.picRegister1.Name = "picRegister1"
        Me.picRegister1.Size = New System.Drawing.Size(16, 16)
        Me.picRegister1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRegister1.TabIndex = 9
        Me.picRegister1.TabStop = False
        '
        'lblRegister2
        '
        Me.lblRegister2.BackColor = System.Drawing.Color.Transparent
        Me.lblRegister2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegister2.ForeColor = System.Drawing.Color.Black
        Me.lblRegister2.Location = New System.Drawing.Point(32, 8)
        Me.lblRegister2.Name = "lblRegister2"
        Me.lblRegister2.Size = New System.Drawing.Size(88, 16)
        Me.lblRegister2.TabIndex = 3
        Me.lblRegister2.Text = "Register Now"
        '
        'lblRegister3
        '
        Me.lblRegister3.BackColor = System.Drawing.Color.Transparent
        Me.lblRegister3.ForeColor = System.Drawing.Color.Black
        Me.lblRegister3.Location = New System.Drawing.Point(32, 32)
        Me.lblRegister3.Name = "lblRegister3"
        Me.lblRegister3.Size = New System.Drawing.Size(160, 16)
        Me.lblRegister3.TabIndex = 4
        Me.lblRegister3.Text = "Registration is fast and secure."
        Me.lblRegister3.UseMnemonic = False
        '
        'lblEval3
        '
        Me.lblEval3.BackColor = System.Drawing.Color.Transparent
        Me.lblEval3.ForeColor = System.Drawing.Color.Black
        Me.lblEval3.Location = New System.Drawing.Point(32, 32)
        Me.lblEval3.Name = "lblEval3"
        Me.lblEval3.Size = New System.Drawing.Size(392, 32)
        Me.lblEval3.TabIndex = 7
        Me.lblEval3.Text = "If you have not yet decided whether to purchase our product, you may continue you" & _
        "r review by choosing this option."
        Me.lblEval3.UseMnemonic = False
        '
        'lblEval2
        '
        Me.lblEval2.BackColor = System.Drawing.Color.Transparent
        Me.lblEval2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEval2.ForeColor = System.Drawing.Color.Black
        Me.lblEval2.Location = New System.Drawing.Point(32, 8)
        Me.lblEval2.Name = "lblEval2"
        Me.lblEval2.Size = New System.Drawing.Size(128, 16)
        Me.lblEval2.TabIndex = 6
        Me.lblEval2.Text = "Continue Evaluation"
        '
        'picEval1
        '
        Me.picEval1.Image = CType(resources.GetObject("picEval1.Image"), System.Drawing.Image)
        Me.picEval1.Location = New System.Drawing.Point(8, 8)
        Me.picEval1.Name = "picEval1"
        Me.picEval1.Size = New System.Drawing.Size(16, 16)
        Me.picEval1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEval1.TabIndex = 9
        Me.picEval1.TabStop = False
        '
        'pnlEval
        '
        Me.pnlEval.BackColor = System.Drawing.Color.Transparent
        Me.pnlEval.Controls.Add(Me.lblEval3)
        Me.pnlEval.Controls.Add(Me.picEval1)
        Me.pnlEval.Controls.Add(Me.lblEval2)
        Me.pnlEval.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlEval.Location = New System.Drawing.Point(8, 168)
        Me.pnlEval.Name = "pnlEval"
        Me.pnlEval.Size = New System.Drawing.Size(440, 70)
        Me.pnlEval.TabIndex = 5
        Me.pnlEval.Tag = "lblEval2"
        '
        'pnlRegister
        '
        Me.pnlRegister.BackColor = System.Drawing.Color.Transparent
        Me.pnlRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRegister.Controls.Add(Me.lblRegister3)
        Me.pnlRegister.Controls.Add(Me.lblRegister2)
        Me.pnlRegister.Controls.Add(Me.picRegister1)
        Me.pnlRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlRegister.Location = New System.Drawing.Point(8, 104)
        Me.pnlRegister.Name = "pnlRegister"
        Me.pnlRegister.Size = New System.Drawing.Size(440, 56)
        Me.pnlRegister.TabIndex = 2
        Me.pnlRegister.Tag = "lblRegister2"
        '
        'pnlQuit
        '
        Me.pnlQuit.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuit.Controls.Add(Me.lblQuit3)
        Me.pnlQuit.Controls.Add(Me.lblQuit2)
        Me.pnlQuit.Controls.Add(Me.picQuit1)
        Me.pnlQuit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlQuit.Location = New System.Drawing.Point(8, 246)
        Me.pnlQuit.Name = "pnlQuit"
        Me.pnlQuit.Size = New System.Drawing.Size(440, 56)
        Me.pnlQuit.TabIndex = 8
        Me.pnlQuit.Tag = "lblQuit2"
        '
        'lblQuit3
        '
        Me.lblQuit3.AutoSize = True
        Me.lblQuit3.BackColor = System.Drawing.Color.Transparent
        Me.lblQuit3.ForeColor = System.Drawing.Color.Black
        Me.lblQuit3.Location = New System.Drawing.Point(32, 32)
        Me.lblQuit3.Name = "lblQuit3"
        Me.lblQuit3.Size = New System.Drawing.Size(91, 17)
        Me.lblQuit3.TabIndex = 10
        Me.lblQuit3.Text = "Exit the program."
        Me.lblQuit3.UseMnemonic = False
        '
        'lblQuit2
        '
        Me.lblQuit2.BackColor = System.Drawing.Color.Transparent
        Me.lblQuit2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuit2.ForeColor = System.Drawing.Color.Black
        Me.lblQuit2.Location = New System.Drawing.Point(32, 8)
        Me.lblQuit2.Name = "lblQuit2"
        Me.lblQuit2.Size = New System.Drawing.Size(40, 16)
        Me.lblQuit2.TabIndex = 9
        Me.lblQuit2.Text = "Quit"
        '
        'picQuit1
        '
        Me.picQuit1.Image = CType(resources.GetObject("picQuit1.Image"), System.Drawing.Image)
        Me.picQuit1.Location = New System.Drawing.Point(8, 8)
        Me.picQuit1.Name = "picQuit1"
        Me.picQuit1.Size = New System.Drawing.Size(14, 14)
        Me.picQuit1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picQuit1.TabIndex = 9
        Me.picQuit1.TabStop = False
        '
        'lblProdName
        '
        Me.lblProdName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdName.ForeColor = System.Drawing.Color.Red
        Me.lblProdName.Location = New System.Drawing.Point(115, 80)
        Me.lblProdName.Name = "lblProdName"
        Me.lblProdName.Size = New System.Drawing.Size(328, 16)
        Me.lblProdName.TabIndex = 2
        Me.lblProdName.Text = "CYVETO Backscratcher PRO!"
        Me.lblProdName.UseMnemonic = False
        '
        'lblThankYou
        '
        Me.lblThankYou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblThankYou.ForeColor = System.Drawing.Color.Black
        Me.lblThankYou.Location = New System.Drawing.Point(16, 80)
        Me.lblThankYou.Name = "lblThankYou"
        Me.lblThankYou.Size = New System.Drawing.Size(144, 16)
        Me.lblThankYou.TabIndex = 1
        Me.lblThankYou.Text = "Thank you for using"
        Me.lblThankYou.UseMnemonic = False
        '
        'ctl00Intro
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblProdName)
        Me.Controls.Add(Me.pnlQuit)
        Me.Controls.Add(Me.pnlRegister)
        Me.Controls.Add(Me.pnlEval)
        Me.Controls.Add(Me.lblRemaining)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblThankYou)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl00Intro"
        Me.Size = New System.Drawing.Size(472, 368)
        Me.pnlEval.ResumeLayout(False)
        Me.pnlRegister.ResumeLayout(False)
        Me.pnlQuit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
