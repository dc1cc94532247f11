' Wizard page of the registration flow that checks whether the registration web service can be
' reached, both when the page loads and when Next is pressed. On success it pops itself and moves
' the wizard forward. On failure it rewrites its labels and offers a web link, which depends on
' the global registration process, for offline registration or purchase. LoadData runs the check
' before it adds the machine and product query to the unlock page field.
#Region "Imports Statements"

Imports System.Windows.Forms
Imports System.ComponentModel
Imports CYVETO.Framework.WindowsUI

#End Region

Friend Class ctl03Connection
  Inherits CYVETO.Framework.Registration.WizardPage

#Region " Windows Form Designer generated code "

  Public Sub New()
    MyBase.New()

    InitializeComponent()
  End Sub

#End Region

#Region " Class Member Declarations "
  ''' <summary>
  ''' Holds the base page until LoadData appends the query, so a failure during the first check
  ''' stores the link without parameters.
  ''' </summary>
  Public m_UnlockKeyWebPage As String = "http://www.vendor.example/Products/GenerateRegistrationID.aspx"
  ''' <summary>
  ''' Shared, so every instance sees one value; nothing here changes it.
  ''' </summary>
  Public Shared m_PurchaseWebPage As String = "http://www.vendor.example/Products/ProdSummaryList.aspx"
#End Region

#Region " Methods and Events "

  Public Overrides Sub LoadData()

    ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideKeys)

    CheckConnection()
    ' The click handler reads this field, not the stored link data, so clicks always open the page
    ' with the query.
    m_UnlockKeyWebPage = "http://www.vendor.example/Products/GenerateRegistrationID.aspx" & "?pc=" & RegistrationInfo.MachineID & "&pr=" & RegistrationInfo.ProductName
  End Sub

  Public Overrides Sub SaveData()

  End Sub

  Public Overrides Sub OnNext()

    ' The check runs again on each Next, so a user whose connection now works can continue from
    ' this page.
    If CheckConnection() Then
      With ParentWizardForm
        .PopPage()
        .MoveNext()
      End With
    Else
      MessageBoxHelper.ShowWarning(Me, "Cannot connect to the Internet. Please check your connection and try again.")
    End If

  End Sub

  Public Overrides Function Valid() As Boolean

    ' Always valid; OnNext decides whether the wizard may move on.
    Return True

  End Function

  Private Sub ctl03Connection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    With ParentWizardForm
      .btnNext.Visible = True
      .btnNext.Enabled = True
      .btnNext.Text = "&Next >"

      .btnPrevious.Visible = True
      .btnPrevious.Enabled = True
      .btnPrevious.Text = "< &Back"
    End With
  End Sub

  Private Function CheckConnection() As Boolean

    ' The progress form stays at a fixed 50 and cannot be cancelled, so it only shows that work is
    ' going on.
    Dim progressForm As New ProgressForm("Connecting to CYVETO Servers")

    Dim returnValue As Boolean = False

    With progressForm
      .CancelEnabled = False
      .ShowInTaskbar = True
      .ProgressValue = 50
      .Message = "Please wait while the operation is being completed..."
      .StartPosition = FormStartPosition.CenterScreen
    End With

    ' Finally closes the progress form on the early True return as well.
    Try

      progressForm.Show()
      progressForm.Refresh()

      'Check Connection
      If Not (InternetHelper.IsWebserviceAlive) Then 'The user has a connection but not to the internet!
        lnkInternetRequiredMessage.Text = "Registration was unable to successfully contact CYVETO servers. Please ensure that you have the latest version of " & RegistrationInfo.ProductName & " and then try again."

        ' For any other process value the second message and its link are left unchanged.
        Select Case ([Global].gRegisterProcess)
          Case Is = [Global].RegisterProcessEnum.AlreadyRegistered
            lnkInternetRequiredMessage2.Text = "Alternatively you can go to the CYVETO website to generate a Registration ID that can be used offline."
            lnkInternetRequiredMessage2.Links.Clear()
            ' The link covers 11 characters from offset 32, so rewording the text shifts what is
            ' clickable.
            lnkInternetRequiredMessage2.Links.Add(32, 11, m_UnlockKeyWebPage)

          Case Is = [Global].RegisterProcessEnum.RegisterBy
            lnkInternetRequiredMessage2.Text = "Alternatively you can go to the CYVETO website to purchase this product."
            lnkInternetRequiredMessage2.Links.Clear()
            lnkInternetRequiredMessage2.Links.Add(32, 11, m_PurchaseWebPage)

        End Select
      Else
        Return True
      End If

      ' This is reached only when the service is unreachable, and it adds the general
      ' no-connection message.
      If Not (InternetHelper.IsConnected) Then 'The user has no connection.
        lblInternetRequiredMessage.Text = "To continue the registration process, an Internet connection will be required. Please check that you have a connection then click the 'Next' button below."
      End If
    Finally
      progressForm.Close()
    End Try

    Return False

  End Function

  Private Sub lnkInternetRequiredMessage2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInternetRequiredMessage2.LinkClicked
    lnkInternetRequiredMessage2.LinkVisited = True
    ' Any process value other than these two opens nothing.
    Select Case ([Global].gRegisterProcess)
      Case Is = [Global].RegisterProcessEnum.AlreadyRegistered
        System.Diagnostics.Process.Start("IExplore", m_UnlockKeyWebPage)

      Case Is = [Global].RegisterProcessEnum.RegisterBy
        System.Diagnostics.Process.Start("IExplore", m_PurchaseWebPage)

    End Select
  End Sub

#End Region


End Class
