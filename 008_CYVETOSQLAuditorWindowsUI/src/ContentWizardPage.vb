''' <summary>
''' A wizard page that is resizable and redraws on resize, and shows "Cancel" on its cancel button.
''' When it loads outside the designer, it makes the hosting NewMainForm's CancelButton the active
''' host's cancel button, so Escape on the form clicks it. WizardForm finds the owning wizard: the
''' cached m_wizardForm if one is set, otherwise the parent form cast to WizardForm, or
''' Startup.TaskForm when the page has no parent form yet.
''' </summary>
Public Class ContentWizardPage
    Inherits MainContentWizardPage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        init()
    End Sub

    Private Sub init()

        Me.Resizable = True
        Me.ResizeRedraw = True

    End Sub

#Region "Overrides"

    Protected Overrides ReadOnly Property CancalButtonText() As String
        Get
            Return "Cancel"
        End Get
    End Property

    Protected Overrides Sub Page_Load()

        MyBase.Page_Load()

        If Not Me.DesignMode Then
            DirectCast(Me.ParentForm, NewMainForm).CancelButton = Me.ActiveHost.CancelButton
        End If

    End Sub

#End Region

#Region " Property Overrides "

    Protected Overrides ReadOnly Property WizardForm() As CYVETO.Framework.WindowsUI.WizardForms.WizardForm
        Get
            If m_wizardForm Is Nothing Then
                If Me.ParentForm Is Nothing Then
                    Return Startup.TaskForm
                Else
                    Return DirectCast(Me.ParentForm, CYVETO.Framework.WindowsUI.WizardForms.WizardForm)
                End If
            Else
                Return m_wizardForm
            End If
        End Get
    End Property

#End Region

End Class
