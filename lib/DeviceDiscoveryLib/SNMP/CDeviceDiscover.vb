Imports System.Collections.Concurrent
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace SNMP
    ''' <summary>
    ''' Searches the network for SNMP devices. Execute blocks until the search ends; every setting is
    ''' probed at once from its own socket (one small SNMP request to each target address, repeated
    ''' every second to those that have not answered), and each answering address is then read in
    ''' full (CDeviceInfo.Read), at most MAX_READS at a time. All events are raised on the thread
    ''' that called Execute, one at a time; callers marshal to their UI thread themselves.
    ''' </summary>
    Public Class CDeviceDiscover

        Private Const MAX_READS As Integer = 16
        ''' <summary>Time kept at the end of the search for reading the devices that answered last.</summary>
        Private Const READ_MARGIN_MS As Integer = 1000

        Private ReadOnly m_SettingList As List(Of CSnmpSearchSetting)
        Private m_Cancel As Boolean
        Private m_Running As Boolean
        Private m_Found As BlockingCollection(Of CSnmpDevice)
        Private m_Answered As HashSet(Of String)
        Private m_Slots As SemaphoreSlim
        Private m_Pending As Integer

        Public Event OnDeviceDiscover As EventHandler(Of DeviceDiscoverEventArgs)
        Public Event OnStatusUpdate As EventHandler(Of StatusUpdateEventArgs)

        Public Sub New(settingList As List(Of CSnmpSearchSetting))
            m_SettingList = settingList
        End Sub

        ''' <summary>Whole search time in seconds.</summary>
        Public Property BroadcastTimeout As Integer = 10

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return m_Running
            End Get
        End Property

        ''' <summary>Ends a running Execute within a fraction of a second; it still raises the end event.</summary>
        Public Sub CancelSearch()
            m_Cancel = True
        End Sub

        ''' <summary>
        ''' Raises OnDeviceDiscover once per answering device (by address, then by MAC address),
        ''' OnStatusUpdate about every second, and finally OnDeviceDiscover with DiscoverEnd = True.
        ''' </summary>
        Public Sub Execute()
            m_Running = True
            m_Cancel = False
            m_Found = New BlockingCollection(Of CSnmpDevice)()
            m_Answered = New HashSet(Of String)()
            m_Slots = New SemaphoreSlim(MAX_READS)
            m_Pending = 0
            Dim deadline As DateTime = DateTime.Now.AddSeconds(BroadcastTimeout)
            Dim listenEnd As DateTime = deadline.AddMilliseconds(-Math.Min(READ_MARGIN_MS, BroadcastTimeout * 250))
            Dim macs As New HashSet(Of String)()
            Dim count As Integer = 0
            Dim nextStatus As DateTime = DateTime.MinValue
            Try
                Dim probes As Task() = m_SettingList.Select(Function(s) Task.Run(Sub() probe(s, listenEnd))).ToArray()
                Do Until m_Cancel OrElse DateTime.Now >= deadline
                    If DateTime.Now >= nextStatus Then
                        RaiseEvent OnStatusUpdate(Me, New StatusUpdateEventArgs(String.Format("{0} found, {1} s left", count, Math.Max(0, CInt(Math.Ceiling((deadline - DateTime.Now).TotalSeconds))))))
                        nextStatus = DateTime.Now.AddSeconds(1)
                    End If
                    Dim device As CSnmpDevice = Nothing
                    If m_Found.TryTake(device, 100) Then
                        If device.MacAddress = "" OrElse macs.Add(device.MacAddress) Then
                            count += 1
                            RaiseEvent OnDeviceDiscover(Me, New DeviceDiscoverEventArgs(False, device))
                        End If
                    ElseIf probes.All(Function(t) t.IsCompleted) AndAlso m_Pending = 0 AndAlso m_Found.Count = 0 Then
                        Exit Do
                    End If
                Loop
            Finally
                ' Stops probes and reads still running; their results are dropped.
                m_Cancel = True
                RaiseEvent OnDeviceDiscover(Me, New DeviceDiscoverEventArgs(True, Nothing))
                m_Running = False
            End Try
        End Sub

        ''' <summary>Sends the probe of one setting to its targets and starts a read for every new address that answers.</summary>
        Private Sub probe(setting As CSnmpSearchSetting, listenEnd As DateTime)
            Dim targets As List(Of IPAddress) = setting.GetTargetAddresses()
            Dim packet As Byte() = probePacket(setting)
            Dim answered As New HashSet(Of IPAddress)()
            Dim nextSend As DateTime = DateTime.MinValue
            Using udp As New UdpClient(0)
                udp.EnableBroadcast = True
                udp.Client.ReceiveTimeout = 100
                Do Until m_Cancel OrElse DateTime.Now >= listenEnd OrElse targets.All(Function(a) answered.Contains(a))
                    If DateTime.Now >= nextSend Then
                        For Each target As IPAddress In targets.Where(Function(a) Not answered.Contains(a))
                            Try
                                udp.Send(packet, packet.Length, New IPEndPoint(target, setting.Port))
                            Catch ex As SocketException
                            End Try
                        Next
                        nextSend = DateTime.Now.AddSeconds(1)
                    End If
                    Try
                        Dim from As IPEndPoint = Nothing
                        udp.Receive(from)
                        If answered.Add(from.Address) Then
                            startRead(from.Address, setting)
                        End If
                    Catch ex As SocketException
                        ' receive timeout (or, on Windows, an ICMP error of an earlier send)
                    End Try
                Loop
            End Using
        End Sub

        Private Sub startRead(address As IPAddress, setting As CSnmpSearchSetting)
            SyncLock m_Answered
                If Not m_Answered.Add(address.ToString()) Then
                    Return
                End If
            End SyncLock
            Interlocked.Increment(m_Pending)
            Task.Run(Sub()
                         m_Slots.Wait()
                         Try
                             If Not m_Cancel Then
                                 Dim client As New CSnmpClient(address.ToString(), setting.Port, setting.CommunityName)
                                 client.V3UserName = setting.DiscoveryUserName
                                 client.V3ContextName = setting.ContextName
                                 Dim info As CDeviceInfo = CDeviceInfo.Read(client)
                                 If info IsNot Nothing AndAlso Not m_Cancel Then
                                     m_Found.Add(New CSnmpDevice(info, address, setting))
                                 End If
                             End If
                         Catch ex As Exception
                             ' a device that cannot be read is left out
                         Finally
                             m_Slots.Release()
                             Interlocked.Decrement(m_Pending)
                         End Try
                     End Sub)
        End Sub

        ''' <summary>
        ''' SNMPv1 GetRequest of sysObjectID.0 with the community; with a DiscoveryUserName an SNMPv3
        ''' engine-discovery request instead, which every v3 agent answers with a Report.
        ''' </summary>
        Private Shared Function probePacket(setting As CSnmpSearchSetting) As Byte()
            Dim int0 As Byte() = {2, 1, 0}
            Dim reqId As Byte() = {2, 1, 1}
            Dim empty As Byte() = {4, 0}
            If setting.DiscoveryUserName = "" Then
                Dim oid As Byte() = {6, 8, &H2B, 6, 1, 2, 1, 1, 2, 0}
                Return CBer.Tlv(&H30, int0, CBer.Tlv(4, Text.Encoding.UTF8.GetBytes(setting.CommunityName)),
                           CBer.Tlv(&HA0, reqId, int0, int0, CBer.Tlv(&H30, CBer.Tlv(&H30, oid, {5, 0}))))
            End If
            Dim header As Byte() = CBer.Tlv(&H30, reqId, {2, 3, 0, &HFF, &HE3}, {4, 1, 4}, {2, 1, 3})
            Dim usm As Byte() = CBer.Tlv(4, CBer.Tlv(&H30, empty, int0, int0, empty, empty, empty))
            Return CBer.Tlv(&H30, {2, 1, 3}, header, usm, CBer.Tlv(&H30, empty, empty, CBer.Tlv(&HA0, reqId, int0, int0, CBer.Tlv(&H30))))
        End Function

    End Class

    Public Class DeviceDiscoverEventArgs
        Inherits EventArgs

        Public Sub New(discoverEnd As Boolean, discoveredDevice As CSnmpDevice)
            Me.DiscoverEnd = discoverEnd
            Me.DiscoveredDevice = discoveredDevice
        End Sub

        ''' <summary>True only on the last event of a search, which carries no device.</summary>
        Public ReadOnly Property DiscoverEnd As Boolean
        Public ReadOnly Property DiscoveredDevice As CSnmpDevice
    End Class

    Public Class StatusUpdateEventArgs
        Inherits EventArgs

        Public Sub New(statusString As String)
            Me.StatusString = statusString
        End Sub

        Public ReadOnly Property StatusString As String
    End Class
End Namespace
