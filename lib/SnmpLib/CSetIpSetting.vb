''' <summary>
''' Writes a device's IPv4 settings: automatic (DHCP), or a static address, mask and gateway
''' (SettingDialogEx, SettingDialog).
''' </summary>
Public Class CSetIpSetting

    Private ReadOnly m_IpAddress As String
    Private ReadOnly m_SysObjectId As String
    Private m_LastSettingItem As String = ""

    ''' <param name="ipAddress">the device's current address</param>
    ''' <param name="sysObjectId">the sysObjectID the device must report before anything is written; "" skips the check</param>
    Public Sub New(ByVal ipAddress As String, ByVal sysObjectId As String, ByVal writeCommunityName As String)
        m_IpAddress = ipAddress
        m_SysObjectId = sysObjectId
        Me.WriteCommunityName = writeCommunityName
    End Sub

    Public Property Port As Integer = 161
    Public Property WriteCommunityName As String
    Public Property NewBootProtocolAuto As Boolean
    Public Property NewIP As String = ""
    Public Property NewSubnet As String = ""
    Public Property NewGateway As String = ""

    ''' <summary>
    ''' "BootProtocl" (sic, the program's resource name), "Subnet", "Gateway" or "IPv4": the item
    ''' last written, so after a failure the one that failed.
    ''' </summary>
    Public ReadOnly Property LastSettingItem As String
        Get
            Return m_LastSettingItem
        End Get
    End Property

    ''' <summary>
    ''' The address goes last, since the device may take it at once.
    ''' </summary>
    Public Function Execute() As Boolean
        Dim items As New List(Of Tuple(Of String, String, CSnmpValue)) From {
            Item("BootProtocl", SnmpOid.BootProtocol, CSnmpValue.FromInteger(If(NewBootProtocolAuto, 1, 0)))}
        If Not NewBootProtocolAuto Then
            items.Add(Item("Subnet", SnmpOid.SubnetMask, CSnmpValue.FromString(NewSubnet)))
            items.Add(Item("Gateway", SnmpOid.Gateway, CSnmpValue.FromString(NewGateway)))
            items.Add(Item("IPv4", SnmpOid.IPv4Address, CSnmpValue.FromString(NewIP)))
        End If
        Return Write(New CSnmpClient(m_IpAddress, Port, WriteCommunityName), m_SysObjectId, items, m_LastSettingItem)
    End Function

End Class
