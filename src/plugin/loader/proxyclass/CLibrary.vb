' A runtime library path from XML plus a FullPath set outside XML.
Imports System.Xml.Serialization

Namespace plugin.loader.proxyclass

  Public Class CLibrary
    <Xml.Serialization.XmlAttribute(AttributeName:="path")>
    Public path As String
    <Xml.Serialization.XmlIgnore()>
    Public FullPath As String
  End Class

End Namespace
