Imports System.Linq
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp
Imports DRADEVIO.bt.psa.v3.Library.DeviceConfiguration

''' <summary>
''' SnmpLib, Sdk2Snmp and DeviceConfiguration against the stand-in printers of stubs/devices
''' (127.0.0.2 and 127.0.0.3).
''' </summary>
Public Class SnmpTests
    Implements IClassFixture(Of SnmpTests.StandIns)

    ''' <summary>
    ''' Starts the stand-ins (stubs/devices/devices.sh start) unless both already answer.
    ''' </summary>
    Public Class StandIns
        ''' <summary>
        ''' xUnit builds this fixture once, before the first test of the class, and shares it across
        ''' the class, so the devices are started at most once per run.
        ''' </summary>
        Public Sub New()
            ' The script is skipped only when both addresses give a non-Nothing identity. If
            ' either one gives Nothing, the script starts both.
            If CDeviceInfo.Read(New CSnmpClient("127.0.0.2")) IsNot Nothing AndAlso CDeviceInfo.Read(New CSnmpClient("127.0.0.3")) IsNot Nothing Then Return
            ' Four parent steps lead from the test binaries' folder up to the folder that holds
            ' stubs/devices.
            Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "devices", "devices.sh")
            ' The path is wrapped in quotes so that a path with spaces reaches bash as one
            ' argument, followed by the word start.
            Dim start As New ProcessStartInfo("bash", """" & script & """ start") With {.UseShellExecute = False}
            ' The tests wait until the script exits. Its exit code is not checked, so a failed
            ' start only shows up as failing tests.
            Process.Start(start).WaitForExit()
        End Sub
    End Class

    <Fact>
    Public Sub ReadingAStandInGivesItsIdentity()
        ' The device is read over port 161 with the community public, and the two middle arguments
        ' are left empty.
        Dim device = New CGetDeviceMibValueForRegistDevice("127.0.0.2", "public", "", "", 161).GetSnmpDevice()

        Assert.Equal("127.0.0.2", device.IPAddress)
        Assert.Equal("StandIn MFP 3050ci", device.SysDescription)
        Assert.Equal("1.3.6.1.4.1.59999.1.1.1", device.SysOID)
        Assert.Equal("02:11:22:33:44:0A", device.MacAddress)
        ' The model name comes from CDeviceInfo, a separate reading path from the one used for the
        ' identity above.
        Assert.Equal("MFP 3050ci", CDeviceInfo.Read(New CSnmpClient("127.0.0.2")).ModelName)
    End Sub

    <Fact>
    Public Sub WrongCommunityOrSilentAddressGivesNothingWithinTheTimeout()
        Dim watch = Stopwatch.StartNew()
        ' With the wrong community the device does not answer, so the result is Nothing rather
        ' than an exception.
        Assert.Null(New CGetDeviceMibValueForRegistDevice("127.0.0.2", "wrong", "", "", 161).GetSnmpDevice())
        Assert.Null(New COnlineCheck().GetSnmpDevice("127.0.0.9", False))
        ' Two lookups of 1 s and one retry each, with room for a loaded machine.
        Assert.InRange(watch.ElapsedMilliseconds, 0, 10000)
    End Sub

    <Fact>
    Public Sub SetSysNameAndLocationThenReadThemBack()
        ' The "N" format gives 32 hex digits with no hyphens, and eight of them make a name
        ' unlikely to equal the stored one, so the read-back proves that the write took place.
        Dim name As String = "standin-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The current values are kept so that the Finally block can put them back.
        Dim before As New CSysNameGet("127.0.0.3", "public", "1.3.6.1.4.1.59999.1.1.2")
        Assert.True(before.Execute())
        Try
            Assert.True(New CSysNameSet("127.0.0.3", "private", name, "Lab " & name).Execute())

            Dim after As New CSysNameGet("127.0.0.3", "public", "1.3.6.1.4.1.59999.1.1.2")
            Assert.True(after.Execute())
            Assert.Equal(name, after.GetSysName)
            Assert.Equal("Lab " & name, after.GetSysLocation)
        Finally
            ' The original name and location are restored even when an assertion fails. The result
            ' is discarded so that the test's own failure stays the one reported.
            Call New CSysNameSet("127.0.0.3", "private", before.GetSysName, before.GetSysLocation).Execute()
        End Try
    End Sub

    <Fact>
    Public Sub WriteWithTheReadOnlyCommunityFailsAndNamesTheItem()
        ' The setter is given the read-only community public, so the device must refuse the write.
        Dim setter As New CSetIpSetting("127.0.0.3", "1.3.6.1.4.1.59999.1.1.2", "public") With {
            .NewBootProtocolAuto = False, .NewIP = "127.0.0.3", .NewSubnet = "255.255.0.0", .NewGateway = "127.0.0.1"}

        Assert.False(setter.Execute())
        ' The item is spelled as the setter reports it, and it shows that the refusal came at the
        ' boot-protocol item.
        Assert.Equal("BootProtocl", setter.LastSettingItem)
    End Sub

    <Fact>
    Public Sub GetConfigurationReadsTheOpenApiVersions()
        Dim configuration As New CGetConfiguration

        Assert.True(configuration.Execute("127.0.0.2"))
        ' Cast turns the list's items into strings so that the two sequences are compared element
        ' by element, in order.
        Assert.Equal({"1.0", "2.0"}, configuration.VersionList.Cast(Of String)())
        Assert.True(configuration.IsSsl)
        Assert.Equal(8443, configuration.Port)
    End Sub

End Class
