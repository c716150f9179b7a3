''' <summary>
''' Writes a device's IPv6 settings: automatic, or a global address, prefix length and router
''' (SettingDialogEx).
''' </summary>
Public Class CSetIpv6Setting

    Private ReadOnly m_IpAddress As String
    Private ReadOnly m_SysObjectId As String
    Private m_LastSettingItem As String = ""

    ''' <param name="ipAddress">the device's current IPv4 address</param>
    ''' <param name="sysObjectId">the sysObjectID the device must report before anything is written; "" skips the check</param>
    Public Sub New(ByVal ipAddress As String, ByVal sysObjectId As String, ByVal writeCommunityName As String)
        m_IpAddress = ipAddress
        m_SysObjectId = sysObjectId
        Me.WriteCommunityName = writeCommunityName
    End Sub

    Public Property Port As Integer = 161
    Public Property WriteCommunityName As String
    Public Property NewIPv6AutoConfig As Boolean
    Public Property NewIPv6Global As String = ""
    ''' <summary>
    ''' Not written: the link-local address follows from the MAC address and is read-only on the
    ''' device (the dialog shows it read-only and has no item name for it).
    ''' </summary>
    Public Property NewIPv6Local As String = ""
    Public Property NewIPv6Router As String = ""
    Public Property NewIPv6PrefixLength As Integer

    ''' <summary>
    ''' "IPv6AutoConfig", "IPv6Global", "IPv6PrefixLength" or "IPv6Router": the item last written,
    ''' so after a failure the one that failed.
    ''' </summary>
    Public ReadOnly Property LastSettingItem As String
        Get
            Return m_LastSettingItem
        End Get
    End Property

    Public Function Execute() As Boolean
        Dim items As New List(Of Tuple(Of String, String, CSnmpValue)) From {
            Item("IPv6AutoConfig", SnmpOid.IPv6AutoConfig, CSnmpValue.FromInteger(If(NewIPv6AutoConfig, 1, 0)))}
        If Not NewIPv6AutoConfig Then
            items.Add(Item("IPv6Global", SnmpOid.IPv6Global, CSnmpValue.FromString(NewIPv6Global)))
            items.Add(Item("IPv6PrefixLength", SnmpOid.IPv6PrefixLength, CSnmpValue.FromInteger(NewIPv6PrefixLength)))
            items.Add(Item("IPv6Router", SnmpOid.IPv6Router, CSnmpValue.FromString(NewIPv6Router)))
        End If
        Return Write(New CSnmpClient(m_IpAddress, Port, WriteCommunityName), m_SysObjectId, items, m_LastSettingItem)
    End Function

End Class
