''' <summary>
''' What one device answers for the OIDs of SnmpOid. Strings are "" and numbers 0 when absent.
''' </summary>
Public Class CDeviceInfo

    Public SysDescr As String = ""
    Public SysObjectID As String = ""
    Public SysName As String = ""
    Public SysLocation As String = ""
    Public MacAddress As String = ""
    Public ModelName As String = ""
    Public IPv4Address As String = ""
    Public SubnetMask As String = ""
    Public Gateway As String = ""
    Public BootProtocolAuto As Boolean
    Public IPv6Enable As Boolean
    Public IPv6AutoConfig As Boolean
    Public IPv6Global As String = ""
    Public IPv6Local As String = ""
    Public IPv6PrefixLength As Integer
    Public IPv6Router As String = ""
    Public SmbHostName As String = ""
    Public DnsHostName As String = ""
    Public OpenApiVersionList As String = ""
    Public OpenApiSsl As Boolean
    Public OpenApiPort As Integer
    Public OpenApiSslPort As Integer
    Public Ioption As String = ""
    Public SupportFunction As String = ""

    ''' <summary>
    ''' One GET of every OID; Nothing when the device does not answer.
    ''' </summary>
    Public Shared Function Read(ByVal client As CSnmpClient) As CDeviceInfo
        ' One request carries all the OIDs; Get leaves out those the device lacks or answers with
        ' an exception value, so any field may stay at its default.
        Dim v As Dictionary(Of String, CSnmpValue) = client.Get(
            SnmpOid.SysDescr, SnmpOid.SysObjectID, SnmpOid.SysName, SnmpOid.SysLocation, SnmpOid.IfPhysAddress,
            SnmpOid.HrDeviceDescr, SnmpOid.BootProtocol, SnmpOid.IPv4Address, SnmpOid.SubnetMask, SnmpOid.Gateway,
            SnmpOid.IPv6Enable, SnmpOid.IPv6AutoConfig, SnmpOid.IPv6Global, SnmpOid.IPv6Local, SnmpOid.IPv6PrefixLength,
            SnmpOid.IPv6Router, SnmpOid.SmbHostName, SnmpOid.DnsHostName, SnmpOid.OpenApiVersionList, SnmpOid.OpenApiSsl,
            SnmpOid.OpenApiPort, SnmpOid.OpenApiSslPort, SnmpOid.Ioption, SnmpOid.SupportFunction)
        ' Nothing only on no answer or an error status; a device lacking every OID yields an info
        ' with all defaults.
        If v Is Nothing Then Return Nothing
        ' Missing OIDs read as "" and 0, matching the field defaults, so each field is set whether
        ' or not the device answered for it.
        Dim text As Func(Of String, String) = Function(oid) If(v.ContainsKey(oid), v(oid).ToString(), "")
        Dim number As Func(Of String, Integer) = Function(oid) If(v.ContainsKey(oid), v(oid).AsInteger(), 0)
        Dim info As New CDeviceInfo
        info.SysDescr = text(SnmpOid.SysDescr)
        info.SysObjectID = text(SnmpOid.SysObjectID)
        info.SysName = text(SnmpOid.SysName)
        info.SysLocation = text(SnmpOid.SysLocation)
        ' The physical address goes through AsMacAddress rather than ToString; a missing one stays
        ' "", which CSNMPDevice turns into Nothing.
        info.MacAddress = If(v.ContainsKey(SnmpOid.IfPhysAddress), v(SnmpOid.IfPhysAddress).AsMacAddress(), "")
        info.ModelName = text(SnmpOid.HrDeviceDescr)
        info.IPv4Address = text(SnmpOid.IPv4Address)
        info.SubnetMask = text(SnmpOid.SubnetMask)
        info.Gateway = text(SnmpOid.Gateway)
        ' A flag is True only for exactly 1; 0, any other number or a missing OID give False.
        ' CSetIpSetting writes 1 for automatic, so BootProtocol 1 reads back as BootProtocolAuto.
        info.BootProtocolAuto = number(SnmpOid.BootProtocol) = 1
        info.IPv6Enable = number(SnmpOid.IPv6Enable) = 1
        info.IPv6AutoConfig = number(SnmpOid.IPv6AutoConfig) = 1
        info.IPv6Global = text(SnmpOid.IPv6Global)
        info.IPv6Local = text(SnmpOid.IPv6Local)
        info.IPv6PrefixLength = number(SnmpOid.IPv6PrefixLength)
        info.IPv6Router = text(SnmpOid.IPv6Router)
        info.SmbHostName = text(SnmpOid.SmbHostName)
        info.DnsHostName = text(SnmpOid.DnsHostName)
        info.OpenApiVersionList = text(SnmpOid.OpenApiVersionList)
        info.OpenApiSsl = number(SnmpOid.OpenApiSsl) = 1
        ' A missing port stays 0, and CSNMPDevice builds an OpenAPI URI only for a port above 0;
        ' the SSL URI also needs OpenApiSsl.
        info.OpenApiPort = number(SnmpOid.OpenApiPort)
        info.OpenApiSslPort = number(SnmpOid.OpenApiSslPort)
        info.Ioption = text(SnmpOid.Ioption)
        ' Kept as text: CSNMPDevice passes it on unchanged, "" when the device gives none.
        info.SupportFunction = text(SnmpOid.SupportFunction)
        Return info
    End Function

End Class
