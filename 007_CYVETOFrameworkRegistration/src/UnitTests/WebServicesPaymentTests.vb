Imports System.Net
Imports CYVETO.Framework.Registration.CYVETOPaymentSystem
Imports NUnit.Framework

Namespace UnitTests

    <TestFixture(), Category("NeedsServer")> _
    Public Class WebServicesPaymentTests

        ' private member variables kept private (unless used by more than 1 test) and prefixed with m_
        Private m_webs As PaymentSystem
        Private m_creditCardDetails As New CreditCardDetails
        Private m_paymentDetails As New PaymentDetails
        Private m_orderinfo As New OrderInfo

        'Test Transaction
        '“This is a test transaction only. Real credit cards will not be billed or charged.
        '1) If you are in a location other than Australia, please click on the "Successful Payment" button below to test the purchase process
        '2) If you are in Australia, please complete order information using Visa card number 4444333322221111. 
        'Leave the Verification Number as 123 or some other number of your choice. Please NOTE that after approval 
        'completes, you will see a SUCCESSFUL PAYMENT message and will receive your activation code via e-mail.”

        <SetUp()> _
        Public Sub Init()

            m_webs = WebServiceHelper.GetPaymentService()

            ' Build CreditCardDetails
            Dim date1 As DateTime = System.DateTime.Now.AddMonths(1)

            m_creditCardDetails.CreditCardNumber = Encryption.Encrypt("4444333322221111")

            m_creditCardDetails.ExpiryMonth = date1.Month.ToString("00")
            m_creditCardDetails.ExpiryYear = date1.ToString("yy")
            m_creditCardDetails.CreditCardType = CreditCardType.VISA
            m_creditCardDetails.VerificationNumber = "123"
            m_creditCardDetails.CreditCardName = "Test Transaction"

            ' build PaymentDetails
            m_paymentDetails.Amount = 1.5
            m_paymentDetails.Currency = CurrencyType.AUD

            Dim ips As IPHostEntry = Dns.Resolve(Dns.GetHostName)

            m_orderinfo.SenderIPAddress = ips.AddressList.GetValue(0).ToString()

            Dim ran As New Random

            m_orderinfo.OrderNumber = ran.Next.ToString()
        End Sub

        <TearDown()> _
        Public Sub Dispose()

        End Sub

        <Test()> _
        Public Sub IsCreditCardValid()

            ' Call the method from the web service proxy
            Dim ccResult As CCValidationResult = m_webs.IsCreditCardValid( _
             m_creditCardDetails, m_orderinfo, m_paymentDetails)

            ' If we used valid parameters there can be no error
            Assert.IsTrue(ccResult.Result, "Should not have failed as valid CC details were passed in")
        End Sub

        <Test()> _
        Public Sub SubmitPayment()

            Assert.IsTrue(m_webs.TestSubmitPayment(), "There is a problem with the Credit Card Web Service")
        End Sub

    End Class

End Namespace
