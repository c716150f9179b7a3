' Maps a TargetDevice element as a list of Define blocks. Each block holds repeated include and
' exclude entries for OID, OAP and MIB values, and these reach CMfpRangeUtility through
' targetDevice.
Imports System.Xml.Serialization

Namespace plugin.loader.proxyclass
  <Xml.Serialization.XmlRoot(ElementName:="TargetDevice")>
  Public Class CTargetDevice
    <Xml.Serialization.XmlElement(ElementName:="Define")> _
    Public Define As CTargetDeviceDefine()
  End Class


  <Xml.Serialization.XmlRoot(ElementName:="Define")>
  Public Class CTargetDeviceDefine
    ' --- Elements ------------------------------
    <Xml.Serialization.XmlElement> _
    Public OIDInclude As String()

    <Xml.Serialization.XmlElement> _
    Public OIDExclude As String()

    <Xml.Serialization.XmlElement> _
    Public OAPInclude As String()

    <Xml.Serialization.XmlElement> _
    Public OAPExclude As String()

    <Xml.Serialization.XmlElement> _
    Public MIBInclude As String()

    <Xml.Serialization.XmlElement> _
    Public MIBExclude As String()
  End Class

End Namespace
