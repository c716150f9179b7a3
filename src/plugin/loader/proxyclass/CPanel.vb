' Maps a panel element with its display texts, help file and target-device rules. pluginid,
' extensionid and helpfileFullpath are runtime-only fields. IsTarget decides whether the panel
' applies to a device by passing the selection count, the device's OID and OpenAPI version, and
' the local-file-management flag to a CMfpRangeUtility. That utility is built on first use from
' targetDevice and IsTargetLocalDevice.
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility

Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="panel")>
  Public Class CPanel
    <Xml.Serialization.XmlAttribute(AttributeName:="id")>
    Public id As String
    <Xml.Serialization.XmlAttribute(AttributeName:="description")>
    Public description As String
    <Xml.Serialization.XmlAttribute(AttributeName:="class")>
    Public className As String
    <Xml.Serialization.XmlElement(ElementName:="runtime")>
    Public runtime As CRuntime = New CRuntime
    <Xml.Serialization.XmlAttribute(AttributeName:="targetcategory")>
    Public targetCategory As String
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
    <Xml.Serialization.XmlAttribute(AttributeName:="tooltip")>
    Public tooltip As String
    <Xml.Serialization.XmlAttribute(AttributeName:="IsTargetLocalDevice")>
    Public IsTargetLocalDevice As Boolean
    ''' <summary>
    ''' May hold a "%key" placeholder, which lets a culture file supply a localized help path.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="helpfilepath")>
    Public helpfilepath As String
    <Xml.Serialization.XmlAttribute(AttributeName:="helpfileurl")>
    Public helpfileurl As String
    <Xml.Serialization.XmlElement(ElementName:="targetDevice")>
    Public targetDevice As CTargetDevice
    
    ' for dynamic added
    <Xml.Serialization.XmlIgnore()>
    Public pluginid As String
    <Xml.Serialization.XmlIgnore()>
    Public extensionid As String
    <Xml.Serialization.XmlIgnore()>
    Public helpfileFullpath As String

    ''' <summary>Default range utility using this panel. first time access will initialize this value.</summary>
    Private m_mfpRangeUtil As CMfpRangeUtility

    Public Function IsTarget(ByVal selectedCount As Integer, ByVal _SysOID As String, ByVal _OpenApiVersion As String, ByVal IsLocalFileManagement As Boolean) As Boolean

      ' The range utility is created once and cached. Changes to targetDevice or
      ' IsTargetLocalDevice after the first call are not seen.
      If m_mfpRangeUtil Is Nothing Then
        Call initRangeUtility()
      End If

      Return m_mfpRangeUtil.CheckRange(selectedCount, _SysOID, _OpenApiVersion, IsLocalFileManagement)
    End Function
    Private Sub initRangeUtility()
      m_mfpRangeUtil = New CMfpRangeUtility(targetDevice, "*", IsTargetLocalDevice)
    End Sub

  End Class

End Namespace
