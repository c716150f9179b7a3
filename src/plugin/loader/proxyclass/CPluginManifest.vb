' Root of a plugin manifest. The plugin attributes, runtime and repeated extension elements are
' read from XML. FullPath is set outside XML and is used as the folder that holds
' plugin_<culture>.properties.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="plugin")>
  Public Class CPluginManifest
    ' --- Attributes ------------------------------
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="description")>
    Public description As String
    <Xml.Serialization.XmlAttribute(AttributeName:="name")>
    Public name As String
    <Xml.Serialization.XmlAttribute(AttributeName:="version")>
    Public version As String
    <Xml.Serialization.XmlAttribute(AttributeName:="provider-name")>
    Public providername As String
    <Xml.Serialization.XmlAttribute(AttributeName:="class")>
    Public className As String

    ' --- Elements ------------------------------
    <Xml.Serialization.XmlElement(ElementName:="runtime")>
    Public runtime As CRuntime
    ''' <summary>
    ''' Each extension element becomes one array entry; CUpdateManifestForCulture iterates it
    ''' directly.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="extension")>
    Public ExtensionList As CExtension()

    ' for dynamic added
    <Xml.Serialization.XmlIgnore()>
    Public FullPath As String

  End Class

End Namespace
