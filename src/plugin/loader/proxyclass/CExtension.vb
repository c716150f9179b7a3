' Maps one extension element of a manifest. Its optional category, hook, help, access-limit target
' and device-info children, and its repeated action and panel elements, become fields.
' CUpdateManifestForCulture localizes their labels.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="extension")>
  Public Class CExtension
    Private myPoint As String
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="description")>
    Public description As String
    <Xml.Serialization.XmlAttribute()>
    Public point As String
    <Xml.Serialization.XmlAttribute(AttributeName:="AllowMultiInstance")>
    Public AllowMultiInstance As Boolean = True
    <Xml.Serialization.XmlAttribute(AttributeName:="OnlyEnableWithAdmin")>
    Public OnlyEnableWithAdmin As Boolean = False
    <Xml.Serialization.XmlElement(ElementName:="category")>
    Public category As CCategory
    ''' <summary>
    ''' Each action element becomes one array entry.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="action")>
    Public action As CAction()
    ''' <summary>
    ''' Each panel element becomes one array entry.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="panel")>
    Public panel As CPanel()
    <Xml.Serialization.XmlElement(ElementName:="hook")>
    Public hook As CHook
    <Xml.Serialization.XmlElement(ElementName:="AccessLimitTarget")>
    Public AccessLimitTarget As CAccessLimitTarget
    <Xml.Serialization.XmlElement(ElementName:="DeviceInfoItem")>
    Public DeviceInfoItem As CDeviceInfoItem
    <Xml.Serialization.XmlElement(ElementName:="help")>
    Public help As CHelp

    ' for dynamic added
    <Xml.Serialization.XmlIgnore()>
    Public ParentPlugin As CPluginManifest
  End Class

End Namespace
