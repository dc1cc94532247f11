Partial Class TitleWizardPage
    Inherits FuelAdvance.Components.Windows.Wizards.WizardPage

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblBigTitle As System.Windows.Forms.Label
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblBigTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblBigTitle
        '
        Me.lblBigTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBigTitle.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBigTitle.Location = New System.Drawing.Point(292, 24)
        Me.lblBigTitle.Name = "lblBigTitle"
        Me.lblBigTitle.Size = New System.Drawing.Size(204, 64)
        Me.lblBigTitle.TabIndex = 0
        Me.lblBigTitle.Text = "Welcome to CYVETO"
        '
        'TitleWizardPage
        '
        Me.Controls.Add(Me.lblBigTitle)
        Me.Name = "TitleWizardPage"
        Me.Size = New System.Drawing.Size(640, 400)
        Me.ResumeLayout(False)

    End Sub

End Class
