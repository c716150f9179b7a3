''' <summary>
''' Writes a device's sysName and sysLocation (SettingDialogEx, SettingDialog).
''' </summary>
Public Class CSysNameSet

    Private ReadOnly m_IpAddress As String
    Private ReadOnly m_CommunityName As String
    Private ReadOnly m_SysName As String
    Private ReadOnly m_SysLocation As String
    Private m_LastSettingItem As String = ""

    Public Sub New(ByVal ipAddress As String, ByVal communityName As String, ByVal sysName As String, ByVal sysLocation As String)
        m_IpAddress = ipAddress
        m_CommunityName = communityName
        m_SysName = sysName
        m_SysLocation = sysLocation
    End Sub

    Public Property Port As Integer = 161

    ''' <summary>
    ''' "sysName" or "sysLocation": the item last written, so after a failure the one that failed.
    ''' </summary>
    Public ReadOnly Property LastSettingItem As String
        Get
            Return m_LastSettingItem
        End Get
    End Property

    Public Function Execute() As Boolean
        Dim items As New List(Of Tuple(Of String, String, CSnmpValue)) From {
            Item("sysName", SnmpOid.SysName, CSnmpValue.FromString(m_SysName)),
            Item("sysLocation", SnmpOid.SysLocation, CSnmpValue.FromString(m_SysLocation))}
        Return Write(New CSnmpClient(m_IpAddress, Port, m_CommunityName), "", items, m_LastSettingItem)
    End Function

End Class
