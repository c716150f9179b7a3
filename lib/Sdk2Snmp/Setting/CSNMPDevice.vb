Imports DRADEVIO.bt.psda.Core.Library.SnmpLib

Namespace Setting

    ''' <summary>
    ''' What a device answered over SNMP, and the SNMP settings it answered to.
    ''' </summary>
    Public Class CSNMPDevice

        Friend Sub New(ByVal address As String, ByVal info As CDeviceInfo, ByVal community As String, ByVal userName As String, ByVal contextName As String, ByVal port As Integer, ByVal isV3 As Boolean)
            IPAddress = address
            IPv4Address = info.IPv4Address
            IPv6Global = info.IPv6Global
            IPv6Local = info.IPv6Local
            SmbHostName = info.SmbHostName
            DnsHostName = info.DnsHostName
            ' The callers test these three for Nothing to tell a device they can use.
            MacAddress = If(info.MacAddress = "", Nothing, info.MacAddress)
            SysOID = If(info.SysObjectID = "", Nothing, info.SysObjectID)
            SysDescription = If(info.SysDescr = "", Nothing, info.SysDescr)
            SysName = info.SysName
            SysLocation = info.SysLocation
            OpenApiVersionList = info.OpenApiVersionList
            OapIsSsl = info.OpenApiSsl
            ' The device describes itself at its OpenAPI port, and at its SSL port when SSL is on.
            If info.OpenApiPort > 0 Then OpenApiUri = deviceDescriptionUri("http", address, info.OpenApiPort)
            If info.OpenApiSsl AndAlso info.OpenApiSslPort > 0 Then OpenApiSslUri = deviceDescriptionUri("https", address, info.OpenApiSslPort)
            SupportFunction = info.SupportFunction
            SnmpReadCommunityName = community
            SnmpV3DiscoveryUserName = userName
            SnmpV3ContextName = contextName
            SnmpUdpPort = port
            SnmpV3UdpPort = port
            IsSearchedSnmpV3 = isV3
        End Sub

        Private Shared Function deviceDescriptionUri(ByVal scheme As String, ByVal address As String, ByVal port As Integer) As String
            Dim host As String = If(address.Contains(":"), "[" & address & "]", address)
            Return String.Format("{0}://{1}:{2}/OpenAPI/DeviceDescription", scheme, host, port)
        End Function

        ''' <summary>The address that answered.</summary>
        Public ReadOnly Property IPAddress As String
        Public ReadOnly Property IPv4Address As String
        Public ReadOnly Property IPv6Global As String
        Public ReadOnly Property IPv6Local As String
        Public ReadOnly Property SmbHostName As String
        Public ReadOnly Property DnsHostName As String
        ''' <summary>"02:11:22:33:44:0A"; Nothing when the device gives none.</summary>
        Public ReadOnly Property MacAddress As String
        ''' <summary>sysObjectID; Nothing when the device gives none.</summary>
        Public ReadOnly Property SysOID As String
        Public ReadOnly Property SysName As String
        Public ReadOnly Property SysLocation As String
        ''' <summary>sysDescr; Nothing when the device gives none.</summary>
        Public ReadOnly Property SysDescription As String
        ''' <summary>";"-list such as "1.0;2.0"; "" without OpenAPI.</summary>
        Public ReadOnly Property OpenApiVersionList As String
        Public ReadOnly Property OpenApiUri As String = ""
        Public ReadOnly Property OpenApiSslUri As String = ""
        Public ReadOnly Property OapIsSsl As Boolean
        ''' <summary>Bit mask of the device's functions, in decimal text; "" when unknown.</summary>
        Public ReadOnly Property SupportFunction As String
        Public ReadOnly Property SnmpReadCommunityName As String
        Public ReadOnly Property SnmpV3DiscoveryUserName As String
        Public ReadOnly Property SnmpV3ContextName As String
        Public ReadOnly Property SnmpUdpPort As Integer
        Public ReadOnly Property SnmpV3UdpPort As Integer
        ''' <summary>True when the device answered to the v3 user.</summary>
        Public ReadOnly Property IsSearchedSnmpV3 As Boolean

    End Class

End Namespace
