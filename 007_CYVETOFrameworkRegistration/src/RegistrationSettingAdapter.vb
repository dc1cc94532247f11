Imports System.Security.Cryptography

Imports System.IO
Imports System.Reflection
Imports System.Xml


Friend MustInherit Class RegistrationSettingAdapter
 Public MustOverride Function Read() As RegistrationSetting
 Public MustOverride Sub Write(ByVal setting As RegistrationSetting)


 Public MustOverride Sub Clean()

 Private _xs As SimpleSerializer
 Protected ReadOnly Property Serializer() As SimpleSerializer
  Get
   If _xs Is Nothing Then
    _xs = New SimpleSerializer
   End If
   Return _xs
  End Get
 End Property

 'HACK: When writing the dll to GAX, we may
 'experience a System.OutOfMemoryException problem for some reasons
 'The only general fix I could find from Google Search
 'and my experiments was to add an event handler for
 'the AssemblyResolve event raised by the System.AppDomain.
 'I just follow the instructions from Microsoft's KB at:
 'http://support.microsoft.com/kb/937206/en-us
 '
 Protected Function ResolveAssembly(ByVal sender As Object, ByVal args As ResolveEventArgs) As Assembly
  If Me.GetType().Assembly.GetName().Name = args.Name Then
   Return Me.GetType().Assembly
  End If
  Return Nothing
 End Function

#Region "DECRYPTION METHODS"
 'merely a wrapper to the RegistrationSetting
 'deserialization method
 Protected Function DecryptSetting(ByVal encryptedData As String) As RegistrationSetting
  Try
   Dim decryptedString As String = CryptographyHelper.Decrypt(encryptedData)
   Dim reader As New StringReader(decryptedString)
   Return Serializer.Deserialize(reader)

  Catch ex As XmlException
   'this may occur if decrypted
   'XML is not well-formed (key mismatch)
   Return Nothing

  Catch ex As ArgumentNullException
   'this may occur if unencryptedData is empty
   'we allow this to occur by returning nothing
   'This may occur because the registry entry, for
   'example, was created to store the product name
   'and version; as such, the Data/Setting will be empty
   Return Nothing

  Catch ex As Exception
   'like RegistrationControl
   'catch all exception and return unregistered setting
   'right now this _may_ be because the serialization was
   'not encoded due to encryption truncation
   Return Nothing
  End Try
 End Function
#End Region

#Region "ENCRYPTION METHODS"

 'merely a wrapper to the RegistrationSetting
 'serialization method
 Protected Function EncryptSetting(ByVal setting As RegistrationSetting) As String
  Dim writer As New StringWriter
  Serializer.Serialize(writer, setting)

  Return CryptographyHelper.Encrypt(writer.ToString)
 End Function

#End Region

End Class
