Imports System.Net
Imports System.Net.Sockets
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP

Namespace DataModel
    ''' <summary>
    ''' One device found by a search: what it answered over SNMP, the address it answered from and
    ''' the SNMP settings that reached it.
    ''' </summary>
    Public Class CSnmpDevice

        Public ReadOnly Property SearchedAddress As String
        Public ReadOnly Property IsDiscoveredByIpV6 As Boolean
        Public ReadOnly Property IpV4Address As String
        Public ReadOnly Property IPv6Global As String
        Public ReadOnly Property IPv6Local As String
        Public ReadOnly Property SmbHostName As String
        Public ReadOnly Property DnsHostName As String
        Public ReadOnly Property MacAddress As String
        Public ReadOnly Property SysOID As String
        Public ReadOnly Property SysName As String
        Public ReadOnly Property SysLocation As String
        Public ReadOnly Property SysDescription As String
        Public ReadOnly Property ModelName As String
        Public ReadOnly Property OpenApiVersionList As String
        ''' <summary>"http://address:port/OpenAPI/DeviceDescription" when the device reports an OpenAPI port, else "".</summary>
        Public ReadOnly Property OpenApiUri As String
        ''' <summary>The https form of OpenApiUri with the SSL port, when the device reports SSL on, else "".</summary>
        Public ReadOnly Property OpenApiSslUri As String
        Public ReadOnly Property OapIsSsl As Boolean
        Public ReadOnly Property SnmpReadCommunityName As String
        Public ReadOnly Property IsSearchedSnmpV3 As Boolean
        Public ReadOnly Property SnmpV3DiscoveryUserName As String
        Public ReadOnly Property SnmpV3ContextName As String
        Public ReadOnly Property SnmpUdpPort As Integer
        Public ReadOnly Property SnmpV3UdpPort As Integer

        Friend Sub New(info As CDeviceInfo, address As IPAddress, setting As CSnmpSearchSetting)
            SearchedAddress = address.ToString()
            IsDiscoveredByIpV6 = (address.AddressFamily = AddressFamily.InterNetworkV6)
            ' A device that does not report its IPv4 address is known by the one it answered from.
            IpV4Address = If(info.IPv4Address = "" AndAlso Not IsDiscoveredByIpV6, SearchedAddress, info.IPv4Address)
            IPv6Global = info.IPv6Global
            IPv6Local = info.IPv6Local
            SmbHostName = info.SmbHostName
            DnsHostName = info.DnsHostName
            MacAddress = info.MacAddress
            SysOID = info.SysObjectID
            SysName = info.SysName
            SysLocation = info.SysLocation
            SysDescription = info.SysDescr
            ModelName = info.ModelName
            OpenApiVersionList = info.OpenApiVersionList
            Dim host As String = If(IsDiscoveredByIpV6, "[" & SearchedAddress & "]", SearchedAddress)
            OpenApiUri = If(info.OpenApiPort > 0, "http://" & host & ":" & info.OpenApiPort & "/OpenAPI/DeviceDescription", "")
            OapIsSsl = info.OpenApiSsl
            OpenApiSslUri = If(info.OpenApiSsl AndAlso info.OpenApiSslPort > 0, "https://" & host & ":" & info.OpenApiSslPort & "/OpenAPI/DeviceDescription", "")
            SnmpReadCommunityName = setting.CommunityName
            IsSearchedSnmpV3 = (setting.DiscoveryUserName <> "")
            SnmpV3DiscoveryUserName = setting.DiscoveryUserName
            SnmpV3ContextName = setting.ContextName
            SnmpUdpPort = setting.Port
            SnmpV3UdpPort = setting.Port
        End Sub

    End Class
End Namespace
