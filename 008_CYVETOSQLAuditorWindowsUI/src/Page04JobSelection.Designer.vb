Partial Class Page04JobSelection
    Inherits MainContentWizardPage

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents trvWizards As System.Windows.Forms.TreeView
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lblDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NewImageList1 As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page04JobSelection))
        Me.trvWizards = New System.Windows.Forms.TreeView
        Me.NewImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grpDescription = New System.Windows.Forms.GroupBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDetails = New System.Windows.Forms.LinkLabel
        Me.Button1 = New System.Windows.Forms.Button
        Me.grpDescription.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvWizards
        '
        Me.trvWizards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvWizards.ImageIndex = 0
        Me.trvWizards.ImageList = Me.NewImageList1
        Me.trvWizards.Location = New System.Drawing.Point(24, 124)
        Me.trvWizards.Name = "trvWizards"
        Me.trvWizards.SelectedImageIndex = 0
        Me.trvWizards.Size = New System.Drawing.Size(593, 190)
        Me.trvWizards.TabIndex = 1
        '
        'NewImageList1
        '
        Me.NewImageList1.ImageStream = CType(resources.GetObject("NewImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.NewImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.NewImageList1.Images.SetKeyName(0, "")
        Me.NewImageList1.Images.SetKeyName(1, "")
        Me.NewImageList1.Images.SetKeyName(2, "")
        Me.NewImageList1.Images.SetKeyName(3, "")
        Me.NewImageList1.Images.SetKeyName(4, "")
        Me.NewImageList1.Images.SetKeyName(5, "")
        Me.NewImageList1.Images.SetKeyName(6, "")
        Me.NewImageList1.Images.SetKeyName(7, "")
        Me.NewImageList1.Images.SetKeyName(8, "")
        Me.NewImageList1.Images.SetKeyName(9, "")
        Me.NewImageList1.Images.SetKeyName(10, "")
        Me.NewImageList1.Images.SetKeyName(11, "")
        Me.NewImageList1.Images.SetKeyName(12, "")
        Me.NewImageList1.Images.SetKeyName(13, "")
        '
        'grpDescription
        '
        Me.grpDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDescription.Controls.Add(Me.lblDescription)
        Me.grpDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDescription.Location = New System.Drawing.Point(24, 322)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(592, 68)
        Me.grpDescription.TabIndex = 16
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Description"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDescription.Location = New System.Drawing.Point(8, 24)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(580, 40)
        Me.lblDescription.TabIndex = 20
        Me.lblDescription.Text = "Description"
        '
        'lblDetails
        '
        Me.lblDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetails.Location = New System.Drawing.Point(24, 394)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(592, 16)
        Me.lblDetails.TabIndex = 19
        Me.lblDetails.TabStop = True
        Me.lblDetails.Text = "description"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(542, 124)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "&Execute"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Page04JobSelection
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.grpDescription)
        Me.Controls.Add(Me.trvWizards)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Page04JobSelection"
        Me.grpDescription.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
