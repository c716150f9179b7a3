' Converts a collection of device records from the older device-management model into device
' Beans. Each record gets a bean from MyApp.GetNewDevice, and its top-level fields and "OpenAPI"
' and "SNMP" sub-beans are filled from the record. IsAccessLimited scans the whole collection once
' beforehand, so every converted device gets the same IsAccessLimitEnable value. Denied
' permissions become access-limit target IDs joined by ';', the format CAccessLimitConverter
' parses.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace Utility.OldVersion
  Public Class CConverter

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
    ''' The class has only shared members, and the constructor does nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Output keeps input order with one bean per record, so an empty collection gives an empty
    ''' list.
    ''' </summary>
    Public Shared Function DeviceManagementToListOfBean(ByVal deviceList As DeviceManagement.CDeviceManagementInfoCollection) As List(Of Bean)

      Dim newDeviceList As New List(Of Bean)
      Dim accessLimited As Boolean = IsAccessLimited(deviceList)

      For Each oldDevice As DeviceManagement.CDeviceManagementInfo In deviceList

        Dim newDevice As Bean = MyApp.GetNewDevice()
        newDevice.SetValue("HostAddress", oldDevice.HostAddress)
        newDevice.SetValue("MacAddress", oldDevice.MacAddress)
        newDevice.SetValue("ModelName", oldDevice.ModelName)
        newDevice.SetValue("GroupName", oldDevice.GroupName)
        newDevice.SetValue("RegistrationName", oldDevice.RegisterName)

        newDevice.SetValue("sysObjectID", oldDevice.SysObjectId)
        newDevice.SetValue("sysName", oldDevice.SysName)
        newDevice.SetValue("sysLocation", oldDevice.SysLocation)
        newDevice.SetValue("AdministratorPassword", oldDevice.AdminInfo.Password)
        newDevice.SetValue("IsAdminPasswordSaved", oldDevice.AdminInfo.SavePassword)

        Dim oOpenApi As Bean = newDevice.GetValueAsBean("OpenAPI")
        oOpenApi.SetValue("SslOn", oldDevice.OpenApiInfo.SSLOn)
        oOpenApi.SetValue("OpenApiPort", oldDevice.OpenApiInfo.Port)
        oOpenApi.SetValue("OpenApiSslPort", oldDevice.OpenApiInfo.SslPort)
        oOpenApi.SetValue("OpenApiLoginName", oldDevice.OpenApiInfo.OpenApiUserName)
        oOpenApi.SetValue("OpenApiPassword", oldDevice.OpenApiInfo.OpenApiPassword)
        oOpenApi.SetValue("IsOpenApiPasswordSaved", oldDevice.OpenApiInfo.SaveOpenApiUserPassword)
        oOpenApi.SetValue("OpenApiUri", oldDevice.OpenApiInfo.KMNetHttpdOpenAPiUri)
        oOpenApi.SetValue("OpenApiSslUri", oldDevice.OpenApiInfo.KMNetHttpdOpenAPiSslUri)
        oOpenApi.SetValue("OpenApiVersionList", oldDevice.OpenApiInfo.OpenApiVersionList)

        Dim oSNMP As Bean = newDevice.GetValueAsBean("SNMP")
        oSNMP.SetValue("SnmpReadCommunityName", oldDevice.SnmpInfo.CommunityName)
        oSNMP.SetValue("IsSearchedSnmpV3", oldDevice.SnmpInfo.SearchedV3)
        oSNMP.SetValue("SnmpUdpPort", oldDevice.SnmpInfo.Port)
        oSNMP.SetValue("SnmpV3DiscoveryUserName", oldDevice.SnmpInfo.UserName)
        ' The V3 port is taken from the same SnmpInfo.Port as SnmpUdpPort.
        oSNMP.SetValue("SnmpV3UdpPort", oldDevice.SnmpInfo.Port)

        newDevice.SetValue("IsAccessLimitEnable", accessLimited)
        newDevice.SetValue("AccessLimitPassword", oldDevice.EditPassword)

        Dim targetList As New System.Collections.Specialized.StringCollection
        ' Only permissions with HavePermission False produce a target. Address, Administrator and
        ' Authentication map to the three IDs below, and other kinds add nothing. E.g. denied
        ' Administrator and Authentication give "accesslimittarget_Admin;accesslimittarget_User".
        For Each acp As DeviceManagement.CAccessPermission In oldDevice.AccessPermissionList
          If acp.HavePermission = False Then

            Select Case acp.FunctionKind
              Case DeviceManagement.CEnumDefine.EFunction.Address
                targetList.Add("accesslimittarget_Address")
              Case DeviceManagement.CEnumDefine.EFunction.Administrator
                targetList.Add("accesslimittarget_Admin")
              Case DeviceManagement.CEnumDefine.EFunction.Authentication
                targetList.Add("accesslimittarget_User")
              Case Else
            End Select

          End If
        Next

        ' With no denied permissions Count - 1 is -1, so the array is empty and the stored list is
        ' the empty string. A kind denied twice appears twice, which ConvertToHashtable later
        ' collapses into one.
        Dim targetIDs(targetList.Count - 1) As String
        targetList.CopyTo(targetIDs, 0)
        newDevice.SetValue("AccessLimitTargetList", String.Join(";", targetIDs))

        newDeviceList.Add(newDevice)
      Next

      Return newDeviceList

    End Function

    ''' <summary>
    ''' Returns True as soon as any permission of any device is denied. It returns False for an
    ''' empty collection or when every permission is granted.
    ''' </summary>
    Private Shared Function IsAccessLimited(ByVal deviceList As DeviceManagement.CDeviceManagementInfoCollection) As Boolean

      For Each oldDevice As DeviceManagement.CDeviceManagementInfo In deviceList
        For Each acp As DeviceManagement.CAccessPermission In oldDevice.AccessPermissionList
          If acp.HavePermission = False Then
            Return True
          End If
        Next
      Next
      Return False

    End Function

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
