' Names an action by plugin, extension and action id, together with the keys of the devices it
' targets.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="autoexec")>
  Public Class CAutoExec
    <Xml.Serialization.XmlAttribute()>
    Public pluginid As String
    <Xml.Serialization.XmlAttribute()>
    Public extensionid As String
    <Xml.Serialization.XmlAttribute()>
    Public actionid As String
    <Xml.Serialization.XmlElement(ElementName:="TargetDeviceList")>
    Public TargetDeviceList As CAutoExecTargetDeviceList

  End Class
  <Xml.Serialization.XmlRoot(ElementName:="TargetDeviceList")>
  Public Class CAutoExecTargetDeviceList
    ''' <summary>
    ''' Each Key element becomes one array entry.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="Key")>
    Public Key As String()
  End Class

End Namespace
