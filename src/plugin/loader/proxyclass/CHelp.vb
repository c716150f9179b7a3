' Help entry whose path, label and tooltip may be "%key" placeholders. FullPath is set outside
' XML.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="help")>
  Public Class CHelp
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="path")>
    Public path As String
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
    <Xml.Serialization.XmlAttribute(AttributeName:="tooltip")>
    Public tooltip As String
    <Xml.Serialization.XmlIgnore()>
    Public FullPath As String
  End Class

End Namespace
