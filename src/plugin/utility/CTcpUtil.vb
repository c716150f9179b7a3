' Reads network adapter settings through WMI and exposes those of one adapter as public fields.
' GetLocalGatewayAndSubnet queries every adapter configuration that has a MAC address and wraps
' each IP-enabled one in a CNicInfo, stored in a sorted list keyed by adapter index. It then
' copies the entry with the lowest index into the fields and returns its MAC address. CNicInfo
' only carries the values.
Imports System.Management
Namespace plugin.utility
    ''' <summary>
    ''' ネットワークのTCP情報を取得するクラス
    ''' </summary>
    Public Class CTcpUtil
        Public MyIpAddress As String
        Public MyMacAddress As String
        Public DefaultGateway As String
        Public SubnectMask As String

        Public Sub New()

        End Sub

        ''' <summary>
        ''' NICのデフォルトゲートウェイとサブネットマスクを取得する
        ''' </summary>
        Public Function GetLocalGatewayAndSubnet() As String
            ' return custom object
            Dim Nic As ManagementObject = Nothing
            ' SortedList orders entries by the WMI Index key, so GetByIndex(0) later picks the
            ' adapter with the smallest index. A repeated index would make Add throw, which ends
            ' in the catch and returns an empty string.
            Dim NICS As New SortedList
            Dim searcher As ManagementObjectSearcher = Nothing
            Dim Queryf As ManagementObjectCollection = Nothing
            Try
                Dim enabled As Boolean
                Dim ipindex As Integer
                Dim nicInfo As CNicInfo
                Dim myDefaultGate As String
                Dim gatewayDatas As String()
                Dim ipDatas As String()
                Dim strNicMacAdress As String
                Dim subIpaddress As String
                Dim subnetDatas As String()

                searcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")

                Queryf = searcher.Get()
                For Each Nic In Queryf
                    ''Check Connect NIC Have IP
                    myDefaultGate = ""
                    subIpaddress = ""
                    ipindex = Convert.ToInt32(Nic("Index"))
                    strNicMacAdress = Convert.ToString(Nic("MacAddress"))
                    ' MyMacAddress and MyIpAddress are overwritten on every pass. They end up
                    ' holding the chosen adapter's values only when at least one adapter
                    ' qualifies; otherwise they keep what the last adapter set.
                    MyMacAddress = strNicMacAdress
                    enabled = Convert.ToBoolean(Nic("IPEnabled"))
                    If enabled Then
                        ' These WMI array properties can be Nothing or empty, so only the first
                        ' element is taken, and only after the length check.
                        gatewayDatas = CType(Nic("DefaultIPGateway"), String())
                        If gatewayDatas IsNot Nothing AndAlso gatewayDatas.Length > 0 Then myDefaultGate = gatewayDatas(0)

                        subnetDatas = CType(Nic("IPSubnet"), String())
                        If subnetDatas IsNot Nothing AndAlso subnetDatas.Length > 0 Then subIpaddress = subnetDatas(0)


                        MyIpAddress = ""
                        ipDatas = CType(Nic("IPAddress"), String())
                        If ipDatas IsNot Nothing AndAlso ipDatas.Length > 0 Then MyIpAddress = ipDatas(0)

                        ' Adapters with an empty MAC string are skipped even when IP is enabled.
                        If strNicMacAdress IsNot Nothing AndAlso Not strNicMacAdress.Equals("") Then
                            nicInfo = New CNicInfo(ipindex, strNicMacAdress, myDefaultGate, subIpaddress, MyIpAddress)
                            NICS.Add(ipindex, nicInfo)
                        End If
                    End If
                    Nic.Dispose()
                Next
                ' Returns the chosen adapter's MAC, or an empty string when no adapter qualified
                ' or any step threw.
                If NICS.Count > 0 Then
                    With CType(NICS.GetByIndex(0), CNicInfo)
                        DefaultGateway = .DefaultGateway
                        SubnectMask = .SubnetMask
                        MyIpAddress = .IpAddress
                        MyMacAddress = .MacAddress
                    End With

                    Return CType(NICS.GetByIndex(0), CNicInfo).MacAddress
                Else
                    Return ""
                End If
            Catch ex As Exception
                Return ""
            Finally
                ' Releases the WMI objects whether or not the query succeeded.
                If Nic IsNot Nothing Then Nic.Dispose()
                If Queryf IsNot Nothing Then Queryf.Dispose()
                If searcher IsNot Nothing Then searcher.Dispose()
            End Try

        End Function
    End Class
    ''' <summary>
    ''' NICのMACアドレス、デフォルトゲートウェイ、サブネットマスク等を保持するクラス
    ''' </summary>
    Public Class CNicInfo
        Public Index As Integer
        Public MacAddress As String
        Public DefaultGateway As String
        Public SubnetMask As String
        Public IpAddress As String
        Public Sub New(ByVal index As Integer, ByVal MacAddress As String, ByVal DefaultGateway As String, ByVal SubnetMask As String, ByVal IpAddress As String)
            Me.Index = index
            Me.MacAddress = MacAddress
            Me.DefaultGateway = DefaultGateway
            Me.SubnetMask = SubnetMask
            Me.IpAddress = IpAddress
        End Sub

    End Class
End Namespace
