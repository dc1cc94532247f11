' Runs a multi-page registration wizard inside a form. Pages are kept on a stack whose top is the
' page on display, and PushPage, PopPage and GotoPage place that page in the panel, reset the
' buttons and report how long loading took. The Next and Back buttons hand control to the current
' page, which validates, saves and then acts through its OnNext or OnBack. The Registration passed
' to the constructor is held in a shared field and read by the Load, button and Closing handlers.
' Closing asks for confirmation unless the agreement was accepted or the warning was switched off.
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.WindowsUI.Threading

Imports System.Xml

Friend Class WizardForm
    Inherits BaseForm

#Region " Static fields "
    ''' <summary>
    ''' Captions for the wizard buttons; the ampersand marks the following letter as the keyboard
    ''' mnemonic.
    ''' </summary>
    Public Const NextButtonText As String = "&Next >"

    Public Const CloseButtonText As String = "&Close"
    Public Const PreviousButtonText As String = "< &Back"
    Public Const RegisterLaterButtonText As String = "&Skip Registration"
    Public Const RegisterButtonText As String = "&Register"
    Public Const AgreeButtonText As String = "&Skip Registration"
    Public Const CancelButtonText As String = "Cancel"
    Public Const OrderNowButtonText As String = "&Order Now"
#End Region

#Region " Private fields "
    ''' <summary>
    ''' When True, closing without an accepted agreement asks the user to confirm; the unregister
    ''' and Finish paths clear it so the form closes without asking.
    ''' </summary>
    Private m_IsWarningClose As Boolean = True
    ''' <summary>
    ''' The top of the stack is the page on display, and CurrentPage returns Nothing while the stack
    ''' is empty.
    ''' </summary>
    Private m_PageStack As Stack = New Stack
#End Region


    ''' <summary>
    ''' Shared, so every WizardForm instance sees the Registration given to the most recently
    ''' constructed form; both properties below return this field.
    ''' </summary>
    Private Shared m_RegistrationInfo As Registration = Nothing


    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal reg As Registration)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Must be set before Load runs, since the Load handler reads the product name and version
        ' from it.
        m_RegistrationInfo = reg

    End Sub

    Public ReadOnly Property RegistrationInfo() As Registration
        Get
            Return m_RegistrationInfo
        End Get
    End Property

    Public ReadOnly Property SharedRegistrationInfo() As Registration
        Get
            Return m_RegistrationInfo
        End Get
    End Property

    Public Property IsWarningClose() As Boolean
        Get
            Return m_IsWarningClose
        End Get
        Set(ByVal Value As Boolean)
            m_IsWarningClose = Value
        End Set
    End Property

    Private Sub WizardForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SimpleSound.PlayWavResource("startSound.wav")

        Dim assemblyVersion As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        ' Appends to the label's existing text only major and minor, with minor padded to two
        ' digits: assembly version 3.5 adds "3.05".
        lblVersion.Text &= String.Format("{0}.{1:00}", assemblyVersion.Major, assemblyVersion.Minor)
        lblUnregester.BorderStyle = BorderStyle.None

        Me.Text = String.Format("{0} {1} - Registration", RegistrationInfo.ProductName, RegistrationInfo.ProductVersionString)
    End Sub

    Public ReadOnly Property CurrentPage() As WizardPage
        Get
            If m_PageStack.Count = 0 Then
                Return Nothing
            Else
                Return CType(m_PageStack.Peek, WizardPage)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Takes the start time as now, so the reported load time covers only the page switch itself.
    ''' </summary>
    Protected Sub GotoPage(ByVal newPage As WizardPage)
        Me.GotoPage(newPage, DateTime.Now)
    End Sub

    ''' <summary>
    ''' Every button is reset before the page is added, and the page's LoadData runs after this
    ''' reset, so nothing LoadData sets on the buttons is overwritten here.
    ''' </summary>
    Protected Sub GotoPage(ByVal newPage As WizardPage, ByVal start As System.DateTime)
        Me.btnNext.Visible = True
        Me.btnNext.Enabled = True
        Me.btnPrevious.Visible = True
        Me.btnPrevious.Enabled = True
        Me.btnCancel.Visible = True
        Me.btnCancel.Enabled = True
        Me.btnAccept.Visible = False
        Me.btnAccept.Enabled = True

        Me.btnPrevious.Text = PreviousButtonText
        Me.btnNext.Text = NextButtonText
        ' Finish is shown but starts disabled on every page.
        Me.btnFinish.Visible = True
        Me.btnFinish.Enabled = False

        If (RegistrationInfo.Setting.RegistrationStatus = RegistrationStatus.Unregistered) Then
            Me.btnAccept.Text = RegisterLaterButtonText
        Else
            Me.btnAccept.Text = AgreeButtonText
        End If
        Me.btnCancel.Text = CancelButtonText

        ' The panel hosts one page at a time; clearing it removes the previous page before the new
        ' one is docked to fill it.
        Me.pagePanel.Controls.Clear()
        Me.pagePanel.Controls.Add(newPage)
        newPage.BackColor = System.Drawing.Color.White
        newPage.TabIndex = 1
        newPage.Dock = DockStyle.Fill
        newPage.LoadData()

        ' Measures from start to now, so with the PushPage overload that moves start earlier, that
        ' earlier work is included.
        Me.TimeTakenStatusBar.Text = String.Format("Load Time: {0}", FormatLoadTimeValue(DateTime.Now.Subtract(start)))
    End Sub

    ''' <summary>
    ''' Rounds to one decimal and adds "s" only above one second: 2.34 s gives "2.3 seconds", while
    ''' 1.0 s gives "1.0 second".
    ''' </summary>
    Private Function FormatLoadTimeValue(ByVal timeTaken As TimeSpan) As String
        Dim totalSecs As Double = Math.Round(timeTaken.TotalSeconds, 1)
        Return String.Format("{0:0.0} second{1}", totalSecs, IIf(totalSecs > 1, "s", ""))
    End Function

    Public Sub PushPage(ByVal nextPage As WizardPage)

        m_PageStack.Push(nextPage)
        GotoPage(CurrentPage)
    End Sub

    ''' <summary>
    ''' The start time is set back by timeHasCost, so the status bar shows that cost plus the page's
    ''' own load time: a 1.5 s cost and a 0.2 s load show "1.7 seconds".
    ''' </summary>
    Public Sub PushPage(ByVal nextPage As WizardPage, ByVal timeHasCost As TimeSpan)

        m_PageStack.Push(nextPage)
        Me.GotoPage(CurrentPage, DateTime.Now.Subtract(timeHasCost))


    End Sub

    ''' <summary>
    ''' Stack.Pop throws InvalidOperationException when no page has been pushed.
    ''' </summary>
    Public Sub PopPage()
        Call m_PageStack.Pop()
        GotoPage(CurrentPage)
    End Sub


    ''' <summary>
    ''' An invalid page is left as it is and nothing is saved; otherwise the page saves its data and
    ''' then its OnNext decides the next step.
    ''' </summary>
    Public Sub MoveNext()

        ' do currently loaded page validation and automatic saving
        If CurrentPage Is Nothing OrElse Not CurrentPage.Valid Then Return
        If Not CurrentPage Is Nothing Then
            CurrentPage.SaveData()
            CurrentPage.OnNext()
        End If
    End Sub

    ''' <summary>
    ''' Going back saves without checking Valid, so partly entered data is kept.
    ''' </summary>
    Public Sub MovePrev()
        If Not CurrentPage Is Nothing Then
            CurrentPage.SaveData()
            CurrentPage.OnBack()
        End If
    End Sub

    ''' <summary>
    ''' Setting the flag makes the Closing handler return at once, so no confirmation is shown.
    ''' </summary>
    Public Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        RegistrationInfo.HasAcceptedUserAgreement = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' With the flag cleared, Closing asks for confirmation while IsWarningClose is True, and
    ''' answering No keeps the form open.
    ''' </summary>
    Public Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        RegistrationInfo.HasAcceptedUserAgreement = False
        Me.Close()
    End Sub


    Public Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        MoveNext()
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        MovePrev()
    End Sub

    ''' <summary>
    ''' After a Yes, the stored settings are cleaned and the warning turned off, so the form closes
    ''' without a second prompt.
    ''' </summary>
    Private Sub lblUnregester_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUnregester.DoubleClick

        Dim result As DialogResult
        Dim MessageToDisplay As String = "Do you want to unregister your project?"
        result = MessageBoxHelper.ShowQuestion(Me, MessageToDisplay, _
                        MessageBoxButtons.YesNo)

        If (result = System.Windows.Forms.DialogResult.Yes) Then
            RegistrationInfo.CleanSetting()
            Me.IsWarningClose = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A failure to start the browser is reported in a message box with the address to open by
    ''' hand, not thrown.
    ''' </summary>
    Private Sub lklPrivacy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklPrivacy.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/company/privacy.aspx")
        Catch ex As Exception
            MessageBoxHelper.ShowInformation(Me, "There was an error loading the Policy webpage. Open up http://www.vendor.example/company/privacy.aspx in your Internet browser")
        End Try
    End Sub

    Private Sub WizardForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' An accepted agreement bypasses the confirmation entirely, whatever IsWarningClose is.
        If RegistrationInfo.HasAcceptedUserAgreement Then Return

        If Me.m_IsWarningClose Then
            Dim result As DialogResult
            Dim MessageToDisplay As String = "Do you want to cancel the registration and close " + Registration.m_ProductName + "?"
            result = MessageBoxHelper.ShowQuestion(Me, MessageToDisplay, _
                            Text, MessageBoxButtons.YesNo)
            ' Any answer other than Yes cancels the close.
            If result <> DialogResult.Yes Then e.Cancel = True
        End If
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' Finish skips the warning but leaves HasAcceptedUserAgreement unchanged.
        m_IsWarningClose = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' In ChangeSidePic, each member's name plus ".jpg" is appended to a namespace prefix to form a
    ''' manifest resource name.
    ''' </summary>
    Public Enum SidePicture
        SideClock
        SideFlag
        SideKeys
        SideMoney
    End Enum

    Public Sub ChangeSidePic(ByVal pic As SidePicture)
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' SideFlag looks up a name ending in ".SideFlag.jpg"; GetManifestResourceStream returns
        ' Nothing when no resource has that name, and the Bitmap constructor then throws.
        Dim pageStream As System.IO.Stream = assembly.GetManifestResourceStream("CYVETO.Framework.Registration." + pic.ToString + ".jpg")
        Me.sidePanel.BackgroundImage = New System.Drawing.Bitmap(pageStream)
    End Sub

    Public Sub SetMnemonics(ByVal ctrl As Control)
        ' Puts b and n, the mnemonic letters of the Back and Next captions, into the table given
        ' to Mnemonics.Apply; the table starts with room for 26 entries.
        Dim mnemonicsList As Hashtable = New Hashtable(26)
        mnemonicsList.Add("b"c, Nothing)

        mnemonicsList.Add("n"c, Nothing)

        Mnemonics.Apply(ctrl, mnemonicsList)
    End Sub

    Private Sub lblVersion_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblVersion.LinkClicked
        Dim document As XmlDocument = New XmlDocument
        Dim nodeVersion As XmlNode
        Dim currentVersion As Version
        Dim latestVersion As Version
        Try
            Dim settings As XmlReaderSettings = New XmlReaderSettings
            ' Any DTD in the downloaded file is ignored rather than processed.
            settings.DtdProcessing = DtdProcessing.Ignore
            Using reader As XmlReader = XmlReader.Create("http://www.vendor.example/download/registrationinfo.xml", settings)
                document.Load(reader)
            End Using
            nodeVersion = document.SelectSingleNode("info/currentVersion")
            currentVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            currentVersion = New Version(currentVersion.Major.ToString + "." + currentVersion.Minor.ToString)
            latestVersion = New Version(nodeVersion.InnerText)

            ' Only a strictly newer remote version is announced; an equal or older one reports the
            ' current version as the latest.
            If latestVersion.CompareTo(currentVersion) > 0 Then
                MessageBoxHelper.ShowInformation(Me, "The latest version is " + latestVersion.ToString())
            Else
                MessageBoxHelper.ShowInformation(Me, "You are running the latest version")
            End If
        Catch ex As Exception
            MessageBoxHelper.ShowError(Me, "There was an error getting the newest version" + vbCrLf + ex.Message)
        End Try
    End Sub
End Class
