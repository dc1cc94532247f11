' Shows the product's name, features and registration state as the first wizard page, and lets the
' user close the wizard or go on to register. LoadData fills the labels and sets the shared wizard
' buttons from the current registration status. Next is shown only when the product is not
' registered, and OnNext then pushes the registration-method page. The link handlers open web
' pages through the system's default handler.
Option Strict On
Option Explicit On

Friend Class ctl01About
  Inherits WizardPage

#Region " Methods "

  Public Overrides Sub LoadData()
    ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideClock)

    Dim status As RegistrationStatus = RegistrationInfo.Setting.RegistrationStatus

    pnlAbout.Visible = True

    ' Registered and Free clear the note, FreeWithLimitations explains the limits, and any other
    ' status is treated as a trial, with its remaining time taken from GetRemainingTrial.
    Select Case status
      Case RegistrationStatus.Registered
        lblNote2.Text = ""
      Case RegistrationStatus.Free
        lblNote2.Text = ""
      Case RegistrationStatus.FreeWithLimitations
        lblNote2.Text = "This software is free to use with some limitations and advanced features disabled." & Environment.NewLine & _
          "Please register to remove the limitations and enable all features."
      Case Else
        Dim format As String = "You have {0} to use this software. After that you must register the product."
        lblNote2.Text = String.Format(format, GetRemainingTrial())

    End Select

    lnkDocumentation.Text = "Product Website"

    lnkCYVETOProducts.Text = "Purchase CYVETO Products"

    lblNote.Visible = False

    lblRegistration.Text = String.Format("{0} {1}", _
                                         RegistrationInfo.ProductName, _
                                         RegistrationInfo.ProductVersionString)
    ' "[br]" markers in the feature text become real line breaks.
    lblFunctionality.Text = RegistrationInfo.ProductFeatures.Replace("[br]", Environment.NewLine)

    ' Button defaults are set first, and the registered branch below then hides Next.
    With ParentWizardForm
      .btnNext.Visible = True
      .btnNext.Enabled = True
      .btnNext.Text = "&Next >"
      .btnPrevious.Visible = False
      .btnPrevious.Text = "< &Back"
      .btnFinish.Visible = False
      .btnAccept.Visible = True
      .btnAccept.Text = "Close"
      .btnCancel.Visible = False

      If status = RegistrationStatus.Registered Then
        .btnNext.Visible = False
        .btnNext.Enabled = False
        ' If reading the registered name throws, both registered-to labels are hidden instead of
        ' leaving a blank entry.
        Try
          lblRegisteredTo.Text = RegistrationInfo.Setting.RegisteredName
        Catch ex As Exception
          lblRegisteredTo.Visible = False
          lblRegisteredToTitle.Visible = False
        End Try

      Else
        ' Every other status relabels Next as Register, which leads through OnNext to the method
        ' page.
        .btnNext.Text = "&Register"
      End If
    End With

  End Sub

  Public Overrides Sub OnNext()
    ParentWizardForm.PushPage(New ctl02Method)
  End Sub

  Public Overrides Sub SaveData()
    Return
  End Sub

  ''' <summary>
  ''' The page has no input, so it always validates, and SaveData has nothing to store.
  ''' </summary>
  Public Overrides Function Valid() As Boolean
    Return True
  End Function

  Private Sub ctl01About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub linkCYVETO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCYVETO.LinkClicked
    System.Diagnostics.Process.Start("http://www.vendor.example")
  End Sub

  Private Sub lnkDocumentation_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDocumentation.LinkClicked
    System.Diagnostics.Process.Start(RegistrationInfo.ProductDocLink)
  End Sub

  Private Sub lnkCYVETOProducts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCYVETOProducts.LinkClicked

    System.Diagnostics.Process.Start(RegistrationInfo.ProductLink)
  End Sub

#End Region

End Class
