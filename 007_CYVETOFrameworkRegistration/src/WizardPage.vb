''' <summary>
''' Base of the registration wizard's pages. WizardForm calls LoadData when a page is shown,
''' Valid, SaveData and OnNext on Next, and SaveData and OnBack on Back.
''' </summary>
Friend Class WizardPage
    Inherits UserControl

    Public Overridable Sub LoadData()
    End Sub

    Public Overridable Sub SaveData()
    End Sub

    Public Overridable Function Valid() As Boolean
        Return True
    End Function

    Public Overridable Sub OnNext()
    End Sub

    Public Overridable Sub OnBack()
        ParentWizardForm.PopPage()
    End Sub

    Public ReadOnly Property ParentWizardForm() As WizardForm
        Get
            Return CType(FindForm(), WizardForm)
        End Get
    End Property

    Public ReadOnly Property RegistrationInfo() As Registration
        Get
            Return ParentWizardForm.RegistrationInfo
        End Get
    End Property

    ''' <summary>
    ''' Example: "12 uses remaining", or "5 days remaining" for a Days trial.
    ''' </summary>
    Public Function GetRemainingTrial() As String
        Dim setting As RegistrationSetting = RegistrationInfo.Setting
        If RegistrationInfo.TrialType = enumRegisterType.Days Then
            Return String.Format("{0} days remaining", Math.Max(0, setting.ExpiryDate.Subtract(Date.Today).Days))
        Else
            Return String.Format("{0} uses remaining", setting.UsesRemaining)
        End If
    End Function

End Class
