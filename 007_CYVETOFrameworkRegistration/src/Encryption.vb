Imports System.Security.Cryptography
Imports System.Text

Friend Class Encryption

#Region "Constants"

    Private Const CYVETOPublicKey As String = "<RSAKeyValue><Modulus>sb94FJYvvkMJpy8KUZj0+QCj7VTCZnuD6YL9Ba6iktTmDW4lrOJDPWmoCgDyYmZnBZisczG6A3HS7aco1tGtNOCw9wfUTusIglLXajAFYwpsOF13Rxbb0XL++ZxqWqBCQB8al8m0JpfYEkkSJYFZZyzZqSwevYKGRdf9QAaIWAM=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

#End Region

    ''' <summary>
    ''' Only the public key is loaded, so only the private-key holder can decrypt the result. With
    ''' PKCS#1 v1.5 padding and this 128-byte modulus, input over 117 bytes throws a
    ''' CryptographicException.
    ''' </summary>
    Public Shared Function Encrypt(ByVal messageToEncrypt As String) As String
        ' Declare variables. 
        Dim rsa As New System.Security.Cryptography.RSACryptoServiceProvider

        ' Import the public key into the class instance. 
        rsa.FromXmlString(CYVETOPublicKey)

        ' Encrypt messageToEncrypt as a byte array. 
        Dim messageBytes As Byte()
        ' ASCII turns any non-ASCII character into "?", so the receiver must read the same bytes.
        messageBytes = System.Text.Encoding.ASCII.GetBytes(messageToEncrypt)

        Dim encryptedMessageArray As Byte()
        encryptedMessageArray = rsa.Encrypt(messageBytes, False)

        ' Convert the encrypted message byte array into a string
        ' for displaying.
        Dim encryptedMessage As String
        encryptedMessage = Convert.ToBase64String(encryptedMessageArray)

        Return encryptedMessage
    End Function

    ''' <summary>
    ''' True only when the signature matches the SHA-1 hash of the ASCII bytes under the public key.
    ''' A signature that is not valid Base64 throws FormatException.
    ''' </summary>
    Public Shared Function VerifyData(ByVal messageToVerify As String, ByVal signature As String) As Boolean

        Dim rsa As New System.Security.Cryptography.RSACryptoServiceProvider
        rsa.FromXmlString(CYVETOPublicKey)
        Dim sha As SHA1 = New SHA1CryptoServiceProvider

        ' Verify a signature using the byte arrays containing the data
        ' and the signature.
        Dim dataBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(messageToVerify)
        Dim sig() As Byte = Convert.FromBase64String(signature)

        Return rsa.VerifyData(dataBytes, sha, sig)

    End Function


End Class
