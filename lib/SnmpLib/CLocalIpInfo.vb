Imports System.Net.NetworkInformation
Imports System.Net.Sockets

''' <summary>
''' This machine's IPv4 address and the index of its adapter (CRoutingControl adds a route
''' through them).
''' </summary>
Public Class CLocalIpInfo

    Private m_IPAddress As String = ""
    Private m_DeviceIndex As Integer

    ''' <summary>
    ''' Takes the first adapter that is up, is not the loopback and has an IPv4 address. With none,
    ''' IPAddress stays "" and DeviceIndex 0.
    ''' </summary>
    Public Sub Init()
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus <> OperationalStatus.Up OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
            Dim properties As IPInterfaceProperties = nic.GetIPProperties()
            For Each address As UnicastIPAddressInformation In properties.UnicastAddresses
                If address.Address.AddressFamily = AddressFamily.InterNetwork Then
                    m_IPAddress = address.Address.ToString()
                    m_DeviceIndex = properties.GetIPv4Properties().Index
                    Return
                End If
            Next
        Next
    End Sub

    Public ReadOnly Property IPAddress As String
        Get
            Return m_IPAddress
        End Get
    End Property

    Public ReadOnly Property DeviceIndex As Integer
        Get
            Return m_DeviceIndex
        End Get
    End Property

End Class
