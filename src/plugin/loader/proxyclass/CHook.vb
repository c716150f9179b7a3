' Maps a hook element. Its class, runtime and target extension and action ids are read from XML,
' and extensionid is filled at runtime. label and tooltip may hold "%key" placeholders that
' CUpdateManifestForCulture replaces.
Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="hook")>
  Public Class CHook
    ' --- Attributes ------------------------------
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="description")>
    Public description As String
    ''' <summary>
    ''' Serialized as the "class" attribute; the property only wraps m_ClassName.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="class")> _
    Public Property className() As String
      Get
        Return m_ClassName
      End Get
      Set(value As String)
        m_ClassName = value
      End Set
    End Property
    Private m_ClassName As String

    ' --- Elements ------------------------------
    <Xml.Serialization.XmlElement(ElementName:="runtime")>
    Public runtime As New CRuntime
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
    <Xml.Serialization.XmlAttribute(AttributeName:="tooltip")>
    Public tooltip As String
    ''' <summary>
    ''' targetExtensionid and targetActionid name the extension and action this hook refers to.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="targetExtensionid")>
    Public targetExtensionid As String
    <Xml.Serialization.XmlAttribute(AttributeName:="targetActionid")>
    Public targetActionid As String

    ' ==========================================
    ' Member Class for variable only
    ' ==========================================
    <Xml.Serialization.XmlIgnore()>
    Public extensionid As String
  End Class

End Namespace
