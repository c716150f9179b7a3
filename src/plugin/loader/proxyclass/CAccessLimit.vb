Namespace plugin.loader.proxyclass

  ''' <summary>
  ''' One blocked action. Attribute names equal the field names. targetPluginid is not read from XML
  ''' and must be set before HasAuthority runs.
  ''' </summary>
  <Xml.Serialization.XmlRoot(ElementName:="AccessLimit")>
  Public Class CAccessLimit
    ' --- Attributes ------------------------------
    ''' <summary>Action target extension id</summary>
    <Xml.Serialization.XmlAttribute>
    Public targetExtensionid As String
    ''' <summary>Action target id</summary>
    <Xml.Serialization.XmlAttribute>
    Public targetActionid As String
    ''' <summary>Action target plugin id (Generate when loading from plugin manifest)</summary>
    <Xml.Serialization.XmlIgnore()>
    Public targetPluginid As String
  End Class
End Namespace
