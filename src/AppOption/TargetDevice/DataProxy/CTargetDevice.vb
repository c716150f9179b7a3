Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.TargetDevice.DataProxy
Imports System.Collections.Specialized
Imports System.Xml.Serialization

Namespace AppOption.TargetDevice.DataProxy

<XmlRoot(ElementName:="TargetDevice")>
Public Class CTargetDevice
    <XmlAttribute()>
    Public TargetSysOID As String
    <XmlAttribute()>
    Public Comment As String
End Class

''' <summary>
''' Root of the target device XML: a version, a comment and repeated TargetDevice elements
''' deserialized into TargetDeviceList.
''' </summary>
<XmlRoot(ElementName:="TargetDevice")>
Public Class CTargetDeviceDefine
    <XmlAttribute()>
    Public Version As String
    <XmlAttribute()>
    Public Comment As String
    <XmlElement(ElementName:="TargetDevice")>
    Public TargetDeviceList() As CTargetDevice
    Private m_SysOidFilterList As StringCollection

    ''' <summary>
    ''' Must run after deserialization and before isTargetSysOid, which reads the list built here.
    ''' </summary>
    Public Sub Init()
        m_SysOidFilterList = New StringCollection
        Dim aDevice As CTargetDevice
        For Each aDevice In TargetDeviceList
            m_SysOidFilterList.Add(aDevice.TargetSysOID)
        Next
    End Sub

    Public Function isTargetSysOid(ByVal sysOid As String) As Boolean
        If sysOid Is Nothing OrElse sysOid.Length = 0 Then
            Return False
        End If
        Dim sn As StringEnumerator
        Dim buf As String
        sn = m_SysOidFilterList.GetEnumerator()
        While sn.MoveNext
            buf = sn.Current
            If sysOid.StartsWith(buf) Then
                Return True
            End If
        End While
        Return False
    End Function

End Class

End Namespace
