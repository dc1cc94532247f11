Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Class CryptographyHelper

 Private Shared debugTraceSwitch As New TraceSwitch( _
  GetType(CryptographyHelper).FullName, _
  "Trace debug statement for CryptographyHelper.")

#Region "Encryption"
 Public Overloads Shared Function Encrypt(ByVal unencryptedText As String, ByVal password() As Byte) As String
  'if the text is an empty string, return the same
  'this allows the control to return an empty
  'EncryptedData ("") property, and in our control
  'DeserializeOrResetSetting method, we check if
  'the encrypted data is Nothing or equal to "" (empty string)
  'This allows the Serialize method (called in DeserializeOrResetSetting)
  'to pass even with a default RegistrationSetting class when setting is empty
  'which can only occur at the very first launch of the software.
  'When the control changes the EncryptedData to ""
  '(not happening now, since we're returning the empty string),
  '(Nothing, or empty at this point, we will simply serialize
  '("" = Nothing), and we create new registry key/file
  If unencryptedText = String.Empty Then
   Return unencryptedText
  End If
  Dim AESKey As RijndaelManaged = InitializeRijndaelManaged(password)
  Dim encryptor As ICryptoTransform = AESKey.CreateEncryptor
  Dim unencrypted() As Byte = Encoding.Unicode.GetBytes(unencryptedText)
  Dim encrypted() As Byte = Transform(unencrypted, encryptor)

  'return the result as a string for convenience
  Return Convert.ToBase64String(encrypted)
 End Function

 Public Overloads Shared Function Encrypt(ByVal unencryptedText As String) As String
  'generate the encrypted password
  Dim password() As Byte = New Byte(31) {}
  Return Encrypt(unencryptedText, password)
 End Function
#End Region

#Region "Decryption"
 Public Overloads Shared Function Decrypt(ByVal encryptedText As String, ByVal password() As Byte) As String
  If encryptedText = String.Empty Then
   'return an empty string like its encryption analog
   Return String.Empty
  End If
  Dim AESKey As RijndaelManaged = InitializeRijndaelManaged(password)
  Dim decryptor As ICryptoTransform = AESKey.CreateDecryptor
  Dim encrypted() As Byte = Convert.FromBase64String(encryptedText)
  Dim decrypted() As Byte = Transform(encrypted, decryptor)


  'return the result as a string for convenience
  'NOTE: If encryption key does not match the decryption key,
  ' this line will throw an ArgumentException
  'This is reported as a BUG in the current version
  'the method throws RijndaelManaged error instead of Registration Error
  Return Encoding.Unicode.GetString(decrypted)
 End Function

 Public Overloads Shared Function Decrypt(ByVal encryptedText As String) As String
  'generate the encrypted password
  Dim password() As Byte = New Byte(31) {}
  Return Decrypt(encryptedText, password)
 End Function
#End Region

 Private Shared Function Transform(ByVal untransformedData() As Byte, ByVal transformer As ICryptoTransform) As Byte()
  'put the data in the stream for cryptographic
  'transformation
  Dim sourceStream As New MemoryStream
  Dim cryptStream As New CryptoStream(sourceStream, transformer, CryptoStreamMode.Write)

  Try
   'write the text into the CryptoStream for
   'transformation
   cryptStream.Write(untransformedData, 0, untransformedData.Length)
   cryptStream.FlushFinalBlock()

   'have to reset the memory stream so we can copy
   'from the beginning
   sourceStream.Position = 0


   'get the Data out from memory
   Dim targetData(Convert.ToInt32(sourceStream.Length) - 1) As Byte
   Dim numBytes As Integer = sourceStream.Read(targetData, 0, _
    Convert.ToInt32(sourceStream.Length))


   'return the transofrmed data to the caller
   'as a Byte array
   Return targetData
  Finally
   sourceStream.Close()
   cryptStream.Close()
  End Try

 End Function


 Private Shared Function InitializeRijndaelManaged(ByVal Password() As Byte) As RijndaelManaged
  'setting up a key to be used to secure the
  'data must be initialized as an instance of the
  'RijndaelManaged class. We use Rijndael as our
  'symmetric cryptography algorithm to secure the data

  Dim AESKey As New RijndaelManaged

  'direct per-block data can be accomplished with this
  'property setting and is the most secure
  AESKey.BlockSize = 256

  'specifying PKCS7 padding ensures apps using this
  'control will be interoperable with other apps
  AESKey.Padding = PaddingMode.PKCS7

  'use the fixed IV, but always move
  'password Data into the key
  Dim IV() As Byte = New Byte(31) {}
  AESKey.IV = IV
  AESKey.Key = Password

  Return AESKey
 End Function

End Class
