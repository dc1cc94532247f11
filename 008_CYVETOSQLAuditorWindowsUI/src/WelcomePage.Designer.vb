Partial Class WelcomePage
    Inherits CYVETO.SQLAuditor.WindowsUI.TitleWizardPage

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblWizardName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkMore As System.Windows.Forms.LinkLabel
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WelcomePage))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblWizardName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkMore = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 100)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(640, 316)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'lblWizardName
        '
        Me.lblWizardName.BackColor = System.Drawing.SystemColors.Window
        Me.lblWizardName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWizardName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWizardName.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblWizardName.Location = New System.Drawing.Point(296, 132)
        Me.lblWizardName.Name = "lblWizardName"
        Me.lblWizardName.Size = New System.Drawing.Size(304, 47)
        Me.lblWizardName.TabIndex = 15
        Me.lblWizardName.Text = "This is FxCop for your SQL database - Keep your SQL Server database free from des" & _
            "ign flaws with CYVETO SQL Auditor - The best SQL database optimization tool!"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(292, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 68)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lnkMore
        '
        Me.lnkMore.AutoSize = True
        Me.lnkMore.BackColor = System.Drawing.Color.White
        Me.lnkMore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMore.Location = New System.Drawing.Point(292, 256)
        Me.lnkMore.Name = "lnkMore"
        Me.lnkMore.Size = New System.Drawing.Size(31, 13)
        Me.lnkMore.TabIndex = 21
        Me.lnkMore.TabStop = True
        Me.lnkMore.Text = "more"
        '
        'WelcomePage
        '
        Me.Controls.Add(Me.lnkMore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblWizardName)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "WelcomePage"
        Me.Size = New System.Drawing.Size(640, 416)
        Me.Controls.SetChildIndex(Me.PictureBox2, 0)
        Me.Controls.SetChildIndex(Me.lblWizardName, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.lnkMore, 0)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
