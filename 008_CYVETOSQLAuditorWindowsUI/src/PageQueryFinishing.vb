' Shows the final wizard page, which tells the user how to run the script. The cancel button is
' relabelled Finish, and clicking it reports Yes through the parent form's DialogResult. Back
' always returns to the query analyzer page, and Next is disabled on entry.
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.SQLAuditor.Business

Public Class PageQueryFinishing
    Inherits ContentWizardPage

#Region "Variable Declarations"

    Private _title As String = "What to do next"
    Private _description As String = "Now you need to run this script against your database." + _
    " Click Finish to open a new SQL Server Query Window and then click Execute to run the script."

#End Region

#Region "Constructor"

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

#End Region

#Region "Overrides Property"

    ''' <summary>
    ''' Overriding this text turns the cancel button into the page's Finish button.
    ''' </summary>
    Protected Overrides ReadOnly Property CancalButtonText() As String
        Get
            Return "Finish"
        End Get
    End Property

#End Region

#Region "Method"

    Private Sub Init()

        Me.Title = _title
        Me.Description = _description

        ' Turns off resizing and resize repainting for this page.
        Resizable = False
        Me.ResizeRedraw = False

    End Sub

    Protected Overrides ReadOnly Property WizardForm() As WizardForms.WizardForm
        Get
            If m_wizardForm Is Nothing Then
                Return Startup.TaskForm
            Else
                Return m_wizardForm
            End If
        End Get
    End Property

#End Region

#Region "Overrides Method"

    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnNextClicked(e)
    End Sub

    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        MyBase.OnBackClicked(e)
        ' Always returns to the shared script page, whichever page preceded it.
        e.TargetPage = Startup.PageQueryAnalyzer
    End Sub

    Protected Overrides Sub OnCancelClicked(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Does not call the base handler; it only sets the parent form's DialogResult to Yes.
        Me.ParentForm.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

#End Region

#Region "Overrides Event"

    Protected Overrides Sub Page_Enter()
        ' Does not call the base Page_Enter; it only disables Next, leaving Back and Finish as the
        ' choices.
        Me.NextButtonState.Enabled = False
    End Sub
#End Region

End Class
