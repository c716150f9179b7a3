' Copies discovered SNMP device data into a device Bean, and builds SDK SNMP settings from beans
' or UI tables. Top-level fields such as addresses, host names and sysName go straight onto the
' bean. OpenAPI and SNMP values go into the nested "OpenAPI" and "SNMP" beans, each fetched,
' filled and set back. Two SnmpToBean overloads take the two SDK device types, while the Update
' methods refresh subsets of the same fields. updateOpenApiPort reparses the stored URI to fill
' the port fields, so it must run after the OpenAPI values are written.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace Utility.DataConvert


  Public Class CSnmpDeviceConverter

#Region "Enum-class"


#End Region

#Region "Delegate-Eventhandler"


#End Region

#Region "Fields"


#End Region

#Region "Property accessor helper methods"


#End Region

#Region "Constructors"


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Fills every field the Update methods write, plus the OpenAPI sub-bean. ModelName comes from
    ''' the device's SysDescription through getModelName.
    ''' </summary>
    Public Shared Function SnmpToBean(ByVal source As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice, ByVal target As Bean) As Boolean

      target.SetValue("IPv4", source.IPv4Address)
      target.SetValue("HostAddress", source.IPAddress)
      target.SetValue("SmbHostName", source.SmbHostName)
      target.SetValue("DnsHostName", source.DnsHostName)
      target.SetValue("MacAddress", source.MacAddress)
      target.SetValue("sysObjectID", source.SysOID)
      target.SetValue("sysName", source.SysName)
      target.SetValue("sysLocation", source.SysLocation)
      target.SetValue("ModelName", getModelName(source))
      target.SetValue("IPv6Global", source.IPv6Global)
      target.SetValue("IPv6Local", source.IPv6Local)

      ' updateOpenApiPort reads the URIs from oApiBean itself, so they must be stored before it is
      ' called.
      Dim oApiBean As Bean = target.GetValueAsBean("OpenAPI")
      oApiBean.SetValue("OpenApiVersionList", source.OpenApiVersionList)
      oApiBean.SetValue("OpenApiUri", source.OpenApiUri)
      oApiBean.SetValue("OpenApiSslUri", source.OpenApiSslUri)
      oApiBean.SetValue("SslOn", source.OapIsSsl)
      updateOpenApiPort(oApiBean)
      target.SetValue("OpenAPI", oApiBean)

      Dim snmpBean As Bean = target.GetValueAsBean("SNMP")
      snmpBean.SetValue("SnmpReadCommunityName", source.SnmpReadCommunityName)
      snmpBean.SetValue("IsSearchedSnmpV3", source.IsSearchedSnmpV3)
      snmpBean.SetValue("SnmpUdpPort", source.SnmpUdpPort)
      snmpBean.SetValue("SnmpV3DiscoveryUserName", source.SnmpV3DiscoveryUserName)
      snmpBean.SetValue("SnmpV3ContextName", source.SnmpV3ContextName)
      snmpBean.SetValue("SnmpV3UdpPort", source.SnmpV3UdpPort)
      target.SetValue("SNMP", snmpBean)

      Return Nothing

    End Function

    ''' <summary>
    ''' Writes the same top-level fields as SnmpToBean but leaves the OpenAPI and SNMP sub-beans
    ''' untouched.
    ''' </summary>
    Public Shared Function UpdateBasicInfo(ByVal source As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice, ByVal target As Bean) As Boolean

      target.SetValue("IPv4", source.IPv4Address)
      target.SetValue("HostAddress", source.IPAddress)
      target.SetValue("SmbHostName", source.SmbHostName)
      target.SetValue("DnsHostName", source.DnsHostName)
      target.SetValue("MacAddress", source.MacAddress)
      target.SetValue("sysObjectID", source.SysOID)
      target.SetValue("sysName", source.SysName)
      target.SetValue("sysLocation", source.SysLocation)
      target.SetValue("ModelName", getModelName(source))
      target.SetValue("IPv6Global", source.IPv6Global)
      target.SetValue("IPv6Local", source.IPv6Local)

      Return Nothing

    End Function
    ''' <summary>
    ''' ChangeHostAddress. Update basic info.
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="target"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateBasicInfoForChangeHostAddress(ByVal source As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice, ByVal target As Bean) As Boolean

      ' Unlike UpdateBasicInfo, this does not write sysName or sysLocation, so the values already
      ' on the bean survive a host address change.
      target.SetValue("IPv4", source.IPv4Address)
      target.SetValue("HostAddress", source.IPAddress)
      target.SetValue("SmbHostName", source.SmbHostName)
      target.SetValue("DnsHostName", source.DnsHostName)
      target.SetValue("MacAddress", source.MacAddress)
      target.SetValue("sysObjectID", source.SysOID)
      target.SetValue("ModelName", getModelName(source))
      target.SetValue("IPv6Global", source.IPv6Global)
      target.SetValue("IPv6Local", source.IPv6Local)

      Return Nothing

    End Function

    ''' <summary>
    ''' Refreshes only the SNMP sub-bean; top-level fields and OpenAPI stay as they were.
    ''' </summary>
    Public Shared Function UpdateSnmpInfo(ByVal source As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice, ByVal target As Bean) As Boolean

      Dim snmpBean As Bean = target.GetValueAsBean("SNMP")
      snmpBean.SetValue("SnmpReadCommunityName", source.SnmpReadCommunityName)
      snmpBean.SetValue("IsSearchedSnmpV3", source.IsSearchedSnmpV3)
      snmpBean.SetValue("SnmpUdpPort", source.SnmpUdpPort)
      snmpBean.SetValue("SnmpV3DiscoveryUserName", source.SnmpV3DiscoveryUserName)
      snmpBean.SetValue("SnmpV3ContextName", source.SnmpV3ContextName)
      snmpBean.SetValue("SnmpV3UdpPort", source.SnmpV3UdpPort)
      target.SetValue("SNMP", snmpBean)

      Return Nothing

    End Function

#Region "Mapping Data model for UI inject SearchResult"
    ''' <summary>
    ''' Convert SdkSnmpDevice in SnmpDiscover Result to Bean in Search Result list.
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="target"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SnmpToBean(ByVal source As Library.DeviceDiscoveryLib.DataModel.CSnmpDevice, _
                                      ByVal target As Bean) As Boolean

      ' IPv6 fields are written only when the source has a non-empty value, so an address already
      ' on the bean is kept rather than replaced with a blank.
      target.SetValue("IPv4", source.IpV4Address)
      If (Not source.IPv6Global Is Nothing) AndAlso (Not source.IPv6Global.Length = 0) Then
        target.SetValue("IPv6Global", source.IPv6Global)
      End If
      If (Not source.IPv6Local Is Nothing) AndAlso (Not source.IPv6Local.Length = 0) Then
        target.SetValue("IPv6Local", source.IPv6Local)
      End If

      ' HostAddress takes the address the search used. ModelName is copied directly instead of
      ' going through getModelName.
      target.SetValue("HostAddress", source.SearchedAddress)
      target.SetValue("SmbHostName", source.SmbHostName)
      target.SetValue("DnsHostName", source.DnsHostName)
      target.SetValue("MacAddress", source.MacAddress)
      target.SetValue("sysObjectID", source.SysOID)
      target.SetValue("sysName", source.SysName)
      target.SetValue("sysLocation", source.SysLocation)
      target.SetValue("ModelName", source.ModelName)

      Dim oApiBean As Bean = target.GetValueAsBean("OpenAPI")
      oApiBean.SetValue("OpenApiVersionList", source.OpenApiVersionList)
      oApiBean.SetValue("OpenApiUri", source.OpenApiUri)
      oApiBean.SetValue("OpenApiSslUri", source.OpenApiSslUri)
      oApiBean.SetValue("SslOn", source.OapIsSsl)
      updateOpenApiPort(oApiBean)
      target.SetValue("OpenAPI", oApiBean)

      Dim snmpBean As Bean = target.GetValueAsBean("SNMP")
      snmpBean.SetValue("SnmpReadCommunityName", source.SnmpReadCommunityName)
      snmpBean.SetValue("IsSearchedSnmpV3", source.IsSearchedSnmpV3)
      snmpBean.SetValue("SnmpUdpPort", source.SnmpUdpPort)
      snmpBean.SetValue("SnmpV3DiscoveryUserName", source.SnmpV3DiscoveryUserName)
      snmpBean.SetValue("SnmpV3ContextName", source.SnmpV3ContextName)
      snmpBean.SetValue("SnmpV3UdpPort", source.SnmpV3UdpPort)
      target.SetValue("SNMP", snmpBean)

    End Function

    Private Shared Sub updateOpenApiPort(ByVal target As Bean)
      Dim onSsl As Boolean = False
      Dim uri As String = target.GetValueAsString("OpenApiUri")
      If (uri Is Nothing) OrElse (uri.Length = 0) Then
        onSsl = True
        uri = target.GetValueAsString("OpenApiSslUri")
      End If

      ' If neither URI is set, or the URI lacks the OpenAPI-1-0 segment checked next, the bean
      ' stays as the caller filled it.
      If (uri Is Nothing) OrElse (uri.Length = 0) Then
        Return
      End If

      '//kmNetHttpd20/OpenAPI-1-0/OpenAPI.cgi
      If uri.IndexOf("OpenAPI-1-0") < 0 Then
        Return
      End If

      Dim temp() As String = uri.Split(New Char() {CChar(":")})
      ' Exactly three ':' pieces are required: scheme, host, and port-and-path. A URI without an
      ' explicit port, or with extra colons as in a bracketed IPv6 host, returns without changes.
      If 3 <> temp.Length Then
        Return
      End If
      temp = temp(2).Split(New Char() {CChar("/")})
      If temp.Length < 2 Then
        Return
      End If

      ' The port is stored as the string before the first '/'. It goes into OpenApiSslPort when
      ' the SSL URI was used and into OpenApiPort otherwise.
      target.SetValue("SslOn", onSsl)
      target.SetValue("OpenApiVersionList", "1.0")
      If onSsl Then
        target.SetValue("OpenApiSslPort", temp(0))
      Else
        target.SetValue("OpenApiPort", temp(0))
      End If

    End Sub

    ''' <summary>
    ''' Picks the device's registration name. When sysName has non-blank text, it uses sysName
    ''' trimmed and cut to 64 characters. Otherwise it uses HostAddress with dots replaced by
    ''' underscores, e.g. "a.b.c.d" becomes "a_b_c_d".
    ''' </summary>
    Public Shared Sub UpdateRegistrationName(ByVal targetDevice As Bean)

      Dim name As String = targetDevice.GetValueAsString("sysName")
      If name IsNot Nothing AndAlso Not name.Trim = "" Then
        name = name.Trim()
        If name.Length > 64 Then
          name = name.Substring(0, 64)
        End If
        targetDevice.SetValue("RegistrationName", name)
        Return
      End If

      name = targetDevice.GetValueAsString("HostAddress")
      name = name.Replace(".", "_")
      targetDevice.SetValue("RegistrationName", name)
    End Sub

#End Region
#Region "Customizing CSNMPDevice properties"
    ''' <summary>
    ''' Use SysDescription as ModelName
    ''' </summary>
    ''' <param name="snmpDevice"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function getModelName(ByVal snmpDevice As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice) As String

      Return snmpDevice.SysDescription

    End Function
#End Region

#Region "Convert Utils"

    ''' <summary>
    ''' Builds one CSnmpSetting per UI hashtable, keeping list order. Convert.ToString turns a
    ''' missing key into an empty string, and Convert.ToInt32 turns a missing "Port" into 0. A
    ''' non-numeric Port string throws.
    ''' </summary>
    Public Shared Function DiscoverSettingListToSdkSettingList(ByVal sourceList As IList(Of Hashtable)) As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSettingCollection

      Dim oSdkSettingList As New DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSettingCollection
      Dim oSdkSetting As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSetting

      Dim mode As String
      For Each oUiSetting As Hashtable In sourceList
        oSdkSetting = New DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSetting

        mode = Convert.ToString(oUiSetting("Mode"))

        oSdkSetting.CommunityName = Convert.ToString(oUiSetting("CommunityName"))
        oSdkSetting.UserName = Convert.ToString(oUiSetting("DiscoveryUserName"))
        oSdkSetting.ContextName = Convert.ToString(oUiSetting("ContextName"))
        oSdkSetting.Port = Convert.ToInt32(oUiSetting("Port"))
        oSdkSetting.IPAddress = Convert.ToString(oUiSetting("IpAddress"))
        oSdkSetting.SubnetAddress = Convert.ToString(oUiSetting("SubnetMask"))

        oSdkSettingList.Add(oSdkSetting)

      Next

      Return oSdkSettingList

    End Function
    ''' <summary>
    ''' Builds a setting from an SNMP sub-bean, taking the port from SnmpUdpPort, not SnmpV3UdpPort.
    ''' IPAddress and SubnetAddress stay at the new object's defaults.
    ''' </summary>
    Public Shared Function SnmpBeanToSnmpSetting(ByVal oSnmpBean As Bean) As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSetting

      Dim oSnmpSetting As New DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSnmpSetting
      oSnmpSetting.Port = oSnmpBean.GetValueAsInteger("SnmpUdpPort")
      oSnmpSetting.CommunityName = oSnmpBean.GetValueAsString("SnmpReadCommunityName")
      oSnmpSetting.UserName = oSnmpBean.GetValueAsString("SnmpV3DiscoveryUserName")
      oSnmpSetting.ContextName = oSnmpBean.GetValueAsString("SnmpV3ContextName")

      Return oSnmpSetting

    End Function

#End Region

#End Region

#Region "Events"


#End Region

#Region "Public virtual Functions"


#End Region

#Region "Properties"


#End Region

#Region "Private virtual Functions"


#End Region

#Region "Protected Functions"


#End Region

#Region "Private Functions"


#End Region

  End Class
End Namespace
