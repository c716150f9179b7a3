Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting

''' <summary>
''' Reads a device with the default settings (community "public", port 161, v1); the device
''' editor's "get system info" (model, sysName, sysObjectID).
''' </summary>
Public Class CGetDeviceMibValue

    ''' <param name="flag">not used: every caller passes False</param>
    Public Function GetSnmpDevice(ByVal ipAddress As String, ByVal flag As Boolean) As CSNMPDevice
        Return Query(ipAddress, "public", "", "", 161)
    End Function

End Class

''' <summary>
''' Reads a device's addresses (IPv4, IPv6 global and local, SMB and DNS host names, MAC) with
''' the default settings (community "public", port 161, v1).
''' </summary>
Public Class CGetDeviceMibValue2

    ''' <param name="flag">not used: every caller passes False</param>
    Public Function GetSnmpDevice(ByVal ipAddress As String, ByVal flag As Boolean) As CSNMPDevice
        Return Query(ipAddress, "public", "", "", 161)
    End Function

End Class

''' <summary>
''' Reads the device being registered with the settings typed for it.
''' </summary>
Public Class CGetDeviceMibValueForRegistDevice

    Private ReadOnly m_Address As String
    Private ReadOnly m_Community As String
    Private ReadOnly m_V3User As String
    Private ReadOnly m_V3Context As String
    Private ReadOnly m_Port As Integer

    Public Sub New(ByVal address As String, ByVal community As String, ByVal v3User As String, ByVal v3Context As String, ByVal port As Integer)
        m_Address = address
        m_Community = community
        m_V3User = v3User
        m_V3Context = v3Context
        m_Port = port
    End Sub

    Public Function GetSnmpDevice() As CSNMPDevice
        Return Query(m_Address, m_Community, m_V3User, m_V3Context, m_Port)
    End Function

End Class

''' <summary>
''' Reads a registered device with its own SNMP settings (the launcher's online check).
''' </summary>
Public Class COnlineCheck

    Public Property Port As Integer = 161
    Public Property CommunityName As String = "public"
    Public Property UserName As String = ""
    Public Property ContextName As String = ""

    ''' <param name="flag">not used: every caller passes False</param>
    Public Function GetSnmpDevice(ByVal hostName As String, ByVal flag As Boolean) As CSNMPDevice
        Return Query(hostName, CommunityName, UserName, ContextName, Port)
    End Function

End Class

''' <summary>
''' Reads a device at its new host address, trying each setting of the list in turn (the
''' default setting when the list is empty).
''' </summary>
Public Class CGetDeviceMibValueForUpdateHost

    Public Property SnmpSettingList As New CSnmpSettingCollection

    ''' <summary>
    ''' Stops before the next setting once the worker is asked to cancel: e.Cancel is then set and
    ''' Nothing returned.
    ''' </summary>
    Public Function GetSnmpDevice(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs, ByVal newAddress As String) As CSNMPDevice
        Dim settings As New List(Of CSnmpSetting)
        If SnmpSettingList IsNot Nothing Then settings.AddRange(SnmpSettingList)
        If settings.Count = 0 Then settings.Add(New CSnmpSetting)
        For Each setting As CSnmpSetting In settings
            If worker.CancellationPending Then
                e.Cancel = True
                Return Nothing
            End If
            Dim device As CSNMPDevice = Query(newAddress, setting)
            If device IsNot Nothing Then Return device
        Next
        Return Nothing
    End Function

End Class

''' <summary>
''' Reads an imported device: its own setting (SnmpSetting) first, then each of the search
''' settings (SnmpSettingList); the default setting when there is neither.
''' </summary>
Public Class CGetMibValueForImport

    Public Property SnmpSettingList As New CSnmpSettingCollection
    Public Property SnmpSetting As CSnmpSetting

    ''' <param name="flag">not used: every caller passes False</param>
    Public Function GetSnmpDevice(ByVal ipAddress As String, ByVal flag As Boolean) As CSNMPDevice
        Dim settings As New List(Of CSnmpSetting)
        If SnmpSetting IsNot Nothing Then settings.Add(SnmpSetting)
        If SnmpSettingList IsNot Nothing Then settings.AddRange(SnmpSettingList)
        If settings.Count = 0 Then settings.Add(New CSnmpSetting)
        For Each setting As CSnmpSetting In settings
            Dim device As CSNMPDevice = Query(ipAddress, setting)
            If device IsNot Nothing Then Return device
        Next
        Return Nothing
    End Function

End Class
