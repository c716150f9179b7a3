Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy

Public Class DataContainerTests
    Implements IDisposable

    ''' <summary>
    ''' A unique temp folder per test instance, deleted recursively in Dispose.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "DataContainerTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>A define file of src/System, found by walking up to the folder holding DeviceManager.sln.</summary>
    Private Shared Function LoadProxy(ByVal fileName As String) As BeansProxy
        ' Starts at the output folder and climbs one parent at a time until a folder holding
        ' DeviceManager.sln is found, then reads the define file from its src/System folder.
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(folder, "DeviceManager.sln"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return ProxyLoader.CreateIntance(Path.Combine(folder, "src", "System", fileName))
    End Function

    Private Shared Function NewDeviceList(ByVal proxy As BeansProxy) As Bean
        Dim device As Bean = BeanFactory.CreateInstanceByBeanName(proxy, "DeviceBean")
        ' The name holds XML special characters, quotes, a CRLF and leading and trailing spaces,
        ' so a round trip has to keep escaping and whitespace intact.
        device.SetValue("RegistrationName", "Printer <1> & ""2""" & vbCrLf & " x ")
        device.SetValue("Visible", False)
        device.SetValue("IPv6PrefixLength", 64)
        device.GetValueAsBean("SNMP").SetValue("SnmpUdpPort", "1161")
        device.GetValueAsBean("OpenAPI").SetValue("OpenApiPort", 8080)
        device.SetValue("PluginCounter", 7)
        Dim list As Bean = BeanFactory.CreateInstanceByBeanName(proxy, "DeviceListBean")
        list.SetValue("DeviceList", New List(Of Bean) From {device})
        Return list
    End Function

    <Fact>
    Public Sub AesSaveThenLoadGivesBackEveryValue()
        Dim proxy As BeansProxy = LoadProxy("DeviceListBeansDefine.xml")
        Dim original As Bean = NewDeviceList(proxy)
        Dim file As String = Path.Combine(m_Folder, "devices.bin")

        BeanLoader.SaveWithAES(original, file)
        Dim loaded As Bean = BeanLoader.LoadFromWithAES(file, proxy, "DeviceListBean")

        ' Comparing the whole XML checks every property at once. The single checks that follow
        ' also confirm the types after loading.
        Assert.Equal(original.GetXml(), loaded.GetXml())
        Dim device As Bean = CType(loaded.GetValue("DeviceList"), List(Of Bean))(0)
        Assert.Equal("Printer <1> & ""2""" & vbCrLf & " x ", device.GetValueAsString("RegistrationName"))
        Assert.False(device.GetValueAsBoolean("Visible"))
        Assert.Equal(Of Object)(1161, device.GetValueAsBean("SNMP").GetValue("SnmpUdpPort"))
        Assert.Equal(Of Object)(7, device.GetValue("PluginCounter"))
    End Sub

    <Fact>
    Public Sub HistoryWrittenThroughAesStreamLoadsBack()
        Dim proxy As BeansProxy = LoadProxy("AccessHistoryBeansDefine.xml")
        Dim started As Date = New Date(2024, 5, 6, 7, 8, 9, DateTimeKind.Local)
        Dim history As Bean = BeanFactory.CreateInstanceByBeanName(proxy, "AccessHistoryBean")
        history.SetValue("JobID", "job-1")
        history.SetValue("Status", 3)
        history.SetValue("StartDatetime", started)
        Dim file As String = Path.Combine(m_Folder, "AccessInfoListData.bin")

        ' The shape CAccessHistoryManager.saveAccessHistory writes by hand.
        Using sw As New StreamWriter(BeanLoader.GetStreamWithAES(file))
            sw.WriteLine("<bean name=""AccessHistoryListBean"">")
            sw.WriteLine("<property name=""AccessHistoryList"" type=""list"" itemBeanName=""AccessHistoryBean"">")
            For i As Integer = 1 To 2
                sw.WriteLine("<value>")
                sw.WriteLine(history.GetXml())
                sw.WriteLine("</value>")
            Next
            sw.WriteLine("</property>")
            sw.WriteLine("</bean>")
        End Using

        Dim loaded As Bean = BeanLoader.LoadFromWithAES(file, proxy, "AccessHistoryListBean")
        Dim list As List(Of Bean) = loaded.GetValue("AccessHistoryList")
        Assert.Equal(2, list.Count)
        Assert.Equal("job-1", list(1).GetValueAsString("JobID"))
        Assert.Equal(3, list(1).GetValueAsInteger("Status"))
        ' The local-kind start time must come back equal, so the date and time survive the round
        ' trip.
        Assert.Equal(started, list(1).GetValueAsDateTime("StartDatetime"))
    End Sub

    <Fact>
    Public Sub BeanFromDefineHasDefaultsAndTypedValues()
        Dim device As Bean = BeanFactory.CreateInstanceByBeanName(LoadProxy("DeviceListBeansDefine.xml"), "DeviceBean")

        ' A new bean takes its defaults from the define: an empty host, Visible True, and SNMP
        ' read community "public" on port 161.
        Assert.Equal(Of Object)("", device.GetValue("HostAddress"))
        Assert.Equal("", device.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList"))
        Assert.True(device.GetValueAsBoolean("Visible"))
        Assert.Equal("public", device.GetValueAsBean("SNMP").GetValueAsString("SnmpReadCommunityName"))
        Assert.Equal(161, device.GetValueAsBean("SNMP").GetValueAsInteger("SnmpUdpPort"))
        ' A property not in the define reads as 0 or as an empty string instead of failing.
        Assert.Equal(0, device.GetValueAsInteger("Unknown"))
        Assert.Equal("", device.GetValueAsString("Unknown"))
        Assert.True(device.GetPropertyNames().Contains("SNMP"))

        device.GetValueAsBean("SNMP").SetValue("SnmpUdpPort", "2161")
        device.GetValueAsBean("OpenAPI").SetValue("OpenApiPort", 8080)
        Assert.Equal(Of Object)(2161, device.GetValueAsBean("SNMP").GetValue("SnmpUdpPort"))
        Assert.Equal(Of Object)("8080", device.GetValueAsBean("OpenAPI").GetValue("OpenApiPort"))
    End Sub

    <Fact>
    Public Sub CopyIsDeep()
        Dim original As Bean = NewDeviceList(LoadProxy("DeviceListBeansDefine.xml"))
        Dim before As String = original.GetXml()

        Dim copy As Bean = original.Copy()
        Dim copiedDevice As Bean = CType(copy.GetValue("DeviceList"), List(Of Bean))(0)
        copiedDevice.SetValue("RegistrationName", "changed")
        copiedDevice.GetValueAsBean("SNMP").SetValue("SnmpReadCommunityName", "changed")
        ' Changing a name, a sub-bean value and the list itself on the copy must leave the
        ' original's XML exactly as it was.
        CType(copy.GetValue("DeviceList"), List(Of Bean)).Add(copiedDevice.Copy())

        Assert.Equal(before, original.GetXml())
    End Sub

    <Fact>
    Public Sub WrongPasswordOrDamagedFileLoadsAsNothing()
        Dim proxy As BeansProxy = LoadProxy("DeviceListBeansDefine.xml")
        Dim original As Bean = NewDeviceList(proxy)
        Dim file As String = Path.Combine(m_Folder, "export.psa")
        BeanLoader.SaveWithPassword(original, file, "secret")

        Assert.Equal(original.GetXml(), BeanLoader.LoadFromWithPassword(file, proxy, "DeviceListBean", "secret").GetXml())
        ' Passwords are case-sensitive, so "Secret" fails where "secret" worked.
        Assert.Null(BeanLoader.LoadFromWithPassword(file, proxy, "DeviceListBean", "Secret"))
        Assert.Null(BeanLoader.LoadFromWithAES(file, proxy, "DeviceListBean"))

        Dim bytes As Byte() = System.IO.File.ReadAllBytes(file)
        ' Cutting the last 7 bytes must make the load return Nothing, and so must a file that does
        ' not exist.
        Array.Resize(bytes, bytes.Length - 7)
        System.IO.File.WriteAllBytes(file, bytes)
        Assert.Null(BeanLoader.LoadFromWithPassword(file, proxy, "DeviceListBean", "secret"))
        Assert.Null(BeanLoader.LoadFromWithAES(Path.Combine(m_Folder, "missing.bin"), proxy, "DeviceListBean"))
    End Sub

End Class
