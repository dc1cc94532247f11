Partial Class TaskForm
    Inherits NewMainForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnQueryAnalyzer As System.Windows.Forms.Button
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnQueryAnalyzer = New System.Windows.Forms.Button
        Me.bottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuFuncProvider
        '
        Me.menuFuncProvider.SetMenuFunction(Me.mFileViewLastReport, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.menuFuncProvider.SetMenuFunction(Me.mWizard, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardRelationShips.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardRelationShips, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardPrimaryKey.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardPrimaryKey, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardClusteredIndex.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardClusteredIndex, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardTimestamp.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardTimestamp, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardLastModified.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardLastModified, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.mWizardValidateForeignKeyColumns.Enabled = False
        Me.menuFuncProvider.SetMenuFunction(Me.mWizardValidateForeignKeyColumns, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.menuFuncProvider.SetMenuFunction(Me.mLink, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.menuFuncProvider.SetMenuFunction(Me.fileMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        Me.menuFuncProvider.SetMenuFunction(Me.helpMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        '
        'bottomPanel
        '
        Me.bottomPanel.Controls.Add(Me.btnQueryAnalyzer)
        Me.bottomPanel.Controls.Add(Me.btnCopy)
        Me.bottomPanel.Location = New System.Drawing.Point(0, 433)
        Me.bottomPanel.Controls.SetChildIndex(Me.versionStatusCtrl, 0)
        Me.bottomPanel.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.bottomPanel.Controls.SetChildIndex(Me.btnQueryAnalyzer, 0)
        '
        'ctlStatusBar
        '
        Me.ctlStatusBar.Location = New System.Drawing.Point(0, 481)
        '
        'toolsMenuItem
        '
        Me.menuFuncProvider.SetMenuFunction(Me.toolsMenuItem, CYVETO.Framework.WindowsUI.MenuFunctions.None)
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopy.Location = New System.Drawing.Point(24, 13)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(75, 23)
        Me.btnCopy.TabIndex = 7
        Me.btnCopy.Text = "&Copy"
        Me.btnCopy.UseVisualStyleBackColor = False
        Me.btnCopy.Visible = False

        '
        'btnQueryAnalyzer
        '
        Me.btnQueryAnalyzer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnQueryAnalyzer.BackColor = System.Drawing.SystemColors.Control
        Me.btnQueryAnalyzer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnQueryAnalyzer.Location = New System.Drawing.Point(104, 13)
        Me.btnQueryAnalyzer.Name = "btnQueryAnalyzer"
        Me.btnQueryAnalyzer.Size = New System.Drawing.Size(120, 23)
        Me.btnQueryAnalyzer.TabIndex = 7
        Me.btnQueryAnalyzer.Text = "&Query Analyzer..."
        Me.btnQueryAnalyzer.UseVisualStyleBackColor = False
        Me.btnQueryAnalyzer.Visible = False
        '
        'TaskForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(642, 505)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(648, 539)
        Me.Name = "TaskForm"
        Me.VersionPanelVisible = True

        Me.bottomPanel.ResumeLayout(False)
        Me.bottomPanel.PerformLayout()

        Me.ResumeLayout(False)

    End Sub

End Class
