' Wraps the repeated property elements of a DeviceInfoItem.
Namespace plugin.loader.proxyclass
  <Xml.Serialization.XmlRoot(ElementName:="DeviceInfoItem")>
  Public Class CDeviceInfoItem
    <Xml.Serialization.XmlElement(ElementName:="property")>
    Public PropertyInfo As CProperty()
  End Class

End Namespace
