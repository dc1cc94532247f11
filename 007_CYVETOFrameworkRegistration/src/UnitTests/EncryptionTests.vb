Imports System.Net
Imports System.Security.Cryptography
Imports NUnit.Framework

Namespace UnitTests

    <TestFixture(), Category("NeedsServer")> _
    Public Class EncryptionTests

        <Test()> _
        Public Sub EncryptCardNumber()

            Assert.IsTrue(IsPaymentValid())

        End Sub

        Private Function IsPaymentValid() As Boolean

            ' Build card holders details
            Dim creditCardDetails As New CYVETOPaymentSystem.CreditCardDetails()

            ' Build the payment information
            Dim paymentDetails As New CYVETOPaymentSystem.PaymentDetails()

            ' Build the client details
            Dim orderinfo As New CYVETOPaymentSystem.OrderInfo()

            ' Test credit card number
            creditCardDetails.CreditCardNumber = Encryption.Encrypt("5555555555554444")

            ' Both Credit and transaction(debit) cards have expiry date
            ' Field should be two digits.
            creditCardDetails.ExpiryMonth = "05"

            ' Two digit expiry year field is required
            creditCardDetails.ExpiryYear = "09"

            ' Card type
            creditCardDetails.CreditCardType = CYVETOPaymentSystem.CreditCardType.VISA

            ' Three-digit number on the back of the card
            creditCardDetails.VerificationNumber = "123"

            ' Card holder name on card
            creditCardDetails.CreditCardName = "Jane Citizen"

            ' Charge to the credit card
            paymentDetails.Amount = 100

            ' Charge to this credit card is currency type AUD
            paymentDetails.Currency = CYVETOPaymentSystem.CurrencyType.AUD

            ' Build the current web sites IP address
            Dim ips As IPHostEntry = Dns.Resolve(Dns.GetHostName)

            ' Current web sites IP Address
            orderinfo.SenderIPAddress = ips.AddressList.GetValue(0).ToString()

            ' Take a random number between 0 and the system maximum random number 
            ' e.g. 0 to 2,147,483,647
            Dim random As New Random

            ' Create our random order number
            orderinfo.OrderNumber = random.Next.ToString

            ' Submit our request to the webservice
            Dim ccResult As CYVETOPaymentSystem.CCValidationResult = _
             WebServiceHelper.GetPaymentService().IsCreditCardValid(creditCardDetails, orderinfo, paymentDetails)

            ' Check the encryption matches
            Dim encrypedOK As Boolean = Encryption.VerifyData(orderinfo.OrderNumber, ccResult.EncryptedOrderNumber)

            If encrypedOK Then
                Return True
            End If
            Return False

        End Function

    End Class

End Namespace
