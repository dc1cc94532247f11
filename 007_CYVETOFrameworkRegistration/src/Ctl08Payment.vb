' Collects the payment method for an order on one page of a registration wizard, shows the
' product's local and billed prices, and copies the choices into the shared order record. Choosing
' a payment type shows only the matching input area and re-runs Valid. Valid checks the card
' fields locally and then asks the payment web service to approve the card. The card, payment and
' order objects are Shared, so every instance of the page fills and sends the same three objects.
' The hasErrors flag ties the checks together by letting only the first failing field take focus.
Imports CYVETO.Framework.WindowsUI

Partial Friend Class ctl08Payment

    ''' <summary>
    ''' These objects are filled by IsPaymentValid just before the service call and are passed to it
    ''' together.
    ''' </summary>
    Public Shared creditCardDetails As CYVETOPaymentSystem.CreditCardDetails = New CYVETOPaymentSystem.CreditCardDetails
    Public Shared paymentDetails As CYVETOPaymentSystem.PaymentDetails = New CYVETOPaymentSystem.PaymentDetails
    Public Shared orderinfo As CYVETOPaymentSystem.OrderInfo = New CYVETOPaymentSystem.OrderInfo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Valid resets this flag and each failing check sets it. SetFocus reads it, so only the first
    ''' failing field in a pass gets focus.
    ''' </summary>
    Dim hasErrors As Boolean = False

    ''' <summary>
    ''' Runs when the wizard shows this page. Next becomes "Order Now" and Finish stays disabled, so
    ''' the order can only go forward through OnNext.
    ''' </summary>
    Public Overrides Sub LoadData()


        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideMoney)

        With ParentWizardForm
            .btnNext.Visible = True
            .btnNext.Enabled = True
            .btnNext.Text = "&Order Now"
            .btnFinish.Enabled = False
            .btnPrevious.Visible = True
            .btnPrevious.Enabled = True
            .btnPrevious.Text = "< &Back"
        End With

        Me.UpdateProductPrice()

    End Sub

    ''' <summary>
    ''' Saves the chosen payment details into the order record, including the card details and
    ''' comments. The direct-debit text is saved only while its box is visible, otherwise Details is
    ''' emptied. The cheque box text is not saved here.
    ''' </summary>
    Public Overrides Sub SaveData()

        With RegistrationInfo.Order
            .PaymentType = Convert.ToString(cboPaymentType.SelectedItem)
            .CardName = txtCardName.Text
            .CardNumber = txtCardNo.Text
            .CardExpiryDate = txtExpiryDate.Text
            .Comments = txtComments.Text


            If txtAusdirectDetails.Visible Then
                .Details = txtAusdirectDetails.Text
            Else
                .Details = String.Empty
            End If

        End With
    End Sub ' SaveData


    ''' <summary>
    ''' After this page, the wizard moves on to the ctl09Working page.
    ''' </summary>
    Public Overrides Sub OnNext()
        ParentWizardForm.PushPage(New ctl09Working)
    End Sub

    Private Sub ctl08Payment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAusChequeDetails.Visible = False
        txtAusdirectDetails.Visible = False

        pnlCreditCard.Visible = False
        txtComments.Text = RegistrationInfo.Order.Comments

        ' Placeholder entries, replaced at once by the whole list from the click handler.
        cboPaymentType.Items.AddRange(New Object() {"Please Select", "", "", "", "", "", "", "", "", ""})
        ' Calls the click handler directly so the real list is built before the first validation
        ' runs.
        cboPaymentType_Refresh(cboPaymentType, EventArgs.Empty)
        Me.Valid()
        ParentWizardForm.SetMnemonics(Me)
    End Sub

    Private Sub cboPaymentType_Refresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentType.Click
        ' Once "Cheque" is in the list, the full list has already been built. Returning here stops
        ' each click from clearing the items and losing the selection.
        If cboPaymentType.Items.Contains("Cheque") Then Return
        cboPaymentType.Items.Clear()

        ' The card entries are the enum names themselves, so IsPaymentValid can parse the selected
        ' text back into a CreditCardType.
        Dim ccType() As String = [Enum].GetNames(GetType(CYVETOPaymentSystem.CreditCardType))


        ' The order of these four fixed entries matters. Valid treats any index above 3 as a
        ' credit card.
        cboPaymentType.Items.AddRange(New Object() {"Please Select", "Already have Account with CYVETO", "Cheque", "Direct Debit (EFT)"})

        cboPaymentType.Items.AddRange(ccType)
    End Sub

    Private Sub cboPaymentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentType.SelectedIndexChanged
        'Set everything back
        txtAusChequeDetails.Visible = False
        txtAusdirectDetails.Visible = False
        pnlCreditCard.Visible = False

        'We clear the combobox when user input invalid entry in any other 
        'controls,we set the default index to 0
        If cboPaymentType.SelectedItem Is Nothing Then
            ' Setting index 0 raises this event again, which handles "Please Select". If the list
            ' is empty, the assignment throws and the handler just returns.
            Try
                cboPaymentType.SelectedIndex = 0
            Catch
                Return

            End Try
        End If

        Select Case cboPaymentType.SelectedItem.ToString
            Case "Please Select"
            Case "Already have Account with CYVETO"
            Case "Cheque"
                txtAusChequeDetails.Visible = True
            Case "Direct Debit (EFT)"
                txtAusdirectDetails.Visible = True
            ' Any entry not listed above is one of the card type names added from the enum.
            Case Else
                pnlCreditCard.Visible = True
        End Select
        Me.Valid()
    End Sub

    Private Sub txtCardName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardName.LostFocus
        ' A True result from CheckFilled counts as a failure. The same pattern is used for the
        ' other three card fields.
        If Validation.CheckFilled(txtCardName, errErrorProvider) Then
            ' Check field is filled
            SetFocus(txtCardName)
            hasErrors = True
        End If
    End Sub

    Private Sub txtCardNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardNo.LostFocus
        If Validation.CheckFilled(txtCardNo, errErrorProvider) Then
            ' Check field is filled
            SetFocus(txtCardNo)
            hasErrors = True
        End If
    End Sub

    Private Sub txtExpiryDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpiryDate.LostFocus
        If Validation.CheckFilled(txtExpiryDate, errErrorProvider) Then
            ' Check field is filled
            SetFocus(txtExpiryDate)
            hasErrors = True
        End If
    End Sub

    Private Sub txtVerificationNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerificationNumber.LostFocus
        If Validation.CheckFilled(txtVerificationNumber, errErrorProvider) Then
            ' Check field is filled
            SetFocus(txtVerificationNumber)
            hasErrors = True
        End If
    End Sub

    ''' <summary>
    ''' Focus moves only while no earlier check in the current pass has failed.
    ''' </summary>
    Private Sub SetFocus(ByVal objTextField As TextBox)
        If Not hasErrors Then
            objTextField.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Shows prices only when the sell amount is positive. Otherwise the boxes keep their text. A
    ''' "~" before the local price marks it as a conversion from another currency, for example "~"
    ''' plus the amount plus " NZD". AUD prices get " (including GST)". The billed price is always
    ''' the AUD amount.
    ''' </summary>
    Private Sub UpdateProductPrice()

        'Update the relevant items with the correct details
        txtProduct.Text = RegistrationInfo.ProductInfo.ProdName
        If RegistrationInfo.ProductInfo.ProductSellAmt > 0 Then
            If RegistrationInfo.ContactDetail.CurrencyID <> CYVETOPaymentSystem.CurrencyType.AUD.ToString Then
                txtLocalPrice.Text = "~"
            Else
                txtLocalPrice.Text = ""
            End If
            txtLocalPrice.Text &= RegistrationInfo.ProductInfo.ProductSellAmtUSER.ToString("c") & " "
            txtLocalPrice.Text &= RegistrationInfo.ContactDetail.CurrencyID.ToString
            If RegistrationInfo.ContactDetail.CurrencyID = CYVETOPaymentSystem.CurrencyType.AUD.ToString Then
                txtLocalPrice.Text &= " (including GST)"
            End If

            txtBilledPrice.Text = RegistrationInfo.ProductInfo.ProductSellAmtAUD.ToString("c") & " AUD"
            If RegistrationInfo.ContactDetail.CurrencyID = CYVETOPaymentSystem.CurrencyType.AUD.ToString Then
                txtBilledPrice.Text &= " (including GST)"
            End If
        End If

    End Sub

    ''' <summary>
    ''' The card number is sent through Encryption.Encrypt before it goes to the service. The expiry
    ''' month and year are the first and last two characters of the trimmed text. The amount is
    ''' always the AUD sell amount.
    ''' </summary>
    Private Function IsPaymentValid() As Boolean

        creditCardDetails.CreditCardNumber = Encryption.Encrypt(txtCardNo.Text)
        creditCardDetails.ExpiryMonth = Strings.Left(txtExpiryDate.Text.Trim, 2)
        creditCardDetails.ExpiryYear = Strings.Right(txtExpiryDate.Text.Trim, 2)
        creditCardDetails.CreditCardType = [Enum].Parse(GetType(CYVETOPaymentSystem.CreditCardType), cboPaymentType.SelectedItem.ToString)
        creditCardDetails.VerificationNumber = txtVerificationNumber.Text
        creditCardDetails.CreditCardName = txtCardName.Text

        paymentDetails.Amount = RegistrationInfo.ProductInfo.ProductSellAmtAUD
        paymentDetails.Currency = CYVETOPaymentSystem.CurrencyType.AUD

        'Get the user IP address
        Dim ipHostInfo As System.Net.IPHostEntry = System.Net.Dns.Resolve(System.Net.Dns.GetHostName())
        ' Uses the first address resolved for the local host name.
        orderinfo.SenderIPAddress = ipHostInfo.AddressList.GetValue(0).ToString


        Dim result As CYVETOPaymentSystem.CCValidationResult

        Dim rand As New Random
        ' A new random non-negative integer is used as the order number on every check.
        orderinfo.OrderNumber = rand.Next().ToString()


        Try

            result = WebServiceHelper.GetPaymentService.IsCreditCardValid(creditCardDetails, orderinfo, paymentDetails)
        Catch ex As Exception
            ' A connection failure is shown to the user in a message box.
            MessageBoxHelper.ShowError(Parent, "Failed to connect to server" & vbCrLf & ex.Message)
        End Try

        If result.Result Then
            Return True
        End If

        ' A rejection shows the service's own result text as a warning.
        MessageBoxHelper.ShowWarning(Parent, result.ResultText)
        Return False

    End Function ' IsPaymentValid



    Public Overrides Function Valid() As Boolean
        hasErrors = False

        Dim e As System.EventArgs = Nothing
        Dim sender As Object = Nothing

        ' Index 0 is "Please Select", so keeping the placeholder counts as no method chosen.
        If cboPaymentType.Text = "" Or cboPaymentType.SelectedIndex = 0 Then
            errErrorProvider.SetError(cboPaymentType, "Please select a payment method.")
            hasErrors = True
        Else
            errErrorProvider.SetError(cboPaymentType, "")
        End If

        ' The card checks run only for entries after the four fixed ones, i.e. card types.
        ' Choosing "Cheque" (index 2) skips them all.
        If cboPaymentType.SelectedIndex > 3 Then
            ' The fill checks run in this order: name, number, verification number, expiry. With
            ' the earlier checks, the first empty field in that order takes focus.
            txtCardName_LostFocus(sender, e)
            txtCardNo_LostFocus(sender, e)
            txtVerificationNumber_LostFocus(sender, e)
            txtExpiryDate_LostFocus(sender, e)

            'Check card number is valid
            If Not Validation.ValidCCCardNumber(txtCardNo.Text.Trim) Then
                Dim errText As String = "The card number you have entered appears to be invalid, please enter it as xxxx xxxx xxxx xxxx."
                errErrorProvider.SetError(txtCardNo, errText)
                If Not hasErrors Then
                    txtCardNo.Focus()
                End If
                hasErrors = True
            Else
                errErrorProvider.SetError(txtCardNo, "")
            End If

            'Check Verification Number is numeric and not empty
            If Not IsNumeric(txtVerificationNumber.Text) Or _
                    txtVerificationNumber.Text.Length > 6 Or _
                    txtVerificationNumber.Text = "" Then
                errErrorProvider.SetError(txtVerificationNumber, "The verification number you have provided must be numeric and be between 1 and 6 digits long")
                If Not hasErrors Then
                    txtVerificationNumber.Focus()
                End If
                hasErrors = True
            Else
                errErrorProvider.SetError(txtVerificationNumber, "")
            End If

            'Check expiry date is valid
            If Not Validation.ValidMMYYDate(txtExpiryDate.Text.Trim) Then
                errErrorProvider.SetError(txtExpiryDate, "The date you have entered appears to be invalid, please enter it in the format mm/yy.")
                If Not hasErrors Then
                    txtExpiryDate.Focus()
                End If
                hasErrors = True
            Else
                errErrorProvider.SetError(txtExpiryDate, "")
                'Verify both month and year are valid dates, if so, ensure that the date is current.
                Dim nMonth As Int16 = Convert.ToInt16(Strings.Left(txtExpiryDate.Text.Trim, 2))
                Dim nYear As Int16 = Convert.ToInt16(Strings.Right(txtExpiryDate.Text.Trim, 2))
                If nYear + 2000 = Now.Year Then
                    'Year is correct, check month
                    If nMonth < Now.Month Then
                        errErrorProvider.SetError(txtExpiryDate, "The date you have entered indicates that your card has expired.")
                        hasErrors = True
                    End If
                ElseIf nYear + 2000 <= Now.Year Then
                    'Year has expired
                    errErrorProvider.SetError(txtExpiryDate, "The date you have entered indicates that your card has expired.")
                    hasErrors = True
                End If
            End If
        End If

        ' Cleared first, so the flag is True only after the service approves the card in this
        ' pass.
        RegistrationInfo.Order.IsPayingByCreditCard = False

        ' The web service is called only when every local check passed and a card type is
        ' selected. Since the selection handler calls Valid, this can happen on every change of
        ' payment type.
        If hasErrors = False And cboPaymentType.SelectedIndex > 3 Then
            Try
                If IsPaymentValid() = False Then
                    hasErrors = True
                    ' Exit Function leaves the return value at its default of False, so the page
                    ' reports itself invalid.
                    Exit Function
                End If
                RegistrationInfo.Order.IsPayingByCreditCard = True

            Catch ex As Exception
                ' Any exception during the payment check, such as a failed enum parse, marks the
                ' page invalid.
                hasErrors = True
            End Try
        End If

        Return hasErrors = False
    End Function

End Class
