Partial Class WizardForm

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

    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents lklPrivacy As System.Windows.Forms.LinkLabel
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents sidePanel As System.Windows.Forms.Panel
    Friend WithEvents pagePanel As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.LinkLabel
    Friend WithEvents lblUnregester As System.Windows.Forms.LinkLabel
    Friend WithEvents picBackground As System.Windows.Forms.PictureBox
    Friend WithEvents TimeTakenStatusBar As System.Windows.Forms.StatusBar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizardForm))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnAccept = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lklPrivacy = New System.Windows.Forms.LinkLabel
        Me.btnFinish = New System.Windows.Forms.Button
        Me.sidePanel = New System.Windows.Forms.Panel
        Me.lblVersion = New System.Windows.Forms.LinkLabel
        Me.lblUnregester = New System.Windows.Forms.LinkLabel
        Me.pagePanel = New System.Windows.Forms.Panel
        Me.picBackground = New System.Windows.Forms.PictureBox
        Me.TimeTakenStatusBar = New System.Windows.Forms.StatusBar
        Me.sidePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(51, Byte), CType(102, Byte))
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(600, 80)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'btnAccept
        '
        Me.btnAccept.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(496, 450)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(88, 23)
        Me.btnAccept.TabIndex = 5
        Me.btnAccept.Text = "&Register Later"
        Me.btnAccept.Visible = False
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(352, 450)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "&Next"
        '
        'btnPrevious
        '
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrevious.Location = New System.Drawing.Point(272, 450)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.TabIndex = 3
        Me.btnPrevious.Text = "&Back"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(512, 450)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'lklPrivacy
        '
        Me.lklPrivacy.BackColor = System.Drawing.Color.Transparent
        Me.lklPrivacy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lklPrivacy.Location = New System.Drawing.Point(6, 348)
        Me.lklPrivacy.Name = "lklPrivacy"
        Me.lklPrivacy.Size = New System.Drawing.Size(88, 16)
        Me.lklPrivacy.TabIndex = 2
        Me.lklPrivacy.TabStop = True
        Me.lklPrivacy.Text = "Privacy Policy"
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFinish.Location = New System.Drawing.Point(432, 450)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.TabIndex = 10
        Me.btnFinish.Text = "&Finish"
        '
        'sidePanel
        '
        Me.sidePanel.BackgroundImage = CType(resources.GetObject("sidePanel.BackgroundImage"), System.Drawing.Image)
        Me.sidePanel.Controls.Add(Me.lblVersion)
        Me.sidePanel.Controls.Add(Me.lklPrivacy)
        Me.sidePanel.Controls.Add(Me.lblUnregester)
        Me.sidePanel.Location = New System.Drawing.Point(0, 80)
        Me.sidePanel.Name = "sidePanel"
        Me.sidePanel.Size = New System.Drawing.Size(120, 416)
        Me.sidePanel.TabIndex = 11
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.DisabledLinkColor = System.Drawing.Color.Black
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.LinkArea = New System.Windows.Forms.LinkArea(30, 15)
        Me.lblVersion.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblVersion.LinkColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(6, 366)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(144, 26)
        Me.lblVersion.TabIndex = 12
        Me.lblVersion.Text = "Powered by:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CYVETO Registration "
        Me.lblVersion.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lblUnregester
        '
        Me.lblUnregester.BackColor = System.Drawing.Color.Transparent
        Me.lblUnregester.DisabledLinkColor = System.Drawing.Color.Black
        Me.lblUnregester.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblUnregester.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnregester.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.lblUnregester.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblUnregester.LinkColor = System.Drawing.Color.Black
        Me.lblUnregester.Location = New System.Drawing.Point(104, 8)
        Me.lblUnregester.Name = "lblUnregester"
        Me.lblUnregester.Size = New System.Drawing.Size(8, 8)
        Me.lblUnregester.TabIndex = 13
        Me.lblUnregester.VisitedLinkColor = System.Drawing.Color.Black
        '
        'pagePanel
        '
        Me.pagePanel.Location = New System.Drawing.Point(128, 96)
        Me.pagePanel.Name = "pagePanel"
        Me.pagePanel.Size = New System.Drawing.Size(456, 344)
        Me.pagePanel.TabIndex = 12
        '
        'picBackground
        '
        Me.picBackground.BackgroundImage = CType(resources.GetObject("picBackground.BackgroundImage"), System.Drawing.Image)
        Me.picBackground.Location = New System.Drawing.Point(120, 80)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(480, 400)
        Me.picBackground.TabIndex = 13
        Me.picBackground.TabStop = False
        '
        'TimeTakenStatusBar
        '
        Me.TimeTakenStatusBar.Location = New System.Drawing.Point(0, 478)
        Me.TimeTakenStatusBar.Name = "TimeTakenStatusBar"
        Me.TimeTakenStatusBar.Size = New System.Drawing.Size(600, 22)
        Me.TimeTakenStatusBar.SizingGrip = False
        Me.TimeTakenStatusBar.TabIndex = 14
        '
        'WizardForm
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(600, 500)
        Me.Controls.Add(Me.TimeTakenStatusBar)
        Me.Controls.Add(Me.pagePanel)
        Me.Controls.Add(Me.sidePanel)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.picBackground)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizardForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CYVETO Registration Wizard"
        Me.sidePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
