Imports Microsoft.Win32


''' <summary>
''' Keeps the encrypted registration text in a value named "Setting" under a HKEY_LOCAL_MACHINE
''' subkey whose path the constructor takes.
''' </summary>
Friend Class RegistrationSettingRegistryAdapter
 Inherits RegistrationSettingAdapter

#Region "CONSTRUCTOR"
 Dim m_RegistryKeyPath As String
 Public Sub New(ByVal settingRegistryKey As String)
  m_RegistryKeyPath = settingRegistryKey
 End Sub
#End Region

#Region "PROPERTIES"
 Public ReadOnly Property RegistryKeyPath() As String
  Get
   Return m_RegistryKeyPath
  End Get
 End Property
#End Region

 ''' <summary>
 ''' Returns Nothing when either the subkey or its "Setting" value is missing. The Finally closes
 ''' the key on every path, including when DecryptSetting throws.
 ''' </summary>
 Public Overrides Function Read() As RegistrationSetting
  Dim key As RegistryKey = Nothing
  Try
   key = Registry.LocalMachine.OpenSubKey(RegistryKeyPath)
   If Not key Is Nothing Then
    Dim encryptedData As String = CStr(key.GetValue("Setting"))

    If Not encryptedData Is Nothing Then
     'this method should always be able to return an encrypted string
     Return DecryptSetting(encryptedData)
    End If
   End If
  Finally
   If Not key Is Nothing Then key.Close()
  End Try
  Return Nothing
 End Function

 Public Overrides Sub Write(ByVal setting As RegistrationSetting)
  'this method should always be able to store an encrypted string
  Dim encryptedData As String = EncryptSetting(setting)
  Dim key As RegistryKey = Nothing
  Try
   ' CreateSubKey opens the key writable, creating it and any missing parent keys first.
   key = Registry.LocalMachine.CreateSubKey(RegistryKeyPath)
   key.SetValue("Setting", encryptedData)
  Finally
   If Not key Is Nothing Then key.Close()
  End Try
 End Sub

 Public Overrides Sub Clean()
  ' Removes the key together with all its subkeys. If the key does not exist, this overload throws
  ' ArgumentException.
  Registry.LocalMachine.DeleteSubKeyTree(RegistryKeyPath)
 End Sub
End Class
