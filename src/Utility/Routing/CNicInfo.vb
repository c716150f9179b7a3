' Holds the index, MAC address, default gateway and subnet mask of one network adapter in public
' fields, which the constructor fills from its arguments unchanged.
Namespace Utility.Routing
    Public Class CNicInfo
        Public Index As Integer         'NICの番号
        Public MacAddress As String     'NICのMAC
        Public DefaultGateway As String 'ゲートウェイアドレス
        Public SubnetMask As String     'サブネット
        Public Sub New(ByVal index As Integer, ByVal MacAddress As String, ByVal DefaultGateway As String, ByVal SubnetMask As String)
            Me.Index = index
            Me.MacAddress = MacAddress
            Me.DefaultGateway = DefaultGateway
            Me.SubnetMask = SubnetMask
        End Sub
    End Class
End Namespace
