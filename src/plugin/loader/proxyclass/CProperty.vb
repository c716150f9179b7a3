' Maps a property element. Every attribute missing from the XML keeps the value "undefined".
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="property")>
  Public Class CProperty
    ''' <summary>
    ''' Marks attributes absent from XML. Because it has no "%" prefix, an unset Label passes
    ''' through localization unchanged.
    ''' </summary>
    Public Const NOVALUESTRING As String = "undefined"
    <Xml.Serialization.XmlAttribute(AttributeName:="name")>
    Public Name As String = NOVALUESTRING
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public Label As String = NOVALUESTRING
    <Xml.Serialization.XmlAttribute(AttributeName:="category")>
    Public Category As String = NOVALUESTRING
    <Xml.Serialization.XmlAttribute(AttributeName:="type")>
    Public TypeName As String = NOVALUESTRING
    <Xml.Serialization.XmlAttribute(AttributeName:="defaultvalue")>
    Public DefaultValue As String = NOVALUESTRING

  End Class

End Namespace
