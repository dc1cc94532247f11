''' <summary>
''' Runs the final, working step of the registration wizard. When the page loads, it locks the
''' wizard buttons and shows a progress window. It then saves the contact details, lodges the order,
''' charges the credit card where one is used and emails a confirmation. The progress form is stored
''' in frmWorking so that LodgeOrder can move it forward, which means LodgeOrder depends on LoadData
''' having created it. LodgeOrder also stores the payment outcome in paymentResult and sets
''' RegistrationInfo.Order.IsPaid. LoadData reads both afterwards to build the receipt and to choose
''' between Next, which leads to the registered page, and Finish.
''' </summary>
Friend Class ctl09Working
    Inherits WizardPage

    Dim EmailError As Boolean = False

    Dim strHtmlFile As New Text.StringBuilder

#Region " Overridden Methods "
    Public Overrides Sub LoadData()
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideFlag)
        With ParentWizardForm
            ' Navigation is locked while the server calls run. Cancel stays enabled but hidden,
            ' and it is made visible again only on the failure paths below.
            .btnNext.Visible = False
            .btnPrevious.Visible = False
            .btnFinish.Enabled = False
            .btnFinish.Visible = True
            .btnAccept.Visible = False
            .btnCancel.Visible = False
            .btnCancel.Enabled = True
        End With

        Dim details As CYVETOWebService.clsContactFullDetails = RegistrationInfo.ContactDetail
        ' The receipt is cleared on every load so that only this run's outcome is shown.
        txtReceipt.Text = ""

        Try
            ' This is kept in a field so that LodgeOrder can advance the bar to 60, 80 and 90.
            frmWorking = New WindowsUI.ProgressForm("Connecting to CYVETO Servers")
            With frmWorking
                .CancelEnabled = False
                .ShowInTaskbar = True
                .ProgressValue = 30
                .Message = "Please wait while the operation is being completed..."
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
                .Refresh()
            End With
            ' VB's Or does not short-circuit, so RegisterUser runs every time. An order number
            ' already above zero still lets lodging go ahead even if saving the details failed.
            If RegisterUser(details) Or RegistrationInfo.Order.OrderNumber > 0 Then
                If LodgeOrder(details) = False Then
                    WindowsUI.MessageBoxHelper.ShowError(Me.Parent, _
                        "The order was not successful." & Environment.NewLine & _
                        Environment.NewLine & _
                        "Please contact CYVETO on info@vendor.example to complete your order manually.")
                    ' This early Exit Sub still passes through the Finally block, so the form's
                    ' Close is called a second time there.
                    frmWorking.Close()
                    ParentWizardForm.btnCancel.Visible = True
                    Exit Sub
                End If
            Else
                WindowsUI.MessageBoxHelper.ShowError(Me.Parent, _
                    "There was an error updating your details on our servers." & _
                    Environment.NewLine & _
                    "Please try again later. If the problem persists please email info@vendor.example and we will process your order manually.")
                frmWorking.Close()
                ParentWizardForm.btnCancel.Visible = True
                Exit Sub
            End If
        Finally
            'Watch for Error !!
            frmWorking.Close()
        End Try

        ' Within this class, IsPaid becomes True only in LodgeOrder's approved branch, and there
        ' it equals the signature check. That branch is also where paymentResult receives the
        ' values read here.
        If RegistrationInfo.Order.IsPaid Then
            txtReceipt.Text = "Payment " & paymentResult.PaymentStatus.ToString
            txtReceipt.Text &= Environment.NewLine & _
                "Please keep this receipt details for your records and for communication with us regarding this product" & _
                Environment.NewLine & Environment.NewLine & _
                paymentResult.ReceiptNumber & Environment.NewLine & "Transaction XID:" & paymentResult.TransactionIdentifier

            'User can only register after payment has been approved
            RegistrationInfo.UserRegisterInfo()
        End If

        ' A paid order moves on through OnNext. Otherwise the user can only finish.
        If RegistrationInfo.Order.IsPaid Then
            ParentWizardForm.btnNext.Enabled = True
            ParentWizardForm.btnNext.Visible = True
        Else
            ParentWizardForm.btnFinish.Enabled = True
        End If
    End Sub
    Public Overrides Sub SaveData()
        'Nothing to do here
    End Sub
    Public Overrides Sub OnNext()
        Dim details As CYVETOWebService.clsContactFullDetails = RegistrationInfo.ContactDetail
        If RegistrationInfo.Order.IsPaid Then
            ' OnNext does nothing unless the order is paid, so Next advances only after a
            ' confirmed payment.
            RegistrationInfo.Log("PRDFT")
            ParentWizardForm.PushPage(New ctl11Registered())
        End If
    End Sub
    Public Overrides Function Valid() As Boolean
        Return True
        'validation handled in frm
    End Function
#End Region

#Region " Working Methods "
    Private frmWorking As WindowsUI.ProgressForm
    Private paymentResult As CYVETOPaymentSystem.PaymentResult

    Friend Function RegisterUser(ByVal details As CYVETOWebService.clsContactFullDetails) As Boolean
        Dim reg As CYVETOWebService.Registration = WebServiceHelper.GetRegistrationService

        Try
            ' Both branches make the same call. The result therefore depends only on whether
            ' SaveContactDetail throws, which returns False after tracing.
            If RegistrationInfo.ContactID = 0 Then
                'not a valid client registered lets add him baby!
                RegistrationInfo.SaveContactDetail()
                Return True
            Else
                RegistrationInfo.SaveContactDetail()
                Return True
            End If
        Catch ex As Exception
            ' The trace level comes from configuration, and the message is written only when error
            ' tracing is switched on.
            Dim errorSwitch As New TraceSwitch("myTraceSwitch", "Will get value from config file if it exists")
            Trace.WriteLineIf(errorSwitch.TraceError, _
                "Error occured in ctl08Working.RegisterUser at " & Now.ToString() & ": " & ex.Message)

            Return False
        End Try

    End Function
    Friend Function LodgeOrder(ByVal details As CYVETOWebService.clsContactFullDetails) As Boolean
        Dim orderString As String = String.Empty
        ' Comments are included only when longer than one character. The "|" characters separate
        ' the fields of the order note.
        If RegistrationInfo.Order.Comments.Length > 1 Then
            orderString += "Notes: " & RegistrationInfo.Order.Comments
            orderString += "|" 'for writing to new line
        End If

        orderString += "Computer ID: " & RegistrationInfo.MachineID & " | "
        orderString += "Payment Method " & RegistrationInfo.Order.PaymentType & " | "

        Dim reg As CYVETOWebService.Registration = WebServiceHelper.GetRegistrationService
        Dim res As Boolean = True
        Dim totalDiscountAmount As Decimal = 0.0

        Dim amtInAud As Decimal = (RegistrationInfo.ProductInfo.ProductSellAmtAUD)

        Dim prod As New CYVETOWebService.ProdSubmitOrder
        With prod
            .ProdID = RegistrationInfo.ProductInfo.ProdID
            .Quantity = 1
            .DiscountPercent = 0
        End With

        Dim arr As New ArrayList
        arr.Add(prod)

        Try
            frmWorking.ProgressValue = 60
            totalDiscountAmount = 0
            ' A discount value of 0.1 is passed only when the contact's currency is AUD; otherwise
            ' it is 0.
            If RegistrationInfo.ContactDetail.CurrencyID = CYVETOPaymentSystem.CurrencyType.AUD.ToString Then
                totalDiscountAmount = 0.1
            End If


            ' An order is submitted only if none exists yet, so reloading the page does not lodge
            ' it twice. The loop allows up to three attempts. On success, count is set to 2 and
            ' then incremented to 3, which ends the loop. For example, if the first attempt fails,
            ' count goes from 0 to 1, and if the second succeeds, count goes to 2 and then 3. An
            ' exception on the third attempt is rethrown to the outer Catch.
            If RegistrationInfo.Order.OrderNumber = 0 Then
                Dim count As Integer = 0
                While count <= 2
                    Try
                        RegistrationInfo.Order.OrderNumber = reg.ClientSubmitOrder2( _
                            RegistrationInfo.ContactID, arr.ToArray, totalDiscountAmount, orderString)
                        count = 2
                    Catch e As Exception
                        If count = 2 Then
                            Throw e
                        End If
                    End Try
                    count += 1
                End While
            End If
            frmWorking.ProgressValue = 80

            If RegistrationInfo.Order.OrderNumber > 0 Then
                If RegistrationInfo.Order.IsPayingByCreditCard = True Then
                    ' The invoice ID is set to the new order number before the charge is
                    ' submitted.
                    ctl08Payment.orderinfo.InvoiceID = RegistrationInfo.Order.OrderNumber.ToString

                    paymentResult = WebServiceHelper.GetPaymentService.SubmitPayment(ctl08Payment.creditCardDetails, ctl08Payment.paymentDetails, ctl08Payment.orderinfo)
                    ' This checks the signature that the payment service returned against the
                    ' order number. If it fails, the order stays unpaid even when approved,
                    ' because the approved branch assigns signatureVerified.
                    Dim signatureVerified As Boolean = Encryption.VerifyData(ctl08Payment.orderinfo.OrderNumber, paymentResult.OrderNumberSignature)
                    If signatureVerified = False Then
                        WindowsUI.MessageBoxHelper.ShowInformation(Me, "Cannot confirm the payment result" + Environment.NewLine + " Please contact CYVETO to register this product")
                        RegistrationInfo.Order.IsPaid = False

                    End If

                    If paymentResult.PaymentStatus = CYVETOPaymentSystem.PaymentStatusEnum.Approved Then
                        RegistrationInfo.Order.IsPaid = signatureVerified
                    Else
                        ' A declined or other non-approved status is shown both in the receipt box
                        ' and in a message, and the order is marked unpaid.
                        Dim msg As String = "Transaction " & paymentResult.PaymentStatus.ToString & Environment.NewLine & _
                            "The server response was: " & paymentResult.ResponseText
                        txtReceipt.Text = msg
                        WindowsUI.MessageBoxHelper.ShowInformation(Me, msg)
                        RegistrationInfo.Order.IsPaid = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure while lodging or paying is published and makes the method return False,
            ' even if an order number was already assigned.
            Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager.Publish(ex)
            res = False
        End Try

        frmWorking.ProgressValue = 90
        'email invoice 

        If res And RegistrationInfo.Order.OrderNumber > 0 Then
            Try
                Dim emailResult As Boolean = False
                emailResult = reg.ClientOrderConfirmationEmail2(arr.ToArray, totalDiscountAmount, amtInAud, _
                    RegistrationInfo.Order.OrderNumber, RegistrationInfo.Order.PaymentType, _
                    details.FirstName, details.Email, RegistrationInfo.ContactDetail.CurrencyID)
                If emailResult = False Then
                    Throw New Exception("Mail Failed to send")
                End If
            Catch ex As Exception
                WindowsUI.MessageBoxHelper.ShowInformation(Me, _
                "There was an error sending the confirmation email to you." & Environment.NewLine & _
                "Rest assured that it has been lodged and CYVETO will be getting in contact with you.")
            End Try

            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
