Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting

''' <summary>
''' One device lookup with one set of SNMP settings, shared by the lookup classes.
''' </summary>
Friend Module CSnmpQuery

    ''' <summary>
    ''' Tries the v3 user first when one is given, then the community (v1). An empty community
    ''' means "public" and a port outside 1 to 65535 means 161. Nothing when the device does not
    ''' answer.
    ''' </summary>
    Public Function Query(ByVal address As String, ByVal community As String, ByVal userName As String, ByVal contextName As String, ByVal port As Integer,
                          Optional ByVal enableV1 As Boolean = True, Optional ByVal enableV3 As Boolean = True) As CSNMPDevice
        If String.IsNullOrEmpty(address) Then Return Nothing
        If String.IsNullOrEmpty(community) Then community = "public"
        If port < 1 OrElse port > 65535 Then port = 161
        userName = If(userName, "")
        contextName = If(contextName, "")
        Dim info As CDeviceInfo
        If enableV3 AndAlso userName <> "" Then
            info = CDeviceInfo.Read(New CSnmpClient(address, port, community) With {.V3UserName = userName, .V3ContextName = contextName})
            If info IsNot Nothing Then Return New CSNMPDevice(address, info, community, userName, contextName, port, True)
        End If
        If Not enableV1 Then Return Nothing
        info = CDeviceInfo.Read(New CSnmpClient(address, port, community))
        If info Is Nothing Then Return Nothing
        Return New CSNMPDevice(address, info, community, userName, contextName, port, False)
    End Function

    Public Function Query(ByVal address As String, ByVal setting As CSnmpSetting) As CSNMPDevice
        Return Query(address, setting.CommunityName, setting.UserName, setting.ContextName, setting.Port, setting.EnableV1, setting.EnableV3)
    End Function

End Module
