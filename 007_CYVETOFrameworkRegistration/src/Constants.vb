'Sealed class to keep global constants
'pre-VS2005/.net 2.0, everything here should be properties (static)
NotInheritable Class Constants
 Private Sub New()
 End Sub

 '///<summary>
 '/// The character to use for the Registration key. This is dependent on the Operating System.
 '///</summary>
 '/// <remarks>
 '/// <list type="table">
 '/// <listheader>
 '/// <term>OS=Windows XP, </term>
 '/// <description>Char=●</description>
 '/// </listheader>
 '/// <item>
 '/// <term>OS=Windows 2000, </term>
 '/// <description>Char=*</description>
 '/// </item>
 '/// </list>
 Public Shared ReadOnly Property PasswordChar() As Char
  Get
   'to know if your installing on XP then see if your Operating system is Win NT and version is greater than 5.1.
   If Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version >= New Version("5.1.2600.0") Then
    Return "●"c
   Else
    Return "*"c
   End If
  End Get
 End Property

End Class
