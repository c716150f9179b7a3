Imports System.Configuration
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace SNMP
    ''' <summary>
    ''' One search entry: where to send (a broadcast, or every host address of a range) and the SNMP
    ''' settings to ask with. A DiscoveryUserName makes it an SNMPv3 search.
    ''' </summary>
    Public Class CSnmpSearchSetting

        Public Property Mode As CSnmpSettingManager.SearchModeEnum
        Public Property IpAddress As String = ""
        Public Property SubnetMask As String = ""
        Public Property CommunityName As String = "public"
        Public Property DiscoveryUserName As String = ""
        Public Property ContextName As String = ""
        Public Property Port As Integer = 161

        Public Sub New(mode As CSnmpSettingManager.SearchModeEnum)
            Me.Mode = mode
        End Sub

        ''' <summary>One setting per Hashtable of CSnmpSettingManager.SettingList, in list order.</summary>
        Public Shared Function ConvertSettingList(settingList As List(Of Hashtable)) As List(Of CSnmpSearchSetting)
            Dim result As New List(Of CSnmpSearchSetting)()
            For Each h As Hashtable In settingList
                Dim mode = CType([Enum].Parse(GetType(CSnmpSettingManager.SearchModeEnum), Convert.ToString(h("Mode"))), CSnmpSettingManager.SearchModeEnum)
                result.Add(New CSnmpSearchSetting(mode) With {
                    .IpAddress = Convert.ToString(h("IpAddress")),
                    .SubnetMask = Convert.ToString(h("SubnetMask")),
                    .CommunityName = Convert.ToString(h("CommunityName")),
                    .DiscoveryUserName = Convert.ToString(h("DiscoveryUserName")),
                    .ContextName = Convert.ToString(h("ContextName")),
                    .Port = Convert.ToInt32(h("Port"))})
            Next
            Return result
        End Function

        ''' <summary>
        ''' BROADCAST: the address of the setting SnmpBroadcastAddress (default 255.255.255.255).
        ''' RANGE: every host address of IpAddress/SubnetMask without the network and broadcast
        ''' addresses (all of them for a /31 or /32), e.g. 127.0.0.0/255.255.255.248 gives .1 to .6.
        ''' </summary>
        Friend Function GetTargetAddresses() As List(Of Net.IPAddress)
            Dim result As New List(Of Net.IPAddress)()
            If Mode = CSnmpSettingManager.SearchModeEnum.BROADCAST Then
                result.Add(Net.IPAddress.Parse(If(ConfigurationManager.AppSettings("SnmpBroadcastAddress"), "255.255.255.255")))
                Return result
            End If
            Dim mask As Long = ToNumber(SubnetMask)
            Dim first As Long = ToNumber(IpAddress) And mask
            Dim last As Long = first Or (Not mask And &HFFFFFFFFL)
            If last - first > 1 Then
                first += 1
                last -= 1
            End If
            For a As Long = first To last
                result.Add(New Net.IPAddress({CByte(a >> 24), CByte((a >> 16) And 255), CByte((a >> 8) And 255), CByte(a And 255)}))
            Next
            Return result
        End Function

        ''' <summary>A dotted IPv4 address as a number, the first byte highest.</summary>
        Friend Shared Function ToNumber(address As String) As Long
            Dim b As Byte() = Net.IPAddress.Parse(address).GetAddressBytes()
            Return (CLng(b(0)) << 24) Or (CLng(b(1)) << 16) Or (CLng(b(2)) << 8) Or b(3)
        End Function

    End Class
End Namespace
