' Finds the adapter to use for local TCP/IP settings by asking WMI for adapter configurations that
' have a MAC address. GetLocalGatewayAndSubnet keeps each IP-enabled adapter in a list sorted by
' its WMI Index and picks the lowest Index. It stores that adapter's first gateway and first
' subnet mask in the public fields and returns its MAC address. The fields are meaningful only
' after a non-empty return; on an empty return they keep whatever they held before.
Imports System.Management

Namespace Utility.Routing
    ''' <summary>
    ''' TCP/IPに関する処理を集めたクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTcpUtil
        ''' <summary>
        ''' デフォルトゲートウェイ
        ''' </summary>
        ''' <remarks></remarks>
        Public DefaultGateway As String
        ''' <summary>
        ''' サブネットマスク
        ''' </summary>
        ''' <remarks></remarks>
        Public SubnectMask As String
        ''' <summary>
        ''' ローカル端末のNICからゲートウェイアドレスとサブネットマスクを取得する  
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetLocalGatewayAndSubnet() As String

            'ローカル端末の情報を格納する Indexをキーとする
            Dim LocalNicInfo As SortedList = New SortedList()
            Dim objWMIService As ManagementObjectSearcher = Nothing
            Dim objItems As ManagementObjectCollection = Nothing
            Dim objItem As ManagementObject
            Try
                ' WMI returns one row per adapter configuration, and the WHERE clause drops
                ' entries without a MAC address.
                objWMIService = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                objItems = objWMIService.Get()

                Dim enabled As Boolean
                Dim index As Integer
                Dim infoNic As CNicInfo
                Dim DefaultIPGateway As String = ""
                Dim objDefaultIpGatewayArray() As String
                Dim macAddress As String
                Dim sIPSubnetMask As String = ""
                Dim objIPSubnetArray() As String

                For Each objItem In objItems
                    ' Reset for each adapter so that a missing gateway or mask gives an empty
                    ' string rather than the previous adapter's value.
                    DefaultIPGateway = ""
                    sIPSubnetMask = ""
                    index = Convert.ToInt32(objItem("Index"))
                    macAddress = Convert.ToString(objItem("MacAddress"))
                    enabled = Convert.ToBoolean(objItem("IPEnabled"))
                    If enabled Then
                        ' DefaultIPGateway and IPSubnet are arrays that can be null, and only the
                        ' first entry of each is kept.
                        objDefaultIpGatewayArray = objItem("DefaultIPGateway")
                        If Not objDefaultIpGatewayArray Is Nothing AndAlso objDefaultIpGatewayArray.Length > 0 Then
                            DefaultIPGateway = objDefaultIpGatewayArray(0)
                        End If
                        objIPSubnetArray = objItem("IPSubnet")
                        If Not objIPSubnetArray Is Nothing AndAlso objIPSubnetArray.Length > 0 Then
                            sIPSubnetMask = objIPSubnetArray(0)
                        End If
                        If macAddress IsNot Nothing AndAlso Not macAddress.Equals("") Then
                            infoNic = New CNicInfo(index, macAddress, DefaultIPGateway, sIPSubnetMask)
                            ' SortedList orders entries by the integer Index. A repeated Index
                            ' makes Add throw ArgumentException, which the catch turns into an
                            ' empty result.
                            LocalNicInfo.Add(index, infoNic)
                        End If
                    End If
                Next
                If LocalNicInfo.Count > 0 Then
                    ' GetByIndex(0) is the entry with the smallest Index; of adapters 7 and 12,
                    ' adapter 7 is chosen.
                    With CType(LocalNicInfo.GetByIndex(0), CNicInfo)
                        DefaultGateway = .DefaultGateway
                        SubnectMask = .SubnetMask
                    End With

                    Return CType(LocalNicInfo.GetByIndex(0), CNicInfo).MacAddress
                Else
                    Return ""
                End If
            Catch ex As Exception
                ' Any WMI or conversion failure yields an empty string and leaves the public
                ' fields unchanged.
                Return ""
            Finally
                ' Both WMI objects are disposed on every exit, including early returns and
                ' exceptions.
                If objItems IsNot Nothing Then objItems.Dispose()
                If objWMIService IsNot Nothing Then objWMIService.Dispose()
            End Try
        End Function

    End Class
End Namespace
