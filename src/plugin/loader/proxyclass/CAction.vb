' Holds one action entry of a plugin manifest. XmlSerializer fills it from an action element's
' attributes and child elements, and the loader adds runtime-only fields that are never
' serialized. ExtensionPoint selects ExtensionKind, which decides whether IsTarget accepts an
' empty device selection. IsTarget builds a CMfpRangeUtility from this action on first use and
' checks every selected device against it. HasAuthority compares this action's plugin, extension
' and action ids with the access-limit targets a device reports.
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility

Namespace plugin.loader.proxyclass

  <Xml.Serialization.XmlRoot(ElementName:="action")>
  Public Class CAction

    ' ==========================================
    ' Member Class for accept xml structure
    ' ==========================================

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
    ''' <summary>
    ''' label and tooltip may hold "%key" placeholders that CUpdateManifestForCulture replaces with
    ''' localized text.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="icon")>
    Public icon As String
    <Xml.Serialization.XmlAttribute(AttributeName:="disableIcon")>
    Public disableIcon As String
    <Xml.Serialization.XmlAttribute(AttributeName:="hoverIcon")>
    Public hoverIcon As String
    <Xml.Serialization.XmlAttribute(AttributeName:="label")>
    Public label As String
    <Xml.Serialization.XmlAttribute(AttributeName:="tooltip")>
    Public tooltip As String
    <Xml.Serialization.XmlAttribute(AttributeName:="enablesFor")>
    Public enablesFor As String
    <Xml.Serialization.XmlAttribute(AttributeName:="IsMultipleTarget")>
    Public IsMultipleTarget As Boolean
    <Xml.Serialization.XmlAttribute(AttributeName:="IsTargetLocalDevice")>
    Public IsTargetLocalDevice As Boolean
    <Xml.Serialization.XmlElement(ElementName:="targetDevice")>
    Public targetDevice As CTargetDevice
    <Xml.Serialization.XmlAttribute(AttributeName:="ShutdownControl")>
    Public ShutdownControl As String

    ' ==========================================
    ' Member Class for variable only
    ' ==========================================
    <Xml.Serialization.XmlIgnore()>
    Public RuntimePath As String
    ''' <summary>
    ''' pluginid, extensionid and id together identify the action in GetFullId and HasAuthority.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Public pluginid As String
    <Xml.Serialization.XmlIgnore()>
    Public extensionid As String
    <Xml.Serialization.XmlIgnore()>
    Public extensioncategoryid As String
    <Xml.Serialization.XmlIgnore()>
    Public IsExternalAction As Boolean
    <Xml.Serialization.XmlIgnore()>
    Friend JobID As String
    <Xml.Serialization.XmlIgnore()>
    Friend PluginFolder As String
    ''' <summary>
    ''' Holds the extension point name that ExtensionKind maps to an enum value.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Friend ExtensionPoint As String

    ''' <summary>
    ''' Produces a shallow copy: runtime and targetDevice are shared references. The cached range
    ''' utility is not copied, so the copy builds its own on first IsTarget call.
    ''' </summary>
    Public Function Copy() As CAction
      Dim oAction As New CAction

      oAction.id = id
      oAction.description = description
      oAction.className = className
      oAction.runtime = runtime
      oAction.icon = icon
      oAction.disableIcon = disableIcon
      oAction.hoverIcon = hoverIcon
      oAction.label = label
      oAction.tooltip = tooltip
      oAction.enablesFor = enablesFor
      oAction.IsMultipleTarget = IsMultipleTarget
      oAction.IsTargetLocalDevice = IsTargetLocalDevice
      oAction.targetDevice = targetDevice
      oAction.ShutdownControl = ShutdownControl
      oAction.RuntimePath = RuntimePath
      oAction.pluginid = pluginid
      oAction.extensionid = extensionid
      oAction.extensioncategoryid = extensioncategoryid
      oAction.IsExternalAction = IsExternalAction
      oAction.JobID = JobID
      oAction.PluginFolder = PluginFolder
      oAction.ExtensionPoint = ExtensionPoint

      Return oAction

    End Function

    ' ==========================================
    ' Enum definition
    ' ==========================================
#Region "ExtensionKindEnum"
    Public Enum ExtensionKindEnum
      InternalAction
      ExternalAction
      AdvancedAction
      OptionsettingAction
      VersioninfoAction
      NotDefine
    End Enum
    ''' <summary>Extension kind enum</summary>
    Public ReadOnly Property ExtensionKind As ExtensionKindEnum
      Get
        Dim sResult As ExtensionKindEnum

        Select Case ExtensionPoint
          Case "internalaction" : sResult = ExtensionKindEnum.InternalAction
          Case "externalaction" : sResult = ExtensionKindEnum.ExternalAction
          Case "advancedaction" : sResult = ExtensionKindEnum.AdvancedAction
          Case "optionsettingaction" : sResult = ExtensionKindEnum.OptionsettingAction
          Case "versioninfoaction" : sResult = ExtensionKindEnum.VersioninfoAction
          ' Any other value, including Nothing, maps to NotDefine.
          Case Else : sResult = ExtensionKindEnum.NotDefine
        End Select

        Return sResult
      End Get
    End Property
#End Region

    ''' <summary>Default range utility using this action. first time access will initialize this value.</summary>
    Private m_mfpRangeUtil As CMfpRangeUtility

    ' ==========================================
    ' Action instance method
    ' ==========================================
    Public Function IsTarget(ByVal selectedDeviceList As List(Of DataContainer.BeanDefine.Bean)) As Boolean

      ' The range utility is created lazily and then reused. A change to targetDevice after the
      ' first call is therefore not picked up.
      If m_mfpRangeUtil Is Nothing Then
        Call initRangeUtility()
      End If

      ' Only internal and external actions reject an empty selection. For other kinds an empty
      ' list skips the loop and returns True.
      If ExtensionKind = ExtensionKindEnum.InternalAction OrElse _
         ExtensionKind = ExtensionKindEnum.ExternalAction _
        Then
        If selectedDeviceList.Count = 0 Then Return False
      End If

      ' Each device is checked together with the total selection size. For example, with three
      ' selected devices every check receives 3, and the first device that fails makes the whole
      ' result False.
      Dim count As Integer = selectedDeviceList.Count
      For Each device As DataContainer.BeanDefine.Bean In selectedDeviceList
        Dim oid As String = device.GetValueAsString("sysObjectID")
        Dim oap As String = device.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")

        Dim IsLocalFileManagement As Boolean = device.GetValueAsBoolean("IsLocalFileManagement")
        If m_mfpRangeUtil.CheckRange(count, oid, oap, IsLocalFileManagement) = False Then
          Return False
        End If
      Next
      Return True
    End Function
    ''' <summary>
    ''' Access limit check
    ''' </summary>
    ''' <param name="deviceBean"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' accesslimit target action = True
    ''' </remarks>
    Public Function HasAuthority(ByVal deviceBean As DataContainer.BeanDefine.Bean) As Boolean
      ' A device without access limiting enabled, or with an empty target list, allows every
      ' action.
      Dim accessLimitEnable As Boolean = deviceBean.GetValueAsBoolean("IsAccessLimitEnable")
      ' device access limit enable = Key exit in access limit target (dynamic asp)
      If accessLimitEnable Then
        Dim accessLimitTargetList As String = deviceBean.GetValueAsString("AccessLimitTargetList")
        If accessLimitTargetList IsNot Nothing AndAlso _
           accessLimitTargetList.Length > 0 _
          Then
          ' The device list holds "pluginid.targetid" keys separated by ";". Each key is compared
          ' with GetKey of every globally known access-limit target.
          Dim targetKeyList() As String = accessLimitTargetList.Split(CChar(";"))

          For Each accessTarget As CAccessLimitTarget In MyApp.AccessLimitTargetList
            For Each targetKey As String In targetKeyList
              If targetKey.Equals(accessTarget.GetKey) Then
                If accessTarget.AccessLimit IsNot Nothing Then
                  For Each accessLimit As CAccessLimit In accessTarget.AccessLimit
                    ' targetPluginid is not read from XML, so it must be filled before this runs,
                    ' because Equals is called on it. For example, a device listing "p1.t1", whose
                    ' target contains the entry (p3, e1, a1), blocks the action with full id
                    ' "p3.e1.a1".
                    If accessLimit.targetPluginid.Equals(pluginid) _
                      AndAlso accessLimit.targetExtensionid.Equals(extensionid) _
                      AndAlso accessLimit.targetActionid.Equals(id) _
                    Then
                      ' One match anywhere is enough to deny the action; otherwise the loops fall
                      ' through to True.
                      Return False
                    End If
                  Next
                End If
              End If
            Next
          Next
        End If
      End If

      Return True
    End Function
    Private Sub initRangeUtility()
      m_mfpRangeUtil = New CMfpRangeUtility(Me)
    End Sub
    ''' <summary>Return formmat string like "pluginid.extensionid.actionid"</summary>
    ''' <returns></returns>
    Public Function GetFullId() As String
      ' For example, pluginid "p1", extensionid "e1" and id "a1" give "p1.e1.a1".
      Return String.Format("{0}.{1}.{2}", pluginid, extensionid, id)
    End Function
    ''' <summary>Execute timing is ON_SHUTDOWN</summary>
    ReadOnly Property IsShutdownControlExecute As Boolean
      Get
        ' Exact match only; Nothing or any other value gives False.
        If "Execute".Equals(ShutdownControl) Then
          Return True
        Else
          Return False
        End If
      End Get
    End Property
    ''' <summary>Cancel timing is ON_ACCESS</summary>
    ReadOnly Property IsShutdownControlOnAccess As Boolean
      Get
        ' Exact match only; Nothing or any other value gives False.
        If "OnAccess".Equals(ShutdownControl) Then
          Return True
        Else
          Return False
        End If
      End Get
    End Property
  End Class
End Namespace
