' Shows one explanatory wizard page for an automatic registration outcome, chosen by the mode
' given to the constructor. On load it sets the parent wizard's buttons, then RefreshForm picks a
' setup routine that fills the heading and message and may set flags on RegistrationInfo or swap
' buttons. Next always pushes a ctl05Details1 page.
Partial Class ctl12AutoRegMessage

    'Load in any details required for this page before it is shown
    Public Overloads Overrides Sub LoadData()
        'Display the clock image on the left of the screen
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideClock)
    End Sub

    'Save any details on this page
    Public Overloads Overrides Sub SaveData()

    End Sub

    'Check whether all data has been filled in correctly for this page
    Public Overloads Overrides Function Valid() As Boolean
        ' This page never blocks navigation, since each mode only shows information.
        Return True
    End Function

    ''' <summary>
    ''' This is set once in the constructor and read only by RefreshForm, where it decides which
    ''' message appears.
    ''' </summary>
    Private m_formMode As UserRegisterAbility

    Public Sub New(ByVal formMode As UserRegisterAbility)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_formMode = formMode
    End Sub

    ''' <summary>
    ''' The buttons are set before RefreshForm runs so that the trial-extended setup can override
    ''' them afterwards.
    ''' </summary>
    Public Sub ctl12AutoRegMessage_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Load

        With ParentWizardForm

            ' Display 'Back' button
            .btnPrevious.Visible = True

            ' Display 'Next' button
            .btnNext.Visible = True
            .btnNext.Text = "&Next >"

            'Main Buttons
            .btnAccept.Visible = False

            'Cancel button
            .btnCancel.Visible = False

        End With

        'Show the message box
        RefreshForm()

    End Sub

    Private Sub RefreshForm()

        ' Any mode other than these four leaves the labels with their designer text and the
        ' buttons as the load handler set them.
        Select Case m_formMode
            Case UserRegisterAbility.NeedUpgrade
                SetupPageNoFreeUpgrade()
            Case UserRegisterAbility.None
                SetupPageProductNotPurchased()
            Case UserRegisterAbility.RegisteredToManyTimesThisMonth
                SetupPageRegisteredToManyTimesThisMonth()
            Case UserRegisterAbility.ProductTrialExtended
                SetupPageProductTrialExtended()

        End Select

    End Sub

    Private Sub SetupPageNoFreeUpgrade()

        lblHeading.Text = "Exceeded free upgrade time period"

        lblMessage.Text = ""
        ' The message is built by appending to an emptied label, with each paragraph ending in
        ' CrLf and a blank line between paragraphs.
        lblMessage.Text &= "Sorry we are unable to register this version of " & RegistrationInfo.ProductName & " because you have exceeded your free upgrade time period." & ControlChars.CrLf
        lblMessage.Text &= ControlChars.CrLf
        ' gdblNewestVersion starts at 0.0, which ToString renders as "0", so unless it has been
        ' set elsewhere the text reads "newer than 0."
        lblMessage.Text &= "This is version " & RegistrationInfo.ProductVersionString & " and you are not able to register any version newer than " & gdblNewestVersion.ToString & "." & ControlChars.CrLf
        lblMessage.Text &= ControlChars.CrLf
        lblMessage.Text &= "Please click 'Next' to purchase the upgrade for your version." & ControlChars.CrLf

        ' Within this page, only this mode sets the flag that tells later steps an upgrade
        ' purchase is needed.
        RegistrationInfo.UpgradeRequired = True

    End Sub

    Private Sub SetupPageProductNotPurchased()

        lblHeading.Text = "You have not purchased this product from us"

        lblMessage.Text = ""
        lblMessage.Text &= "Sorry but our records show that you have not purchased this product from us." & ControlChars.CrLf
        lblMessage.Text &= ControlChars.CrLf
        lblMessage.Text &= "You can click 'Next' to purchase this new version." & ControlChars.CrLf

    End Sub

    Private Sub SetupPageRegisteredToManyTimesThisMonth()

        lblHeading.Text = "Too many registrations of this product"

        lblMessage.Text = ""
        lblMessage.Text &= "Sorry but our records show that you have registered this product on too many computers." & ControlChars.CrLf
        lblMessage.Text &= ControlChars.CrLf
        lblMessage.Text &= "If you believe this is incorrect then please contact CYVETO to sort out this matter." & ControlChars.CrLf
        lblMessage.Text &= ControlChars.CrLf
        lblMessage.Text &= "Alternatively you can click 'Next' to purchase another version." & ControlChars.CrLf

    End Sub

    Private Sub SetupPageProductTrialExtended()

        lblHeading.Text = "Your product trail has been extended. "

        lblMessage.Text = ""
        lblMessage.Text &= "Thank you for using CYVETO software. "

        'No options
        With ParentWizardForm
            ' This replaces the Back and Next buttons shown by the load handler, leaving Finish as
            ' the only way forward.
            .btnPrevious.Visible = False
            .btnNext.Visible = False
            .btnFinish.Visible = True
            .btnFinish.Enabled = True
        End With

        ' The agreement is marked as accepted here, with no separate acceptance step on this page.
        RegistrationInfo.HasAcceptedUserAgreement = True

    End Sub

    Public Overrides Sub OnNext()
        ' The same page is pushed whatever the mode; the trial-extended mode hides Next, so it
        ' does not reach this from that button.
        Me.ParentWizardForm.PushPage(New ctl05Details1)
    End Sub

End Class
