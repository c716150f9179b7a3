Imports System.Management
Imports System.Net
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib

Namespace Utility.Routing
    ''' <summary>
    ''' コンピュータのルーティングテーブル（経路表）を制御するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CRoutingControl
        'ルート追加コマンド書式
        Const ROUTE_ADD As String = "route add {0} MASK {1} {2} metric {3} if {4}"
        'ルート削除コマンド書式
        Const ROUTE_DELTE As String = "route delete {0}"
        'Auto-IP-Address用固定定数(Destination)
        Const AUTOIP_DEST As String = "169.254.0.0"
        'Auto-IP-Address用固定定数(Mask)
        Const AUTOIP_MASK As String = "255.255.0.0"
        'Auto-IP-Address用固定定数(Metric)
        Const AUTOIP_METR As String = "1"
        ''' <summary>
        ''' AutoIP宛の経路の追加を試みる  
        ''' ローカルのIPアドレスとI/F番号を取得して追加する  
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub AddAutoIpRouting()
            'ローカルNICのIPアドレスとI/F番号を取得する
            Dim nicInfo As CLocalIpInfo = New CLocalIpInfo()
            nicInfo.Init()
            doRouteAdd(AUTOIP_DEST, AUTOIP_MASK, nicInfo.IPAddress, "1", nicInfo.DeviceIndex.ToString)
        End Sub
        ''' <summary>
        ''' AutoIP宛の経路を削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub DeleteAutoIpRouting()
            doRouteDelete(AUTOIP_DEST)
        End Sub

        ''' <summary>
        ''' 宛先0.0.0.0＝デフォルトルートの経路から、I/F番号を取得する  
        ''' 取得出来なかった場合は空文字を返す
        ''' </summary>
        ''' <param name="_RouteCollection"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getDefaultInterfaceNumber(ByVal _RouteCollection As CRouteCollection) As String
            If _RouteCollection Is Nothing Then Return ""
            For i As Integer = 0 To _RouteCollection.Count - 1
                If _RouteCollection(i).Destination.Equals("0.0.0.0") Then
                    Return _RouteCollection(i).InterfaceIndex
                End If
            Next
            Return ""
        End Function
        ''' <summary>
        ''' 宛先255.255.255.255の経路を参照しゲートウェイアドレス(ルータアドレス)を取得する  
        ''' 取得出来なかった場合は空文字を返す
        ''' </summary>
        ''' <param name="_RouteCollection"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getGatewaryAddress(ByVal _RouteCollection As CRouteCollection) As String
            If _RouteCollection Is Nothing Then Return ""
            For i As Integer = 0 To _RouteCollection.Count - 1
                If _RouteCollection(i).Destination.Equals("255.255.255.255") Then
                    Return _RouteCollection(i).NextHop
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' コマンドプロンプト経由でルータ情報を保持する  
        ''' ※保持できない場合は何もしない  
        ''' </summary>
        ''' <param name="_Destination"></param>
        ''' <param name="_Mask"></param>
        ''' <param name="_Gateway"></param>
        ''' <param name="_Metric"></param>
        ''' <param name="_InterfaceIndex"></param>
        ''' <remarks></remarks>
        Private Shared Sub doRouteAdd(ByVal _Destination As String, ByVal _Mask As String, ByVal _Gateway As String, ByVal _Metric As String, ByVal _InterfaceIndex As String)
            ' An empty string from makeAddCommand means some argument was empty. executeCommand
            ' then does nothing, so no error reaches the caller.
            Dim command As String = makeAddCommand(_Destination, _Mask, _Gateway, _Metric, _InterfaceIndex)
            executeCommand(command)
        End Sub
        ''' <summary>
        '''  コマンドプロンプト経由でルータ情報を削除する  
        ''' ※経路が無かった場合でも問題は発生しない  
        ''' </summary>
        ''' <param name="_Destination"></param>
        ''' <remarks></remarks>
        Private Shared Sub doRouteDelete(ByVal _Destination As String)
            Dim command As String = makeDeleteCommand(_Destination)
            executeCommand(command)
        End Sub

        ''' <summary>
        ''' コマンド文字列を作り出す  
        ''' </summary>
        ''' <param name="_Destination"></param>
        ''' <param name="_Mask"></param>
        ''' <param name="_Gateway"></param>
        ''' <param name="_Metric"></param>
        ''' <param name="_InterfaceIndex"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function makeAddCommand(ByVal _Destination As String, ByVal _Mask As String, ByVal _Gateway As String, ByVal _Metric As String, ByVal _InterfaceIndex As String) As String
            ' Every argument must be non-empty: an empty one makes the whole result empty, and a
            ' Nothing one throws NullReferenceException from Equals. The array order fills
            ' placeholders 0 to 4 as destination, mask, gateway, metric and interface.
            Dim imputs() As String = {_Destination, _Mask, _Gateway, _Metric, _InterfaceIndex}
            For i As Integer = 0 To imputs.Length - 1
                If imputs(i).Equals("") Then
                    Return ""
                End If
            Next
            ' The String array is passed as the format's argument array, so each element fills its
            ' numbered placeholder.
            Return String.Format(ROUTE_ADD, imputs)
        End Function
        Private Shared Function makeDeleteCommand(ByVal _Destination As String) As String
            ' An empty destination yields no command; a Nothing destination throws
            ' NullReferenceException.
            If _Destination.Equals("") Then
                Return ""
            End If
            Return String.Format(ROUTE_DELTE, New String() {_Destination})
        End Function

        ''' <summary>
        ''' コマンドを実行する  
        ''' </summary>
        ''' <param name="_command"></param>
        ''' <remarks></remarks>
        Private Shared Sub executeCommand(ByVal _command As String)
            ' Skips empty or Nothing commands, which is how both builders report missing input.
            If String.IsNullOrEmpty(_command) Then Return
            ' Shell starts the program hidden and waits at most 5000 milliseconds. It returns 0 if
            ' the process ended within that time, or the process ID if it was still running; the
            ' route command's own exit status is not examined.
            Dim res As Integer = Shell(_command, AppWinStyle.Hide, True, 5000)
        End Sub

        ''' <summary>
        ''' 使用せず
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getRoutingTable_Old() As CRouteCollection
            Dim result As CRouteCollection = New CRouteCollection()
            Try
                ' Reads every row of the WMI class Win32_IP4RouteTable. Each property is fetched
                ' by name and turned into text with Convert.ToString, which gives an empty string
                ' for a null value.
                Dim mosSearch As ManagementObjectSearcher = New ManagementObjectSearcher("Select * From Win32_IP4RouteTable")
                Dim moColl As ManagementObjectCollection = mosSearch.Get
                Dim moc As ManagementObject
                Dim RouteInfo As CRoute
                For Each moc In moColl
                    RouteInfo = New CRoute
                    RouteInfo.Caption = Convert.ToString(moc("Caption"))
                    RouteInfo.Description = Convert.ToString(moc("Description"))
                    RouteInfo.Destination = Convert.ToString(moc("Destination"))
                    RouteInfo.Information = Convert.ToString(moc("Information"))
                    RouteInfo.InstallDate = Convert.ToString(moc("InstallDate"))
                    RouteInfo.InterfaceIndex = Convert.ToString(moc("InterfaceIndex"))
                    RouteInfo.Mask = Convert.ToString(moc("Mask"))
                    RouteInfo.Metric1 = Convert.ToString(moc("Metric1"))
                    RouteInfo.Metric2 = Convert.ToString(moc("Metric2"))
                    RouteInfo.Metric3 = Convert.ToString(moc("Metric3"))
                    RouteInfo.Metric4 = Convert.ToString(moc("Metric4"))
                    RouteInfo.Metric5 = Convert.ToString(moc("Metric5"))
                    RouteInfo.Name = Convert.ToString(moc("Name"))
                    RouteInfo.NextHop = Convert.ToString(moc("NextHop"))
                    RouteInfo.Protocol = Convert.ToString(moc("Protocol"))
                    RouteInfo.Status = Convert.ToString(moc("Status"))
                    ' The WMI property Type is stored in TypeInfo.
                    RouteInfo.TypeInfo = Convert.ToString(moc("Type"))
                    result.Add(RouteInfo)
                Next
                Return result
            Catch oEx As Exception
                Return result
            End Try

        End Function

    End Class

End Namespace
