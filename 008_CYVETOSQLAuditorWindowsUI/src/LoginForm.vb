' A login dialog that either closes at once for an anonymous vote or starts a member login and
' polls for its outcome. btnOK_Click checks that both fields are filled, makes the form taller,
' calls Registration.LoginAsync and starts Timer1. Each tick reads Registration.LastLoginResult.
' Success closes the dialog with OK, processing advances the progress bar, and an unauthorized
' result, a connection failure or too many ticks ends with a status message. ResetTimer is the
' shared route back to an idle, editable state.
Option Compare Text

Imports CYVETO.Framework.WindowsUI
Imports CYVETO.SQLAuditor.Common
Imports System.ComponentModel

Public Class LoginForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Counts Timer1 ticks since the last ResetTimer; Timer1_Tick gives up once this passes 20.
    ''' </summary>
    Private m_loginTimetaken As Integer = 0

    Public ReadOnly Property IsAnonymousVote() As Boolean
        Get
            Return radAnonymous.Checked
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If radAnonymous.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            lblProgress.Text = "Connecting to CYVETO servers..."

            ErrorProvider1.Clear()
            ' Both fields are checked before deciding, so both error icons can show at once.
            Dim hasError As Boolean = False
            If txtEmail.Text = String.Empty Then
                ErrorProvider1.SetError(txtEmail, "Please enter a valid email address.")
                hasError = True
            End If
            If txtPassword.Text = String.Empty Then
                ErrorProvider1.SetError(txtPassword, "Please enter your password.")
                hasError = True
            End If
            If Not hasError Then
                Me.ResizeForm(True)
                ResetTimer()
                ' The login outcome is not returned here; Timer1_Tick picks it up from
                ' Registration.LastLoginResult.
                Registration.LoginAsync(txtEmail.Text, txtPassword.Text)
                Timer1.Enabled = True
                ' Locks the inputs so the login cannot be resubmitted while polling; ResetTimer
                ' unlocks them.
                pnlBody.Enabled = False
            End If
        End If
    End Sub

    Private Sub chkAnonymous_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radAnonymous.CheckedChanged
        ' The email and password boxes are enabled only when the member option is checked.
        Me.txtPassword.Enabled = Me.radMember.Checked
        Me.txtEmail.Enabled = Me.radMember.Checked
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, lnkForgottenPassword.LinkClicked
        ' Both links keep their target in Tag, so a single handler serves them.
        System.Diagnostics.Process.Start(CType(sender, LinkLabel).Tag.ToString)
    End Sub

    Private Sub btnCancelConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelConnection.Click
        ResetTimer()
        ResizeForm(False)
    End Sub

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeForm(False)
        txtEmail.Select()
        txtEmail.Focus()
        Me.Text = String.Format("Login - {0} {1}", Application.ProductName, New System.Version(Application.ProductVersion).ToString(2))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        m_loginTimetaken += 1
        If Registration.LastLoginResult = Framework.Registration.LoginResult.Succeed Then
            lblProgress.Text = "Login succeed!"
            lblProgress.Update()
            ResetTimer()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            If Registration.LastLoginResult = Framework.Registration.LoginResult.Processing Then
                ' The bar climbs fast and then slows and never reaches 100 while processing. From
                ' 0, 18 ticks bring it to 90 and 9 more to 99, where it stays.
                If Me.ProgressBar1.Value < 90 Then
                    Me.ProgressBar1.Value += 5
                ElseIf Me.ProgressBar1.Value < 99 Then
                    Me.ProgressBar1.Value += 1
                End If
            ElseIf Registration.LastLoginResult = Framework.Registration.LoginResult.Unauthorized Then
                txtEmail.Focus()
                ResetTimer()
                SetStatus("The email doesn't exist or the password is wrong.")
                ' Leaves early so the connection check below cannot replace this message.
                Exit Sub
            End If

            ' Stops on ConnectionFailed or on the 21st tick, when m_loginTimetaken becomes 21.
            If Not (Registration.LastLoginResult <> Framework.Registration.LoginResult.ConnectionFailed AndAlso m_loginTimetaken <= 20) Then
                txtEmail.Focus()
                ResetTimer()
                SetStatus("Can't connect to CYVETO servers, please try again or select anonymous vote.")
            End If
        End If

    End Sub

    Private Sub ResetTimer()
        Timer1.Enabled = False
        m_loginTimetaken = 0
        ProgressBar1.Value = 0
        pnlBody.Enabled = True
        ' Hides any status message left from an earlier attempt.
        statusControlState.Visible = False
    End Sub

    Private Sub ResizeForm(ByVal showProgressBar As Boolean)
        If showProgressBar Then
            Me.Height = 327
        Else
            Me.Height = 271
        End If
    End Sub

    Private Sub SetStatus(ByVal caption As String)
        statusControlState.Visible = True
        statusControlState.StatusIconAlign = VerticalAlignment.Middle
        statusControlState.StatusMessage = (caption)
        ' Puts the cursor back in the email box so the user can retry.
        txtEmail.Select()
    End Sub

End Class
