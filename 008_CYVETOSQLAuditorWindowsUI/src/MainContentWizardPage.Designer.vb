Imports CYVETO.Framework.WindowsUI.WizardForms

Partial Public Class MainContentWizardPage
    Inherits Global.CYVETO.Framework.WindowsUI.WizardForms.ContentWizardPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MainContentWizardPage
        '
        Me.BackButtonState.Text = "< Back"
        Me.DescriptionTextWidth = 424
        Me.Name = "MainContentWizardPage"
        Me.Size = New System.Drawing.Size(640, 416)

    End Sub

End Class
