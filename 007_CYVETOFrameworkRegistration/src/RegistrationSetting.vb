Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Holds one product's registration record and converts it to and from XML as a flat list of child
''' elements, one per property. WriteXml writes only those inner elements, so the caller must write
''' the enclosing element itself.
''' </summary>
Public Class RegistrationSetting
 Implements IXmlSerializable

 Public Sub New()

 End Sub


#Region "PROPERTIES"
 Dim m_ProductName As String = ""
 Public Property ProductName() As String
  Get
   Return m_ProductName
  End Get
  Set(ByVal Value As String)
   m_ProductName = Value
  End Set
 End Property

 Dim m_ProductVersion As New Version
 Public Property ProductVersion() As Version
  Get
   Return m_ProductVersion
  End Get
  Set(ByVal Value As Version)
   m_ProductVersion = Value
  End Set
 End Property

 ''' <summary>
 ''' A new record starts as Unregistered with zero uses, an expiry of Date.MaxValue and empty
 ''' strings.
 ''' </summary>
 Dim m_RegistrationStatus As RegistrationStatus = CYVETO.Framework.Registration.RegistrationStatus.Unregistered
 Public Property RegistrationStatus() As RegistrationStatus
  Get
   Return m_RegistrationStatus
  End Get
  Set(ByVal Value As RegistrationStatus)
   m_RegistrationStatus = Value
  End Set
 End Property

 Dim m_UsesRemaining As Integer = 0
 Public Property UsesRemaining() As Integer
  Get
   Return m_UsesRemaining
  End Get
  Set(ByVal Value As Integer)
   m_UsesRemaining = Value
  End Set
 End Property

 Dim m_ExpiryDate As Date = Date.MaxValue
 Public Property ExpiryDate() As Date
  Get
   Return m_ExpiryDate
  End Get
  Set(ByVal Value As Date)
   m_ExpiryDate = Value
  End Set
 End Property

 Dim m_RegistrationKey As String = ""
 Public Property RegistrationKey() As String
  Get
   Return m_RegistrationKey
  End Get
  Set(ByVal Value As String)
   m_RegistrationKey = Value
  End Set
 End Property

 Dim m_RegisteredName As String = ""
 Public Property RegisteredName() As String
  Get
   Return m_RegisteredName
  End Get
  Set(ByVal Value As String)
   m_RegisteredName = Value
  End Set
 End Property

 Dim m_RegisteredCompany As String = ""
 Public Property RegisteredCompany() As String
  Get
   Return m_RegisteredCompany
  End Get
  Set(ByVal Value As String)
   m_RegisteredCompany = Value
  End Set
 End Property
#End Region

#Region "PUBLIC METHODS"

#Region "IXmlSerializable Members"

 Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
  Return Nothing
 End Function

 ''' <summary>
 ''' Reads the whole current element into a node, then matches each child by element name. Unknown
 ''' names are ignored. A child whose text fails to parse leaves that property at its earlier value,
 ''' because the per-node Try swallows the exception.
 ''' </summary>
 Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
  reader.MoveToContent()

  'move to the content
  Dim doc As New XmlDocument
  ' ReadNode consumes the element the reader is on, with all of its descendants, and leaves the
  ' reader past it.
  Dim root As XmlNode = doc.ReadNode(reader)
  Dim node As XmlNode
  Dim val As String

  For Each node In root.ChildNodes
   val = node.InnerText

   Try
    Select Case node.Name
     Case "ProductName"
      ProductName = val
     ' Either element name is accepted, though WriteXml writes only "ProductVersion". The Version
     ' constructor needs at least major.minor: "1.2.3" parses, while "1" throws and is skipped.
     Case "ProductVersion", "ProductVersionSerializable"
      ProductVersion = New Version(val)
     Case "RegistrationStatus"
      ' Accepts the enum member name that WriteXml produces through ToString, or a numeric string.
      Me.RegistrationStatus = CType([Enum].Parse(GetType(RegistrationStatus), val), RegistrationStatus)
     Case "UsesRemaining"
      UsesRemaining = XmlConvert.ToInt32(val)
     Case "ExpiryDate"
      ' Only ArgumentOutOfRangeException gets the fallback date. A malformed date such as a
      ' FormatException reaches the outer handler and keeps the previous ExpiryDate.
      Try
       ExpiryDate = XmlConvert.ToDateTime(val)
      Catch ex As ArgumentOutOfRangeException
       'there was a bug that set the registration information's
       'expiration date to some out-of-range date
       'we must handle this case and convert it to a far-future date
       ExpiryDate = New DateTime(2999, 12, 31)
      End Try
     Case "RegistrationKey"
      RegistrationKey = val
     Case "RegisteredName"
      RegisteredName = val
     Case "RegisteredCompany"
      RegisteredCompany = val
    End Select
   Catch ex As Exception
    'go on
   End Try
  Next
 End Sub

 ''' <summary>
 ''' Writes a fixed set of elements in a fixed order. XmlConvert gives culture-independent text,
 ''' which the XmlConvert calls in ReadXml parse back. ProductVersion must not be Nothing here,
 ''' since ToString is called on it.
 ''' </summary>
 Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
  writer.WriteElementString("ProductName", ProductName)
  writer.WriteElementString("ProductVersion", ProductVersion.ToString)
  writer.WriteElementString("RegistrationStatus", RegistrationStatus.ToString)
  writer.WriteElementString("UsesRemaining", XmlConvert.ToString(UsesRemaining))
  writer.WriteElementString("ExpiryDate", XmlConvert.ToString(ExpiryDate))
  writer.WriteElementString("RegistrationKey", RegistrationKey)
  writer.WriteElementString("RegisteredName", RegisteredName)
  writer.WriteElementString("RegisteredCompany", RegisteredCompany)
 End Sub

#End Region

#End Region

End Class
