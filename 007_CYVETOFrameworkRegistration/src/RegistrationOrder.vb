''' <summary>
''' Holds an order's payment details and progress flags as public fields; Registration.Order creates
''' one on first use, and every flag starts False.
''' </summary>
Friend Class RegistrationOrder
    Public OrderNumber As Integer
    Public PaymentType As String
    Public Comments As String
    Public CardName As String
    Public CardNumber As String
    Public CardExpiryDate As String

    Public Details As String

    Public IsPayingByCreditCard As Boolean = False
    Public IsSubmitted As Boolean
    Public IsPaid As Boolean = False

    Public ReportFilePath As String
End Class
