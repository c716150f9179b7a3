' A manifest category whose label may be a "%key" placeholder.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="category")>
  Public Class CCategory
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
  End Class

End Namespace
