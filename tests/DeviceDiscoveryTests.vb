Imports System.Linq
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.UI

''' <summary>Starts the stand-in devices (stubs/devices) unless 127.0.0.2 already answers.</summary>
Public Class StandInDevicesFixture
    Public Sub New()
        If New CSnmpClient("127.0.0.2").Get(SnmpOid.SysDescr) Is Nothing Then
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            While Not File.Exists(Path.Combine(folder, "DeviceManager.sln"))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
            End While
            Process.Start("bash", Path.Combine(folder, "stubs", "devices", "devices.sh") & " start").WaitForExit()
        End If
    End Sub
End Class

Public Class DeviceDiscoveryTests
    Implements IClassFixture(Of StandInDevicesFixture)

    ''' <summary>
    ''' Every discovery event in arrival order, including the closing DiscoverEnd, which
    ''' AssertEndedOnce checks is both single and last.
    ''' </summary>
    Private ReadOnly m_Events As New List(Of DeviceDiscoverEventArgs)()

    Private ReadOnly Property m_Devices As IEnumerable(Of CSnmpDevice)
        Get
            ' Only the device events, with the end marker left out.
            Return m_Events.Where(Function(e) Not e.DiscoverEnd).Select(Function(e) e.DiscoveredDevice)
        End Get
    End Property

    ''' <summary>A search must end with exactly one DiscoverEnd event, after every device.</summary>
    Private Sub AssertEndedOnce()
        Assert.Equal(1, m_Events.Where(Function(e) e.DiscoverEnd).Count())
        Assert.True(m_Events.Last().DiscoverEnd)
    End Sub

    Private Shared Function Range(community As String) As CSnmpSearchSetting
        Return New CSnmpSearchSetting(CSnmpSettingManager.SearchModeEnum.RANGE) With {
            .IpAddress = "127.0.0.0", .SubnetMask = "255.255.255.248", .CommunityName = community}
    End Function

    Private Function NewDiscover(timeout As Integer, ParamArray settings As CSnmpSearchSetting()) As CDeviceDiscover
        ' Subscribes before returning so that no event from Execute is missed.
        Dim discover As New CDeviceDiscover(New List(Of CSnmpSearchSetting)(settings)) With {.BroadcastTimeout = timeout}
        AddHandler discover.OnDeviceDiscover, Sub(sender, e) m_Events.Add(e)
        Return discover
    End Function

    <Fact>
    Public Sub RangeAndBroadcastFindEachStandInOnceThenEnd()
        ' The broadcast goes to 127.0.0.2 (tests/App.config), which the range also reaches.
        Dim discover = NewDiscover(3, Range("public"), New CSnmpSearchSetting(CSnmpSettingManager.SearchModeEnum.BROADCAST))
        Dim watch = Stopwatch.StartNew()
        discover.Execute()

        ' With a timeout of 3, the search must finish within half a second over that timeout.
        Assert.InRange(watch.Elapsed.TotalSeconds, 0, 3.5)
        AssertEndedOnce()
        Assert.False(discover.IsRunning)
        Assert.Equal({"127.0.0.2", "127.0.0.3"}, m_Devices.Select(Function(d) d.SearchedAddress).OrderBy(Function(a) a))
        Dim first = m_Devices.Single(Function(d) d.SearchedAddress = "127.0.0.2")
        ' The leading dot is trimmed because the assertion does not depend on whether SysOID
        ' carries one.
        Assert.Equal("1.3.6.1.4.1.59999.1.1.1", first.SysOID.TrimStart("."c))
        Assert.Equal("public", first.SnmpReadCommunityName)
        Assert.Equal(161, first.SnmpUdpPort)
        Assert.NotEqual(first.MacAddress, m_Devices.Single(Function(d) d.SearchedAddress = "127.0.0.3").MacAddress)
    End Sub

    <Fact>
    Public Sub BroadcastAloneReachesTheConfiguredAddress()
        NewDiscover(5, New CSnmpSearchSetting(CSnmpSettingManager.SearchModeEnum.BROADCAST)).Execute()

        Assert.Equal({"127.0.0.2"}, m_Devices.Select(Function(d) d.SearchedAddress))
        AssertEndedOnce()
    End Sub

    <Fact>
    Public Sub WrongCommunityFindsNothingButStillEnds()
        NewDiscover(2, Range("wrong")).Execute()

        Assert.Empty(m_Devices)
        AssertEndedOnce()
    End Sub

    <Fact>
    Public Sub CancelSearchStopsPromptly()
        ' A long timeout, so that only the cancel can end the search within the bounds checked
        ' below.
        Dim discover = NewDiscover(30, Range("public"))
        Dim worker As New Threading.Thread(AddressOf discover.Execute)
        worker.Start()
        ' Waits half a second before cancelling, so the search is already running.
        Threading.Thread.Sleep(500)
        Dim watch = Stopwatch.StartNew()
        discover.CancelSearch()

        Assert.True(worker.Join(2000))
        ' The cancel itself must return within a second, and the worker must stop within two.
        Assert.InRange(watch.Elapsed.TotalSeconds, 0, 1)
        ' A cancelled search still reports exactly one end event and is no longer running.
        AssertEndedOnce()
        Assert.False(discover.IsRunning)
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackAndConvert()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "searchsetting_" & Guid.NewGuid().ToString("N") & ".bin")
        Try
            ' Init on a file that does not exist gives an empty list.
            Dim missing As New CSnmpSettingManager(fileName)
            missing.Init()
            Assert.Empty(missing.SettingList)

            ' The community name holds XML special characters, and every key of both entries must
            ' read back unchanged.
            missing.SettingList.Add(New Hashtable() From {{"Mode", CSnmpSettingManager.SearchModeEnum.RANGE}, {"IpAddress", "127.0.0.0"},
                {"SubnetMask", "255.255.255.248"}, {"CommunityName", "pub<&>"}, {"DiscoveryUserName", "user"}, {"ContextName", "ctx"}, {"Port", 1161}})
            missing.SettingList.Add(New Hashtable() From {{"Mode", CSnmpSettingManager.SearchModeEnum.BROADCAST}, {"IpAddress", ""},
                {"SubnetMask", ""}, {"CommunityName", "public"}, {"DiscoveryUserName", ""}, {"ContextName", ""}, {"Port", 161}})
            missing.Save()

            Dim loaded As New CSnmpSettingManager(fileName)
            loaded.Init()
            Assert.Equal(2, loaded.SettingList.Count)
            For i As Integer = 0 To 1
                For Each key As String In missing.SettingList(i).Keys
                    Assert.Equal(missing.SettingList(i)(key), loaded.SettingList(i)(key))
                Next
            Next
            ' Converts the loaded hashtables into search settings, keeping the mode, the port and
            ' the user name.
            Dim settings = CSnmpSearchSetting.ConvertSettingList(loaded.SettingList)
            Assert.Equal(CSnmpSettingManager.SearchModeEnum.RANGE, settings(0).Mode)
            Assert.Equal(1161, settings(0).Port)
            Assert.Equal("user", settings(0).DiscoveryUserName)
        Finally
            File.Delete(fileName)
        End Try
    End Sub

    <Fact>
    Public Sub EntryCheckRejectsBadAddressMaskAndPort()
        Dim range = CSnmpSettingManager.SearchModeEnum.RANGE
        ' An empty string means the entry is valid. Broadcast needs no address or mask, and 65535
        ' is accepted as a port.
        Assert.Equal("", SettingList.CheckEntry(range, "192.168.0.0", "255.255.254.0", "161"))
        Assert.Equal("", SettingList.CheckEntry(CSnmpSettingManager.SearchModeEnum.BROADCAST, "", "", "65535"))
        ' These are rejected: a three-part address, a mask whose bits are not contiguous, an
        ' all-zero mask, and the ports 0 and 65536, which are outside 1 to 65535.
        Assert.NotEqual("", SettingList.CheckEntry(range, "192.168.0", "255.255.255.0", "161"))
        Assert.NotEqual("", SettingList.CheckEntry(range, "192.168.0.0", "255.0.255.0", "161"))
        Assert.NotEqual("", SettingList.CheckEntry(range, "192.168.0.0", "0.0.0.0", "161"))
        Assert.NotEqual("", SettingList.CheckEntry(range, "192.168.0.0", "255.255.255.0", "0"))
        Assert.NotEqual("", SettingList.CheckEntry(range, "192.168.0.0", "255.255.255.0", "65536"))
    End Sub

End Class
