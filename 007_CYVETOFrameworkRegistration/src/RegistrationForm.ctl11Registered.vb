Partial Class ctl11Registered

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Load in any details required for this page before it is shown
    Public Overrides Sub LoadData()
        'Display the flag image on the left of the screen
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideFlag)

        Dim displayName As String

        ' This is an end page, so Close is the only button left visible.
        With ParentWizardForm
            'Show the 'Close' button and hide the other buttons
            .btnNext.Visible = False     'Dont show the Next button
            .btnPrevious.Visible = False   'Dont show the Previous button
            .btnCancel.Visible = False    'Dont show the Cancel button
            .btnFinish.Visible = False    'Dont show the Finish button
            .btnAccept.Visible = True    'Show the Close button
            .btnAccept.Text = "&Close"
        End With
        With RegistrationInfo.ContactDetail
            ' Trim drops the joining space when either name part is empty, e.g. "" and "Smith"
            ' gives "Smith".
            displayName = String.Format("{0} {1}", .FirstName, .Surname).Trim
            If .Email IsNot Nothing AndAlso .Email.Length > 0 Then
                If displayName.Length > 0 Then
                    displayName = String.Format("{0} ({1})", .Email, displayName)
                Else
                    displayName = .Email
                End If
            End If
        End With
        ' Any status not listed here leaves the message and panel as the designer set them.
        Select Case RegistrationInfo.Setting.RegistrationStatus
            Case RegistrationStatus.Registered
                lblMessage.Visible = True
                lblMessage.Text = _
                    "Thank you for registering your product."

                registeredPanel.Visible = True

                lblName.Text = RegistrationInfo.Setting.RegisteredName
                lblCompany.Text = RegistrationInfo.Setting.RegisteredCompany

                ' Each title is hidden when its value is empty, so no caption stands alone.
                lblNameTitle.Visible = (lblName.Text.Length > 0)
                lblCompanyTitle.Visible = (lblCompany.Text.Length > 0)
                lblAddressTitle.Visible = (lblAddress.Text.Length > 0)
            Case RegistrationStatus.Trialling
                lblMessage.Visible = True
                lblMessage.Text = _
                    "Your Trial period has been extended."
                registeredPanel.Visible = False
            Case RegistrationStatus.Unregistered, RegistrationStatus.DeniedUserAgreement
                lblMessage.Visible = True
                lblMessage.Text = "INVALID KEY."
                registeredPanel.Visible = False
        End Select
    End Sub

    'Save any details on this page
    Public Overrides Sub SaveData()
    End Sub

    'Check whether all data has been filled in correctly for this page
    Public Overrides Function Valid() As Boolean
        ' This page always reports itself incomplete.
        Return False
    End Function

    Public Sub ctl11Registered_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Load
    End Sub

    Function CheckRegistrationId() As Boolean

    End Function

End Class
