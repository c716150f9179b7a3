Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib

''' <summary>
''' Reads a device's OpenAPI configuration over SNMP (community "public", port 161): version
''' list, SSL flag, the port of that mode, and Ioption.
''' </summary>
Public Class CGetConfiguration

    Private m_VersionList As New StringCollection
    Private m_IsSsl As Boolean
    Private m_Port As Integer
    Private m_Ioption As String = ""

    ''' <summary>
    ''' False when the device does not answer or has no OpenAPI versions.
    ''' </summary>
    Public Function Execute(ByVal hostAddress As String) As Boolean
        Dim info As CDeviceInfo = CDeviceInfo.Read(New CSnmpClient(hostAddress))
        If info Is Nothing OrElse info.OpenApiVersionList = "" Then Return False
        m_VersionList = New StringCollection
        m_VersionList.AddRange(info.OpenApiVersionList.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries))
        m_IsSsl = info.OpenApiSsl
        m_Port = If(info.OpenApiSsl, info.OpenApiSslPort, info.OpenApiPort)
        m_Ioption = info.Ioption
        Return True
    End Function

    ''' <summary>"1.0", "2.0", ...</summary>
    Public ReadOnly Property VersionList As StringCollection
        Get
            Return m_VersionList
        End Get
    End Property

    Public ReadOnly Property IsSsl As Boolean
        Get
            Return m_IsSsl
        End Get
    End Property

    ''' <summary>The SSL port when IsSsl, else the plain port.</summary>
    Public ReadOnly Property Port As Integer
        Get
            Return m_Port
        End Get
    End Property

    Public ReadOnly Property Ioption As String
        Get
            Return m_Ioption
        End Get
    End Property

End Class
