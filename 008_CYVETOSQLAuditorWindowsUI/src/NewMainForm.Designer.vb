Partial Class NewMainForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Protected WithEvents ImageList1 As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewMainForm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'fileMenuItem
        '
        Me.menuFuncProvider.SetMenuFunction(Me.fileMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        '
        'helpMenuItem
        '
        Me.menuFuncProvider.SetMenuFunction(Me.helpMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.helpMenuItem.MergeType = System.Windows.Forms.MenuMerge.Replace
        '
        'bottomPanel
        '
        Me.bottomPanel.Size = New System.Drawing.Size(642, 48)
        '
        'ctlStatusBar
        '
        Me.ctlStatusBar.Location = New System.Drawing.Point(0, 465)
        Me.ctlStatusBar.Size = New System.Drawing.Size(642, 24)
        Me.ctlStatusBar.Visible = True
        '
        'toolsMenuItem
        '
        Me.menuFuncProvider.SetMenuFunction(Me.toolsMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.menuFuncProvider.GenerateDefaultToolMenu = False
        '
        'versionStatusCtrl
        '
        Me.versionStatusCtrl.ProductDownloadID = "SA"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "IconViewLastReport.png")
        Me.ImageList1.Images.SetKeyName(1, "Icon_IE_16.png")
        Me.ImageList1.Images.SetKeyName(2, "Icon_Relationship3.png")
        Me.ImageList1.Images.SetKeyName(3, "Icon_PrimaryKey3.png")
        Me.ImageList1.Images.SetKeyName(4, "Icon_ClusteredIndex.png")
        Me.ImageList1.Images.SetKeyName(5, "Icon_Timestamp.png")
        Me.ImageList1.Images.SetKeyName(6, "Icon_LastModify.png")
        Me.ImageList1.Images.SetKeyName(7, "Icon_ValidateForeignKeyColumn.png")
        Me.ImageList1.Images.SetKeyName(8, "Icon_Options.png")
        Me.ImageList1.Images.SetKeyName(9, "Icon_ProcessAll.png")
        Me.ImageList1.Images.SetKeyName(10, "IconReport.png")
        Me.ImageList1.Images.SetKeyName(11, "UserGuide.png")
        Me.ImageList1.Images.SetKeyName(12, "Knowledgebase.png")
        Me.ImageList1.Images.SetKeyName(13, "MakeASuggestion.png")
        Me.ImageList1.Images.SetKeyName(14, "ReportABug.png")
        Me.ImageList1.Images.SetKeyName(15, "CYVETOLogo.png")
        Me.ImageList1.Images.SetKeyName(16, "NUnit.png")
        Me.ImageList1.Images.SetKeyName(17, "Icon_About.png")
        Me.ImageList1.Images.SetKeyName(18, "Icon_Close.png")
        Me.ImageList1.Images.SetKeyName(19, "Icon_OnlineUserGuide.png")
        Me.ImageList1.Images.SetKeyName(20, "Icon_KnowledgeBase.png")
        Me.ImageList1.Images.SetKeyName(21, "Icon_Suggestion.png")
        Me.ImageList1.Images.SetKeyName(22, "Icon_ReportABug.png")
        Me.ImageList1.Images.SetKeyName(23, "Icon_UnitTests.png")
        Me.ImageList1.Images.SetKeyName(24, "Icon_Relationship.png")
        Me.ImageList1.Images.SetKeyName(25, "Icon_PrimaryKey.png")
        Me.ImageList1.Images.SetKeyName(26, "Icon_Relationship2.png")
        Me.ImageList1.Images.SetKeyName(27, "Icon_PrimaryKey2.png")
        Me.ImageList1.Images.SetKeyName(28, "Icon_CheckForUpdate.png")
        Me.ImageList1.Images.SetKeyName(29, "Cyveto.ico")
        Me.ImageList1.Images.SetKeyName(30, "CYVETOLogo2.png")
        '
        'NewMainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(642, 489)
        Me.FooterButtonsRightBlankSpace = 14
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.FormMenuStyle = CYVETO.Framework.WindowsUI.WizardForms.WizardForm.MenuStyle.Customized
        Me.MainMenuStrip = Me.menuStrip1
        Me.Menu = Nothing
        Me.MinimumSize = New System.Drawing.Size(648, 515)
        Me.Name = "NewMainForm"
        Me.SmallFooterLogoVisible = True
        Me.VersionPanelVisible = True
        Me.bottomPanel.ResumeLayout(False)
        Me.bottomPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Me.FormMenuStyle = CYVETO.Framework.WindowsUI.WizardForms.WizardForm.MenuStyle.Customized
        Me.menuStrip1.Visible = True

    End Sub

End Class
