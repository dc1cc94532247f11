' The first wizard page. It labels Cancel as "Close", disables Back and shows a welcome title.
' Next plays a sound, hides the version label on Startup's form and moves to the data source page.
' The link opens the product web page.
Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.SQLAuditor.Business

Public Class WelcomePage

    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

#Region " Initialize "
    Private Sub Init()

        Me.CancelButtonState.Text = "Close"

        Me.BackButtonState.Enabled = False

        Me.lblBigTitle.Text = "Welcome to" + Environment.NewLine + "CYVETO SQL Auditor"

    End Sub
#End Region

#Region " Event handler "
    Private Sub lnkMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMore.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/products/SQLAuditor/")
    End Sub

    ''' <summary>
    ''' Setting e.TargetPage chooses the next page. Startup.Page02DataSource must already exist when
    ''' Next is clicked.
    ''' </summary>
    Protected Overrides Sub OnNextClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)
        CYVETOSound.playSound(CYVETOGeneral.SoundType.OKNextButtonClicked)

        'disable version information panel
        Startup.StartupForm.SetVersionLabelVisible(False)

        'bring in Page 02
        e.TargetPage = Startup.Page02DataSource
    End Sub

    ''' <summary>
    ''' Left empty. Back is disabled in Init.
    ''' </summary>
    Protected Overrides Sub OnBackClicked(ByVal e As FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventArgs)

    End Sub


#End Region

End Class
