' Maps a runtime element with one library child.
Imports System.Xml.Serialization

Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="runtime")>
  Public Class CRuntime
    ''' <summary>
    ''' Non-Nothing even when the element is missing.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="library")>
    Public library As New CLibrary
  End Class

End Namespace
