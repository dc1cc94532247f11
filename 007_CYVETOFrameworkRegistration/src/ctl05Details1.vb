' A registration wizard page for editing the contact's name, company, password and two addresses.
' LoadData copies the object that RegistrationInfo.ContactDetail returns into the text boxes and
' then runs Valid to mark the fields that fail. SaveData writes the boxes back onto that object,
' and OnNext pushes the ctl06Details2 page. The field checks live in LostFocus handlers that share
' blnHasErrors. Valid resets that flag and runs the handlers in a fixed order, so focus lands on
' the first field that fails. A checkbox mirrors the business address into the postal fields.
Imports System.Web.Services.Protocols
Imports CYVETO.Framework.WindowsUI.Threading

Friend Class ctl05Details1
    Inherits CYVETO.Framework.Registration.WizardPage

    ''' <summary>
    ''' Set by any failing field check and cleared only at the start of Valid. SetFocus reads it to
    ''' decide whether to move focus.
    ''' </summary>
    Dim blnHasErrors As Boolean = False
    
    Public Overrides Sub LoadData()
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideKeys)
        Dim tempContactFullDetails As CYVETO.Framework.Registration.CYVETOWebService.clsContactFullDetails = RegistrationInfo.ContactDetail


        txtFirstName.Text = tempContactFullDetails.FirstName
        txtLastName.Text = tempContactFullDetails.Surname
        txtCompanyName.Text = tempContactFullDetails.CoName
        txtIndustry.Text = tempContactFullDetails.Industry
        txtPosition.Text = tempContactFullDetails.Position
        ' The password goes into both boxes so that a stored password passes the match check in
        ' txtReEnter_LostFocus.
        txtPassword.Text = tempContactFullDetails.Password
        txtReEnter.Text = tempContactFullDetails.Password

        'Business / Home Address
        txtStreet.Text = tempContactFullDetails.Address
        txtSuburb.Text = tempContactFullDetails.Suburb
        txtState.Text = tempContactFullDetails.State
        txtPostCode.Text = tempContactFullDetails.Postcode
        txtCountry.Text = tempContactFullDetails.Country

        'Postal Address
        txtStreet2.Text = tempContactFullDetails.PAddress
        txtSuburb2.Text = tempContactFullDetails.PSuburb
        txtState2.Text = tempContactFullDetails.PState
        txtPostcode2.Text = tempContactFullDetails.PPostcode
        txtCountry2.Text = tempContactFullDetails.PCountry

        tempContactFullDetails = Nothing

        ' The result is discarded. The call only shows error marks and moves focus to the first
        ' field that fails.
        Valid()

    End Sub

    Public Overrides Sub SaveData()

        ' Assigns onto whatever object ContactDetail returns. The re-enter box is not saved,
        ' because it only confirms txtPassword.
        Dim tempContactFullDetails As CYVETO.Framework.Registration.CYVETOWebService.clsContactFullDetails = RegistrationInfo.ContactDetail
        tempContactFullDetails.FirstName = txtFirstName.Text
        tempContactFullDetails.Surname = txtLastName.Text
        tempContactFullDetails.CoName = txtCompanyName.Text
        tempContactFullDetails.Position = txtPosition.Text
        tempContactFullDetails.Industry = txtIndustry.Text
        tempContactFullDetails.Password = txtPassword.Text

        'Business / Home Address
        tempContactFullDetails.Address = txtStreet.Text
        tempContactFullDetails.Suburb = txtSuburb.Text
        tempContactFullDetails.State = txtState.Text
        tempContactFullDetails.Postcode = txtPostCode.Text
        tempContactFullDetails.Country = txtCountry.Text

        'Postal Address
        tempContactFullDetails.PAddress = txtStreet2.Text
        tempContactFullDetails.PSuburb = txtSuburb2.Text
        tempContactFullDetails.PState = txtState2.Text
        tempContactFullDetails.PPostcode = txtPostcode2.Text
        tempContactFullDetails.PCountry = txtCountry2.Text
        ' Clears only the local reference. The object itself is left as it is.
        tempContactFullDetails = Nothing
    End Sub

    Public Overrides Sub OnNext()

        ParentWizardForm.PushPage(New ctl06Details2)

    End Sub

#Region "Validation"

    ''' <summary>
    ''' Company name, position, street, suburb and postcode are never checked here. The call order
    ''' sets which failing field gets focus. For example, if the last name and state are both empty,
    ''' focus goes to txtLastName and the flag is already True when the state check runs.
    ''' </summary>
    Public Overrides Function Valid() As Boolean

        blnHasErrors = False

        txtFirstName_LostFocus(Nothing, Nothing)
        txtLastName_LostFocus(Nothing, Nothing)
        txtIndustry_LostFocus(Nothing, Nothing)
        txtPassword_LostFocus(Nothing, Nothing)
        txtReEnter_LostFocus(Nothing, Nothing)
        txtState_LostFocus(Nothing, Nothing)
        txtCountry_LostFocus(Nothing, Nothing)
        Return Not blnHasErrors

    End Function

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The button text and state are set each time the page loads, because the wizard form's Next
    ''' and Back buttons are shared across pages.
    ''' </summary>
    Private Sub ctl05Details1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the password char
        txtPassword.PasswordChar = Constants.PasswordChar
        txtReEnter.PasswordChar = Constants.PasswordChar

        With ParentWizardForm

            .btnNext.Visible = True
            .btnNext.Enabled = True
            .btnNext.Text = "&Next >"

            .btnPrevious.Visible = True
            .btnPrevious.Enabled = True
            .btnPrevious.Text = "< &Back"
        End With
        ParentWizardForm.SetMnemonics(Me)
    End Sub

    Private Sub chkSame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSame.CheckedChanged
        ' While the box is checked, the postal fields hold a copy of the business fields and are
        ' locked. Unchecking only unlocks them and keeps the copied values.
        If chkSame.Checked Then
            txtStreet2.Text = txtStreet.Text
            txtSuburb2.Text = txtSuburb.Text
            txtState2.Text = txtState.Text
            txtPostcode2.Text = txtPostCode.Text
            txtCountry2.Text = txtCountry.Text
            txtStreet2.Enabled = False
            txtSuburb2.Enabled = False
            txtState2.Enabled = False
            txtPostcode2.Enabled = False
            txtCountry2.Enabled = False
        Else
            txtStreet2.Enabled = True
            txtSuburb2.Enabled = True
            txtState2.Enabled = True
            txtPostcode2.Enabled = True
            txtCountry2.Enabled = True
        End If
    End Sub

    Private Sub txtFirstName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.LostFocus
        ' A True result from CheckFilled counts as a failure, so the field is flagged and may take
        ' focus.
        If Validation.CheckFilled(txtFirstName, errErrorProvider) Then
            SetFocus(txtFirstName)
            blnHasErrors = True
        End If
    End Sub

    Private Sub txtLastName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.LostFocus
        If Validation.CheckFilled(txtLastName, errErrorProvider) Then
            SetFocus(txtLastName)
            blnHasErrors = True
        End If
    End Sub

    Private Sub txtIndustry_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIndustry.LostFocus
        If Validation.CheckFilled(txtIndustry, errErrorProvider) Then
            SetFocus(txtIndustry)
            blnHasErrors = True
        End If
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        ' A field fails when the password is too short or blank. OrElse skips CheckFilled when
        ' ValidPassword returns False, so its message stays.
        If Not Validation.ValidPassword(txtPassword, errErrorProvider) OrElse Validation.CheckFilled(txtPassword, errErrorProvider) Then
            SetFocus(txtPassword)
            blnHasErrors = True
        End If
    End Sub

    Private Sub txtReEnter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReEnter.LostFocus
        If Validation.CheckFilled(txtReEnter, errErrorProvider) Then
            SetFocus(txtReEnter)
            blnHasErrors = True
        ElseIf txtPassword.Text <> txtReEnter.Text Then
            errErrorProvider.SetError(txtReEnter, "Passwords do not match")
            SetFocus(txtReEnter)
            blnHasErrors = True
        Else
            ' Clears a mismatch error left by an earlier run, once the two passwords agree.
            errErrorProvider.SetError(txtReEnter, "")
        End If
    End Sub

    Private Sub txtState_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.LostFocus
        If Validation.CheckFilled(txtState, errErrorProvider) Then
            SetFocus(txtState)
            blnHasErrors = True
        End If
    End Sub

    Private Sub txtCountry_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.LostFocus
        If Validation.CheckFilled(txtCountry, errErrorProvider) Then
            SetFocus(txtCountry)
            blnHasErrors = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Moves focus only while no earlier check has failed. Callers set the flag after calling this,
    ''' so the first failure wins. Because only Valid resets the flag, later LostFocus failures
    ''' still set error marks but do not move focus until Valid runs again.
    ''' </summary>
    Private Sub SetFocus(ByVal objTextField As TextBox)
        If Not blnHasErrors Then
            objTextField.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reruns the mirror logic whenever a business field loses focus, so the postal copy stays
    ''' current while chkSame is checked. txtState and txtCountry also run their own fill checks on
    ''' the same event.
    ''' </summary>
    Private Sub AddressFields_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreet.LostFocus, txtSuburb.LostFocus, txtState.LostFocus, txtPostCode.LostFocus, txtCountry.LostFocus
        chkSame_CheckedChanged(sender, e)
    End Sub

    Private Sub txtStreet2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStreet2.TextChanged

    End Sub
End Class
