Imports System.Xml
Imports System.Xml.Serialization

Public Class SimpleSerializer
 ''' <summary>
 ''' Wraps the object's own elements in a root named after its runtime type, for example
 ''' "RegistrationSetting", which Deserialize then reads back through ReadXml. Neither
 ''' WriteEndDocument nor Flush is called here.
 ''' </summary>
 Public Sub Serialize(ByVal writer As XmlWriter, ByVal o As IXmlSerializable)
  'write start doc
  writer.WriteStartDocument()

  'write start element; we use the type name of the object
  writer.WriteStartElement(o.GetType.Name)

  'write object
  o.WriteXml(writer)

  'write end element
  writer.WriteEndElement()
 End Sub
 Public Sub Serialize(ByVal output As System.IO.Stream, ByVal o As RegistrationSetting)
  ' Text written to a Stream is encoded as UTF-16 (Encoding.Unicode).
  Dim writer As New XmlTextWriter(output, System.Text.Encoding.Unicode)
  Serialize(writer, o)
  ' Flush pushes the buffered XML out without closing the writer, so the caller still owns the
  ' output.
  writer.Flush()
 End Sub
 Public Sub Serialize(ByVal output As System.IO.TextWriter, ByVal o As RegistrationSetting)
  Dim writer As New XmlTextWriter(output)
  Serialize(writer, o)
  writer.Flush()
 End Sub


 ''' <summary>
 ''' MoveToContent inside ReadXml skips the XML declaration, so the reader may start before the root
 ''' element.
 ''' </summary>
 Public Function Deserialize(ByVal reader As XmlReader) As RegistrationSetting
  Dim obj As New RegistrationSetting
  obj.ReadXml(reader)
  Return obj
 End Function
 Public Function Deserialize(ByVal stream As System.IO.Stream) As RegistrationSetting
  Dim reader As New XmlTextReader(stream)
  ' With no resolver, the reader does not fetch external DTDs or entities while parsing.
  reader.XmlResolver = Nothing
  Return Deserialize(reader)
 End Function
 Public Function Deserialize(ByVal reader As System.IO.TextReader) As RegistrationSetting
  Dim xmlReader As New XmlTextReader(reader)
  xmlReader.XmlResolver = Nothing
  Return Deserialize(xmlReader)
 End Function

End Class
