' Runs the wizard step where the user says whether they are a new or an existing customer and
' enters an email address, plus a password for existing customers. On Next it logs existing
' customers in, or checks whether a new customer's address is already known, and pushes the next
' page based on the result. The last address that got through is kept in per-user, per-assembly
' isolated storage. When the page loads, that address decides which option starts selected.
' Validation reuses the Validating handlers, which all write to the shared hasErrors flag.
Imports System.ComponentModel
Imports System.IO
Imports CYVETO.Framework.WindowsUI
Imports System.Windows.Forms

Friend Class ctl04Client
    Inherits WizardPage


#Region " Member Variables "
    ''' <summary>
    ''' Valid resets this to False and either Validating handler sets it to True, so it reflects the
    ''' latest Valid call plus any Validating events raised since then.
    ''' </summary>
    Private hasErrors As Boolean

    Private IsLoginError As Boolean               'True if the login has got an error
    Private IsEmailInUse As Boolean               'True if the email used to register has been registered already
    ''' <summary>
    ''' Built lazily by GetConnectionForm, so every connection error pushes the same page instance.
    ''' </summary>
    Private connectionForm As ctl03Connection

#End Region

    ''' <summary>
    ''' Name of the isolated-storage file whose first line holds the last email address saved.
    ''' </summary>
    Private Shared UserEmailTextFileName As String = "UserEmail.txt"

    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs each time the page is shown and resets the side picture and navigation buttons; for
    ''' existing-member registration the new-customer option is forced off.
    ''' </summary>
    Public Overrides Sub LoadData()
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideKeys)
        newClientRadioButton.Enabled = True
        If RegistrationInfo.RegisterMethod = RegistrationMethodDetail.WebExistingMember Then
            'Server product
            currentClientRadioButton.Checked = True
            newClientRadioButton.Enabled = False
        End If
        With ParentWizardForm
            .btnNext.Visible = True
            .btnNext.Enabled = True
            .btnNext.Text = "&Next >"
            .btnPrevious.Visible = True
            .btnPrevious.Enabled = True
            .btnPrevious.Text = "< &Back"
        End With
    End Sub

    ''' <summary>
    ''' Copies the active option's fields into the shared contact object; the password is written
    ''' only for existing customers, and with neither option checked nothing changes.
    ''' </summary>
    Public Overrides Sub SaveData()
        Dim contact As CYVETOWebService.clsContactFullDetails = RegistrationInfo.ContactDetail

        If newClientRadioButton.Checked Then
            contact.Email = txtNewEmail.Text
        End If

        If currentClientRadioButton.Checked Then
            contact.Email = txtCurrentEmail.Text
            contact.Password = txtCurrentPassword.Text
        End If
    End Sub

    ''' <summary>
    ''' Shows a modeless progress form at 50 and then branches on the selected option; the page is
    ''' pushed only on success, and in every other case the user stays on this page with a message.
    ''' </summary>
    Public Overrides Sub OnNext()
        Dim prgForm As ProgressForm
        prgForm = New ProgressForm("Connecting to CYVETO Servers")

        Try
            prgForm.CancelEnabled = False
            prgForm.ShowInTaskbar = True
            prgForm.Message = "Please wait while the operation is being completed..."
            prgForm.StartPosition = FormStartPosition.CenterScreen
            prgForm.ProgressValue = 50
            prgForm.Show()
            prgForm.Refresh()

            Dim isNewCustomer As Boolean = newClientRadioButton.Checked
            Dim password As String = txtCurrentPassword.Text
            ' Login and CheckIsNewEmail receive the untrimmed text, while SaveUserEmail stores the
            ' trimmed text.
            Dim email As String = IIf(isNewCustomer, txtNewEmail.Text, txtCurrentEmail.Text).ToString

            If currentClientRadioButton.Checked Then
                ' Each PushPage below receives the time elapsed since this point, so a login that
                ' takes 3 seconds passes about 3 seconds.
                Dim loginTime As DateTime = DateTime.Now
                Select Case RegistrationInfo.Login(email, password)
                    Case LoginResult.Failed
                        prgForm.Hide()
                        MessageBoxHelper.ShowInformation(Parent, "Incorrect Login.")
                    Case LoginResult.ConnectionError
                        prgForm.Hide()
                        ' The connection page is pushed instead of showing a message, so the user
                        ' can change connection settings.
                        ParentWizardForm.PushPage(GetConnectionForm, DateTime.Now.Subtract(loginTime))
                    Case LoginResult.Success
                        prgForm.ProgressValue = 80
                        ' The address is saved only after a successful login, so the next load
                        ' preselects the existing-customer option with this email.
                        SaveUserEmail(txtCurrentEmail.Text.Trim)
                        Dim registerAbility As UserRegisterAbility = RegistrationInfo.UserRegisterInfo()
                        Select Case registerAbility
                            ' With no ability reported, the register method decides between the
                            ' manual details page and the auto-registration message.
                            Case UserRegisterAbility.None
                                'If not online, we allow customer input the registration details
                                If RegistrationInfo.RegisterMethod <> RegistrationMethodDetail.WebExistingMember Then
                                    'Current Client
                                    ParentWizardForm.PushPage(New ctl05Details1, DateTime.Now.Subtract(loginTime))
                                Else
                                    'Server Client
                                    ParentWizardForm.PushPage(New ctl12AutoRegMessage(UserRegisterAbility.None), DateTime.Now.Subtract(loginTime))
                                End If
                            Case UserRegisterAbility.ProductRegistered
                                'Find your registration details, if you are registered online
                                ParentWizardForm.PushPage(New ctl11Registered, DateTime.Now.Subtract(loginTime))
                            ' Any other ability value is passed on unchanged to the message page.
                            Case Else
                                ParentWizardForm.PushPage(New ctl12AutoRegMessage(registerAbility), DateTime.Now.Subtract(loginTime))
                        End Select
                End Select
            ElseIf newClientRadioButton.Checked Then
                Dim newEmail As Boolean = False
                Try
                    ' Any exception here is reported and the user stays on this page.
                    newEmail = RegistrationInfo.CheckIsNewEmail(email)
                Catch ex As Exception
                    ' Exit Sub still runs the outer Finally, so the progress form is closed.
                    prgForm.Hide()
                    MessageBoxHelper.ShowInformation(Parent, "Unable to check the email address: " & ex.Message)
                    Exit Sub
                End Try
                If newEmail Then
                    SaveUserEmail(txtNewEmail.Text.Trim)
                    ' Unlike the login branch, this push passes no elapsed time.
                    ParentWizardForm.PushPage(New ctl05Details1)
                Else
                    prgForm.Hide()
                    ' Checking this fires ClientRadioButton_CheckedChanged, which clears
                    ' txtNewEmail; the address survives in email and is copied into the
                    ' current-email box afterwards.
                    currentClientRadioButton.Checked = True
                    txtCurrentEmail.Text = email
                    txtCurrentPassword.Select()
                    MessageBoxHelper.ShowInformation(Parent, "You are already in our database. Enter your password.")
                End If
            End If

        Catch ee As Web.Services.Protocols.SoapException
            prgForm.Hide()
            MessageBoxHelper.ShowInformation(Parent, "The server reported an error: " & ee.Message)

        Finally
            ' Runs on every path, including exceptions other than SoapException, which then
            ' propagate.
            prgForm.Close()
        End Try
    End Sub

    Public Sub UpdateUI()
    End Sub

    ''' <summary>
    ''' Calls the handlers directly with a throwaway CancelEventArgs, whose Cancel is ignored. A
    ''' disabled panel makes its child boxes report Enabled = False, so only the fields of the
    ''' selected option are checked.
    ''' </summary>
    Public Overrides Function Valid() As Boolean
        hasErrors = False

        Dim cancelEvents As New CancelEventArgs

        passwordTextBox_Validating(txtCurrentPassword, cancelEvents)
        emailTextBox_Validating(txtCurrentEmail, cancelEvents)
        emailTextBox_Validating(txtNewEmail, cancelEvents)

        Return Not hasErrors
    End Function

    ''' <summary>
    ''' Returns the first line of the stored file, or an empty string when GetFileNames does not
    ''' find exactly one match.
    ''' </summary>
    Private Function LoadUserEmail() As String
        Dim userStore As IsolatedStorage.IsolatedStorageFile
        userStore = IsolatedStorage.IsolatedStorageFile.GetStore(IsolatedStorage.IsolatedStorageScope.User Or IsolatedStorage.IsolatedStorageScope.Assembly, Nothing, Nothing)

        'Retrieve the files in the current directory.
        Dim userFiles As String() = userStore.GetFileNames(UserEmailTextFileName)
        If userFiles IsNot Nothing AndAlso userFiles.Length = 1 Then
            Dim userReader As StreamReader
            userReader = New StreamReader(New IsolatedStorage.IsolatedStorageFileStream(UserEmailTextFileName, FileMode.Open, userStore))

            Try
                Dim email As String = userReader.ReadLine
                Return email
            Finally
                userReader.Close()
            End Try
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' FileMode.Create replaces any earlier file, so only the latest address is kept.
    ''' </summary>
    Private Sub SaveUserEmail(ByVal emailAddress As String)
        Dim userStore As IsolatedStorage.IsolatedStorageFile
        userStore = IsolatedStorage.IsolatedStorageFile.GetStore(IsolatedStorage.IsolatedStorageScope.User Or IsolatedStorage.IsolatedStorageScope.Assembly, Nothing, Nothing)

        'Retrieve the files in the current directory.
        Dim userFiles As String() = userStore.GetFileNames(UserEmailTextFileName)

        Dim userWriter As New StreamWriter(New IsolatedStorage.IsolatedStorageFileStream(UserEmailTextFileName, FileMode.Create, userStore))
        Try
            userWriter.WriteLine(emailAddress)
        Finally
            userWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A stored address preselects the existing-customer option and puts focus on the password;
    ''' with no stored address the new-customer option is chosen.
    ''' </summary>
    Private Sub ctl04Client_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtCurrentPassword.PasswordChar = Constants.PasswordChar
        Dim userEmailAddress As String = LoadUserEmail()
        If (userEmailAddress.Length = 0) Then
            newClientRadioButton.Checked = True
        Else
            currentClientRadioButton.Checked = True
            txtCurrentEmail.Text = userEmailAddress
            txtCurrentPassword.Focus()
        End If
        ParentWizardForm.SetMnemonics(Me)
    End Sub

    ''' <summary>
    ''' One switch raises this for both buttons, one unchecking and one checking. Errors are cleared
    ''' first and the inactive fields emptied, so Valid then flags only the active panel.
    ''' </summary>
    Private Sub ClientRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles newClientRadioButton.CheckedChanged, currentClientRadioButton.CheckedChanged
        errErrorProvider.SetError(txtCurrentPassword, "")
        errErrorProvider.SetError(txtCurrentEmail, "")
        errErrorProvider.SetError(txtNewEmail, "")
        currentClientPanel.Enabled = currentClientRadioButton.Checked
        newClientPanel.Enabled = newClientRadioButton.Checked

        If Not newClientRadioButton.Checked Then
            txtNewEmail.Text = ""
        End If

        If Not currentClientRadioButton.Checked Then
            txtCurrentEmail.Text = ""
            txtCurrentPassword.Text = ""
        End If

        Valid()
    End Sub

    ''' <summary>
    ''' Reuses connectionForm once it has been created.
    ''' </summary>
    Protected Function GetConnectionForm() As ctl03Connection
        If (connectionForm Is Nothing) Then
            connectionForm = New ctl03Connection
        End If
        Return connectionForm
    End Function

    Private Sub lnkPassword_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPassword.LinkClicked
        'Forgot password
        Process.Start("http://www.vendor.example/shop/LostPassword.aspx")
    End Sub

    ''' <summary>
    ''' A disabled box is skipped. Focus moves only when the box had no error yet, so repeated
    ''' validation does not keep pulling focus back to a box that is already flagged.
    ''' </summary>
    Private Sub emailTextBox_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtCurrentEmail.Validating, txtNewEmail.Validating
        Dim textbox As TextBox
        textbox = CType(sender, TextBox)
        If Not textbox.Enabled Then Exit Sub
        If Validation.ValidEmail(textbox.Text) Then
            errErrorProvider.SetError(textbox, "")
        Else
            If errErrorProvider.GetError(textbox) = String.Empty Then
                textbox.Focus()
            End If
            errErrorProvider.SetError(textbox, "Please enter a valid email address.")
            hasErrors = True
        End If
    End Sub

    ''' <summary>
    ''' Whitespace-only input counts as empty; the focus rule matches the email handler's.
    ''' </summary>
    Private Sub passwordTextBox_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtCurrentPassword.Validating
        Dim textbox As TextBox = CType(sender, TextBox)
        If Not textbox.Enabled Then Exit Sub
        If textbox.Text.Trim = String.Empty Then
            If errErrorProvider.GetError(textbox) = String.Empty Then
                textbox.Focus()
            End If
            errErrorProvider.SetError(textbox, "Please enter your password.")
            hasErrors = True
        Else
            errErrorProvider.SetError(textbox, String.Empty)
        End If
    End Sub

End Class
