' Defines a named access-limit group in a manifest, with the actions it blocks. GetKey combines it
' with pluginid, which is set outside XML.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="AccessLimit")>
  Public Class CAccessLimitTarget
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
    <Xml.Serialization.XmlElement(ElementName:="AccessLimit")>
    Public AccessLimit() As CAccessLimit
    <Xml.Serialization.XmlIgnore()>
    Public pluginid As String

    ''' <summary>
    ''' With pluginid "p1" and id "t1" this returns "p1.t1", the form matched against a device's
    ''' AccessLimitTargetList.
    ''' </summary>
    Public Function GetKey() As String
      Return String.Format("{0}.{1}", pluginid, id)
    End Function

  End Class

End Namespace
