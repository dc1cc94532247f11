Imports NUnit.Framework

Namespace UnitTests

    <TestFixture()> _
    Public Class CryptographyHelperTests


        <Test(), Ignore("Expects the ciphertext under the maker's fixed IV, which this copy withholds")> _
        Public Sub EncryptWithCorrect()

            Dim key() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, _
                    9, 10, 11, 12, 13, 14, 15, 16, _
                    17, 18, 19, 20, 21, 22, 23, 24, _
                    25, 26, 27, 28, 29, 30, 31, 32}

            Dim expected As String = "Zud2x87lkHeHfWBehYpIv6dY3hyFqPrW1BMaUqAMn9g="
            Dim actual As String = CryptographyHelper.Encrypt("Testing", key)

            Assert.AreEqual(expected, actual, "Encrypted text differs")

        End Sub

        <Test()> _
        Public Sub EncryptThenDecryptEqualToOriginal()

            ' build args
            Dim key() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, _
                    9, 10, 11, 12, 13, 14, 15, 16, _
                    17, 18, 19, 20, 21, 22, 23, 24, _
                    25, 26, 27, 28, 29, 30, 31, 32}

            ' u - to ensure variables are not mixed up
            ' unencrypted = u
            Dim uOriginal As String = "Testing"
            ' encrypted = e
            Dim eOriginal As String = CryptographyHelper.Encrypt(uOriginal, key)
            ' Decrypted = d
            Dim dOriginal As String = CryptographyHelper.Decrypt(eOriginal, key)

            Assert.AreEqual(uOriginal, dOriginal, "Encrypt then decrypt did not return original text")

        End Sub

        <Test()> _
        Public Sub EncryptWithEmptyString()

            ' WILL NOT WORK IF YOU CHANGE THE KEY FROM MATCHING PUBLIC AND PRIVATE KEYS
            Dim key() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, _
                    9, 10, 11, 12, 13, 14, 15, 16, _
                    17, 18, 19, 20, 21, 22, 23, 24, _
                    25, 26, 27, 28, 29, 30, 31, 32}

            Dim expected As String = String.Empty
            Dim actual As String = CryptographyHelper.Encrypt(String.Empty, key)

            Assert.AreEqual(expected, actual, "Encrypted text differs")

        End Sub

        <Test()> _
        Public Sub EncryptWithNull()

            ' WILL NOT WORK IF YOU CHANGE THE KEY FROM MATCHING PUBLIC AND PRIVATE KEYS
            Dim key() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, _
                    9, 10, 11, 12, 13, 14, 15, 16, _
                    17, 18, 19, 20, 21, 22, 23, 24, _
                    25, 26, 27, 28, 29, 30, 31, 32}

            Dim expected As String = Nothing
            Dim actual As String = CryptographyHelper.Encrypt(Nothing, key)

            Assert.AreEqual(expected, actual, "Encrypted text differs")

        End Sub

        <Test(), Ignore("Expects the ciphertext under the maker's fixed IV, which this copy withholds")> _
        Public Sub EncryptWithDifferentPasswords()

            ' build args
            Dim firstKey() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, _
                    9, 10, 11, 12, 13, 14, 15, 16, _
                    17, 18, 19, 20, 21, 22, 23, 24, _
                    25, 26, 27, 28, 29, 30, 31, 32}
            ' change the first two bytes to 100
            Dim secondKey() As Byte = New Byte() {13, 109, 78, 10, 26, 73, 85, 5, _
                   73, 32, 13, 114, 84, 42, 4, 73, _
                   60, 73, 106, 61, 71, 69, 99, 57, _
                   9, 30, 111, 84, 68, 42, 95, 121}

            ' Ensure that changing the passwords changes the encryption
            ' v - to ensure variables are not mixed up
            ' expected = e
            Dim eExpected As String = "Zud2x87lkHeHfWBehYpIv6dY3hyFqPrW1BMaUqAMn9g="
            ' actual = a
            Dim aActual As String = CryptographyHelper.Encrypt("Testing", firstKey)

            Assert.AreEqual(eExpected, aActual, "Encrypted text differs")

            ' first = firstEncrypted = f
            Dim f1FirstEncrypted As String = CryptographyHelper.Encrypt("Testing", firstKey)
            ' second = secondEncrypted = s2
            Dim s2SecondEncrypted As String = CryptographyHelper.Encrypt("Testing", secondKey)

            Assert.IsTrue(Not (f1FirstEncrypted = s2SecondEncrypted), "Changing the password should change the result.")

        End Sub

    End Class

End Namespace
