Imports NUnit.Framework

Namespace UnitTests

    ''' <summary>
    ''' The licence check on this machine: the settings file beside the part and the registry key, both
    ''' cleared before and after each test.
    ''' </summary>
    <TestFixture()> _
    Public Class RegistrationTests

        ''' <summary>
        ''' Every test builds its registration here as a Uses trial of the given length. The tests
        ''' rely on separate instances sharing the same saved licence state, so a second instance
        ''' reads what the first one wrote.
        ''' </summary>
        Private Function NewRegistration(ByVal trialUses As Integer) As Registration
            Return New Registration(enumRegisterType.Uses, trialUses, "RegistrationTests", New Version(1, 0), "", "", "")
        End Function

        ''' <summary>
        ''' This runs as both SetUp and TearDown, so each test starts as a first run and leaves no
        ''' saved state behind for the next one.
        ''' </summary>
        <SetUp(), TearDown()> _
        Public Sub CleanSetting()
            NewRegistration(1).CleanSetting()
        End Sub

        <Test()> _
        Public Sub FirstRunIsTrialAndUsesOneUse()
            Dim reg As Registration = NewRegistration(10)
            ' The first check on a 10-use trial counts one run. The status becomes Trialling, and
            ' a fresh instance then reads 9 uses remaining, so the use was saved and not only held
            ' in memory.
            reg.IsRegistered(True)

            Assert.AreEqual(RegistrationStatus.Trialling, reg.RegistrationStatus)
            Assert.AreEqual(9, NewRegistration(10).Setting.UsesRemaining)
        End Sub

        <Test()> _
        Public Sub UsedUpTrialEndsUnregistered()
            ' The first run spends the only use of a 1-use trial. The second instance then starts
            ' with none left, and its check reports Unregistered.
            NewRegistration(1).IsRegistered(True)

            Dim reg As Registration = NewRegistration(1)
            reg.IsRegistered(True)

            Assert.AreEqual(RegistrationStatus.Unregistered, reg.RegistrationStatus)
        End Sub

        <Test()> _
        Public Sub WizardWalksFromIntroToMethodAndBack()
            Using wizard As New WizardForm(NewRegistration(10))
                wizard.Show()
                wizard.PushPage(New ctl00Intro)
                wizard.MoveNext()
                Assert.IsInstanceOf(GetType(ctl02Method), wizard.CurrentPage)

                ' The method page works out this machine's lock key on its own thread and shows it.
                Dim pcID As TextBox = CType(wizard.CurrentPage, ctl02Method).txtPCID
                ' The key is filled in from another thread, so this pumps messages for up to 10
                ' seconds until the box fills. If it never fills, the assertion below fails on an
                ' empty string.
                Dim started As Date = Date.Now
                Do While pcID.Text = String.Empty AndAlso Date.Now.Subtract(started).TotalSeconds < 10
                    Application.DoEvents()
                Loop
                Assert.AreEqual(LockHelper.GetLockKey(), pcID.Text)

                ' Back returns to the intro page that was pushed before the method page.
                wizard.MovePrev()
                Assert.IsInstanceOf(GetType(ctl00Intro), wizard.CurrentPage)
            End Using
        End Sub

        <Test()> _
        Public Sub DetailsPageRefusesShortPasswordAndTakesLongerOne()
            Using wizard As New WizardForm(NewRegistration(10))
                wizard.Show()
                Dim page As New ctl05Details1
                wizard.PushPage(page)
                ' Every other field is filled, so only the password decides Valid. Passwords of 3
                ' and 4 characters sit on either side of the shortest length the page accepts.
                For Each box As TextBox In New TextBox() {page.txtFirstName, page.txtLastName, page.txtIndustry, page.txtState, page.txtCountry}
                    box.Text = "x"
                Next

                page.txtPassword.Text = "abc"
                page.txtReEnter.Text = "abc"
                Assert.IsFalse(page.Valid(), "a password of 3 characters")

                page.txtPassword.Text = "abcd"
                page.txtReEnter.Text = "abcd"
                Assert.IsTrue(page.Valid(), "a password of 4 characters")
            End Using
        End Sub

        <Test()> _
        Public Sub PaymentPageKeepsTheMethodPickedWithoutAndWithAClick()
            Dim reg As Registration = NewRegistration(10)
            reg.ProductInfo = New CYVETOWebService.Product
            Using wizard As New WizardForm(reg)
                wizard.Show()
                Dim page As New ctl08Payment
                wizard.PushPage(page)

                ' Picked with the keyboard, before the combo is ever clicked.
                page.cboPaymentType.SelectedIndex = 2
                ' Index 2 of the combo is Cheque, and choosing it shows the cheque details box.
                Assert.AreEqual("Cheque", page.cboPaymentType.SelectedItem)
                Assert.IsTrue(page.txtAusChequeDetails.Visible)

                ' A click on the combo once a method is chosen.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(page.cboPaymentType, New Object() {EventArgs.Empty})
                ' A click raised through the protected OnClick must leave the chosen method and
                ' its details box as they were.
                Assert.AreEqual("Cheque", page.cboPaymentType.SelectedItem)
                Assert.IsTrue(page.txtAusChequeDetails.Visible)
            End Using
        End Sub

    End Class

End Namespace
