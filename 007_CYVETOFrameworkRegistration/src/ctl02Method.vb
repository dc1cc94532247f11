Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms
Imports System.Management
Imports CYVETO.Framework.WindowsUI

''' <summary>
''' Wizard page where the user chooses to enter a key now, register on the web, or sign in as an
''' existing member, then pushes the matching next page. The PC ID is filled in from a background
''' thread.
''' </summary>
Friend Class ctl02Method
    Inherits WizardPage

    ''' <summary>
    ''' Counts right-clicks on the heading. Each keypress in the key box sets it back to 0.
    ''' </summary>
    Private intRightClick As Integer
    Private bolCtrlClick As Boolean
    ''' <summary>
    ''' Set once the key box holds one of the two literal texts checked in KeyPress; nothing shown
    ''' here clears it.
    ''' </summary>
    Private bolTextCheck As Boolean

    Private hasErrors As Boolean

    ''' <summary>
    ''' Next pages are created on first use by the Get functions and then cached, so pressing Next
    ''' again pushes the same instance.
    ''' </summary>
    Private clientForm As ctl04Client
    Private connectionForm As ctl03Connection
    Private registeredForm As ctl11Registered

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Function GetClientForm() As ctl04Client
        If clientForm Is Nothing Then
            clientForm = New ctl04Client()
        End If
        Return clientForm
    End Function

    Protected Function GetConnectionForm() As ctl03Connection
        If connectionForm Is Nothing Then
            connectionForm = New ctl03Connection()
        End If
        Return connectionForm
    End Function

    Protected Function GetRegisteredForm() As ctl11Registered
        If registeredForm Is Nothing Then
            registeredForm = New ctl11Registered()
        End If
        Return registeredForm
    End Function

    Public Overrides Sub LoadData()

    End Sub

    Public Overrides Sub SaveData()

    End Sub

    Private Sub ShowNoConnectionMessage()
        MessageBoxHelper.ShowWarning(Me, "Cannot connect to the Internet. Please check your connection and try again.", _
            "CYVETO Registration " & Reflection.AssemblyName.GetAssemblyName(Reflection.Assembly.GetExecutingAssembly.Location).Version.ToString(2), _
            MessageBoxButtons.OK)
    End Sub

    Public Overrides Sub OnNext()
        Dim pageToPush As WizardPage = Nothing

        If radRegisterNow.Checked Then
            ' When the key is rejected, pageToPush stays Nothing, so the wizard stays on this page
            ' and shows the error.
            Dim success As Boolean = RegistrationInfo.Register(txtRegBox.Text)
            If success = True Then
                pageToPush = GetRegisteredForm()
            Else
                errErrorProvider.SetError(txtRegBox, "Invalid key.")
            End If
        ElseIf radRegisterBy.Checked Then
            ' Both web choices lead to the same client page and differ only in RegisterMethod and
            ' gRegisterProcess.
            RegistrationInfo.RegisterMethod = RegistrationMethodDetail.Web
            pageToPush = GetClientForm()
            gRegisterProcess = RegisterProcessEnum.RegisterNow
        ElseIf radRegisteredAlready.Checked Then
            RegistrationInfo.RegisterMethod = RegistrationMethodDetail.WebExistingMember
            pageToPush = GetClientForm()
            gRegisterProcess = RegisterProcessEnum.AlreadyRegistered
        End If

        If pageToPush IsNot Nothing Then
            ParentWizardForm.PushPage(pageToPush)
        End If
    End Sub

    Public Overrides Function Valid() As Boolean
        ' Nothing between this reset and the return sets hasErrors, so the page always reports
        ' valid. Key checks happen in OnNext and txtRegBox_Validating.
        hasErrors = False

        Return Not hasErrors
    End Function

    Private Delegate Sub UpdateVolumesDelegate(ByVal key As String)
    ''' <summary>
    ''' Runs on the thread started in Load, so the lock key lookup does not block the UI, and passes
    ''' its result to UpdateVolumes.
    ''' </summary>
    Private Sub GetLockKeyProcess()
        Dim lockkey As String = LockHelper.GetLockKey
        UpdateVolumes(lockkey)
    End Sub

    Private Sub UpdateVolumes(ByVal key As String)
        If Me.InvokeRequired Then
            ' When called from the worker thread, this re-enters UpdateVolumes on the UI thread,
            ' where the Else branch sets the text box.
            Me.Invoke(New UpdateVolumesDelegate(AddressOf UpdateVolumes), New Object() {key})
        Else
            txtPCID.Text = key
        End If
    End Sub

    Private Sub ctl02Method_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideKeys)
        ' Web registration is the default choice each time the page loads.
        radRegisterBy.Checked = True
        radRegisteredAlready.Checked = False
        radRegisterNow.Checked = False

        Dim lockKeyThread As New Thread(AddressOf GetLockKeyProcess)
        lockKeyThread.Start()

        'Configure mnemonics
        ParentWizardForm.SetMnemonics(Me)
    End Sub

    Private Sub radRegisterNow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRegisterNow.CheckedChanged
        ' The PC ID and key boxes can only be edited in register-now mode. Leaving that mode
        ' clears any key error.
        txtPCID.Enabled = radRegisterNow.Checked
        txtRegBox.Enabled = radRegisterNow.Checked
        If radRegisterNow.Checked = False Then
            errErrorProvider.SetError(txtRegBox, "")
        End If
    End Sub

    Private Sub txtRegBox_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtRegBox.Validating
        If radRegisterNow.Checked And txtRegBox.Text.Trim.Length = 0 Then
            ' Focus is pulled back only on the first failure, when no error is showing yet, so
            ' later validations do not keep grabbing focus.
            If String.IsNullOrEmpty(errErrorProvider.GetError(txtRegBox)) Then
                txtRegBox.Focus()
            End If
            errErrorProvider.SetError(txtRegBox, "Please enter a key.")
        Else
            errErrorProvider.SetError(txtRegBox, "")
        End If

    End Sub

    Private Sub txtRegBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegBox.KeyPress
        'Forces the key to be Registered.
        'textbox name "rekcolnu", "kcol" Ascii value 29 = CTL+]
        If txtRegBox.Text = "rekcolnu" Or txtRegBox.Text = "kcol" Then
            bolTextCheck = True
        End If

        ' Because the counter is zeroed just before ForceRegisterCheck, the check run from here
        ' never finds five clicks.
        intRightClick = 0
        If Asc(e.KeyChar) = 29 Then bolCtrlClick = True
        ForceRegisterCheck()

    End Sub

    Private Sub mouse_rightbuttonHeld(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblheading.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Clicks one to five raise the counter from 0 to 5. The sixth and every later
            ' right-click runs the check instead.
            If intRightClick = 5 Then
                ForceRegisterCheck()
            Else
                intRightClick = intRightClick + 1
            End If
        End If
    End Sub

    Private Sub ForceRegisterCheck()
        'Fills in the Registration ID
        If intRightClick = 5 And bolTextCheck = True Then
            ' Fills the box with the unlock key built from the machine ID and product name,
            ' followed by the "-CYVETO" suffix.
            txtRegBox.Text = LockHelper.GetUnlockKey(RegistrationInfo.MachineID, RegistrationInfo.ProductName) & "-CYVETO"
        End If
    End Sub

End Class
