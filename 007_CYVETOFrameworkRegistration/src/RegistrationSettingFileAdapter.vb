''' <summary>
''' Stores a registration setting in a single file at the path given to the constructor, using the
''' inherited EncryptSetting and DecryptSetting to convert between the record and the text on disk.
''' Read returns Nothing when the file is absent. Write replaces any existing file entirely through
''' FileMode.Create, and Clean deletes the file only if it exists.
''' </summary>
Friend Class RegistrationSettingFileAdapter
 Inherits RegistrationSettingAdapter

#Region "CONSTRUCTOR"
 Dim m_FilePath As String
 Public Sub New(ByVal settingFilePath As String)
  m_FilePath = settingFilePath
 End Sub
#End Region

#Region "PROPERTIES"
 Public ReadOnly Property FilePath() As String
  Get
   Return m_FilePath
  End Get
 End Property
#End Region

 Public Overrides Function Read() As RegistrationSetting
  If IO.File.Exists(FilePath) = False Then
   Return Nothing
  End If

  Dim reader As IO.StreamReader = Nothing

  Try
   reader = New IO.StreamReader(FilePath)
   Dim encryptedData As String = reader.ReadToEnd
   Return DecryptSetting(encryptedData)
  Finally
   If Not reader Is Nothing Then reader.Close()
  End Try

 End Function

 Public Overrides Sub Write(ByVal setting As RegistrationSetting)
  Dim encryptedData As String = EncryptSetting(setting)
  Dim writer As IO.StreamWriter = Nothing

  Try
   writer = New IO.StreamWriter(IO.File.Open(FilePath, IO.FileMode.Create))
   writer.Write(encryptedData)
  Finally
   If Not writer Is Nothing Then writer.Close()
  End Try
 End Sub

 Public Overrides Sub Clean()
  If IO.File.Exists(FilePath) Then
   IO.File.Delete(FilePath)
  End If
 End Sub
End Class
