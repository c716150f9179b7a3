''' <summary>
''' Reads a device's name, location, IPv4 and IPv6 settings (NetworkSetupDialog, SettingDialog).
''' </summary>
Public Class CSysNameGet

    Private ReadOnly m_IpAddress As String
    Private ReadOnly m_CommunityName As String
    Private ReadOnly m_SysObjectId As String
    Private m_Info As New CDeviceInfo

    ''' <param name="sysObjectId">the sysObjectID the device is expected to report; "" accepts any device</param>
    Public Sub New(ByVal ipAddress As String, ByVal communityName As String, ByVal sysObjectId As String)
        m_IpAddress = ipAddress
        m_CommunityName = communityName
        m_SysObjectId = sysObjectId
    End Sub

    Public Property Port As Integer = 161

    ''' <summary>
    ''' False when the device does not answer (for example to a wrong community) or is not the
    ''' device expected. The values change only on success.
    ''' </summary>
    Public Function Execute() As Boolean
        Dim info As CDeviceInfo = CDeviceInfo.Read(New CSnmpClient(m_IpAddress, Port, m_CommunityName))
        If info Is Nothing OrElse Not CSettingWriter.IsExpected(info.SysObjectID, m_SysObjectId) Then Return False
        m_Info = info
        Return True
    End Function

    Public ReadOnly Property GetSysName As String
        Get
            Return m_Info.SysName
        End Get
    End Property

    Public ReadOnly Property GetSysLocation As String
        Get
            Return m_Info.SysLocation
        End Get
    End Property

    Public ReadOnly Property GetGateway As String
        Get
            Return m_Info.Gateway
        End Get
    End Property

    Public ReadOnly Property GetSubnet As String
        Get
            Return m_Info.SubnetMask
        End Get
    End Property

    Public ReadOnly Property GetBootProtocolAuto As Boolean
        Get
            Return m_Info.BootProtocolAuto
        End Get
    End Property

    Public ReadOnly Property IPv6Enable As Boolean
        Get
            Return m_Info.IPv6Enable
        End Get
    End Property

    Public ReadOnly Property IPv6AutoConfig As Boolean
        Get
            Return m_Info.IPv6AutoConfig
        End Get
    End Property

    Public ReadOnly Property IPv6Global As String
        Get
            Return m_Info.IPv6Global
        End Get
    End Property

    Public ReadOnly Property IPv6Local As String
        Get
            Return m_Info.IPv6Local
        End Get
    End Property

    Public ReadOnly Property IPv6Router As String
        Get
            Return m_Info.IPv6Router
        End Get
    End Property

    Public ReadOnly Property IPv6PrefixLength As Integer
        Get
            Return m_Info.IPv6PrefixLength
        End Get
    End Property

End Class
