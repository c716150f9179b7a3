Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

''' <summary>The program's own stores: the device list manager, the lock table and job ids.</summary>
<Collection("App")>
Public Class AppUtilityTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, removed again in Dispose.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "AppUtilityTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Context As Bean

    ''' <summary>
    ''' Sets MyApp only when it is still unset, so the instance shared by the "App" collection is
    ''' reused. Because the tests share that collection, xUnit runs them one at a time and never in
    ''' parallel.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_Folder)
        If MainModule.MyApp Is Nothing Then
            MainModule.MyApp = New CMyApp()
        End If
        Dim systemFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "System")
        ' Loads the context bean from the define file in the output's System folder. The document
        ' folder is then redirected to the temp folder, so a saved device list is written there.
        m_Context = BeanFactory.CreateInstanceByBeanName(ProxyLoader.CreateIntance(Path.Combine(systemFolder, "AppContextBeansDefine.xml")), "AppContextBean")
        m_Context.SetValue("AppSystemFolder", systemFolder)
        m_Context.SetValue("CoreDocumentFolder", m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>A manifest whose plugin declares the device property "SampleCounter" (integer, default 3).</summary>
    Private Shared Function PluginManifests() As List(Of CPluginManifest)
        ' Declares the integer plugin property "SampleCounter" with default "3". The tests read it
        ' back as 3 on new and reloaded devices, and find its label in the manager's tables.
        Dim prop As New CProperty With {.Name = "SampleCounter", .Label = "Sample counter", .TypeName = "integer", .DefaultValue = "3"}
        Dim extension As New CExtension With {.id = "info", .DeviceInfoItem = New CDeviceInfoItem With {.PropertyInfo = {prop}}}
        Return New List(Of CPluginManifest) From {New CPluginManifest With {.id = "sample", .ExtensionList = {extension}}}
    End Function

    <Fact>
    Public Sub DeviceListIsSavedAndReadBackWithItsSubBeans()
        Dim manager As New CDeviceListManager(m_Context, PluginManifests())
        ' A document folder with no saved list starts with an empty device list.
        Assert.Empty(manager.DeviceList)
        Dim device As Bean = manager.CreateNewDeviceBean()
        device.SetValue("RegistrationName", "Office")
        device.GetValueAsBean("SNMP").SetValue("SnmpReadCommunityName", "secret")
        device.GetValueAsBean("OpenAPI").SetValue("OpenApiVersionList", "1.0;2.0")
        manager.DeviceList.Add(device)
        manager.Save()

        ' A fresh manager reads the saved list when it is constructed, so the key, plain values,
        ' SNMP and OpenAPI sub-bean values, and the plugin default all survive the round trip.
        Dim reloaded As Bean = New CDeviceListManager(m_Context, PluginManifests()).DeviceList.Single()
        Assert.Equal(device.GetValueAsString("Key"), reloaded.GetValueAsString("Key"))
        Assert.Equal("Office", reloaded.GetValueAsString("RegistrationName"))
        Assert.Equal("secret", reloaded.GetValueAsBean("SNMP").GetValueAsString("SnmpReadCommunityName"))
        Assert.Equal("1.0;2.0", reloaded.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList"))
        Assert.Equal(3, reloaded.GetValueAsInteger("SampleCounter"))
    End Sub

    <Fact>
    Public Sub PsaFileReadsBackOnlyWithItsPassword()
        Dim manager As New CDeviceListManager(m_Context, PluginManifests())
        Dim device As Bean = manager.CreateNewDeviceBean()
        device.SetValue("HostAddress", "127.0.0.2")
        manager.DeviceList = New List(Of Bean) From {device}
        Dim file As String = Path.Combine(m_Folder, "export.psa")
        manager.SaveAsWithCrypto(file, "right")

        Assert.Equal("127.0.0.2", manager.LoadFromWithCrypto(file, "right").Single().GetValueAsString("HostAddress"))
        ' A wrong password and a damaged file both give Nothing instead of throwing.
        Assert.Null(manager.LoadFromWithCrypto(file, "wrong"))
        System.IO.File.WriteAllText(file, "damaged")
        Assert.Null(manager.LoadFromWithCrypto(file, "right"))
    End Sub

    <Fact>
    Public Sub NewDevicesGetDistinctKeysPluginPropertiesAndColumns()
        Dim manager As New CDeviceListManager(m_Context, PluginManifests())
        Dim first As Bean = manager.CreateNewDeviceBean()
        Dim second As Bean = manager.CreateNewDeviceBean()
        Assert.NotEqual(first.GetValueAsString("Key"), second.GetValueAsString("Key"))
        ' GetNewDeviceSeed is expected to carry Key "0", while each bean from CreateNewDeviceBean
        ' gets its own distinct key.
        Assert.Equal("0", manager.GetNewDeviceSeed().GetValueAsString("Key"))
        Assert.Equal(3, first.GetValueAsInteger("SampleCounter"))
        Assert.NotNull(first.GetValueAsBean("SNMP"))
        ' The plugin property appears both as a column name and in the label table, next to
        ' built-in items such as RegistrationName.
        Assert.Contains("SampleCounter", manager.ItemNameList.Cast(Of String)())
        Assert.Equal("Sample counter", manager.ItemLabelTable("SampleCounter"))
        Assert.False(String.IsNullOrEmpty(CStr(manager.ItemLabelTable("RegistrationName"))))
    End Sub

    <Fact>
    Public Sub LockedDeviceCanBeEditedOnlyByItsJobUntilUnlocked()
        Dim locks As New CDeviceLockManager(m_Context)
        Dim lockObject As Bean = locks.GetLockObject()
        lockObject.SetValue("Key", "device1")
        lockObject.SetValue("JobID", "job1")
        Assert.True(locks.LockDevice(lockObject))

        ' While the lock is held, an empty job id and any other job are both refused. Only "job1"
        ' may edit "device1", and an unlocked key stays editable by anyone.
        Assert.False(locks.CanEdit("", "device1"))
        Assert.False(locks.CanEdit("job2", "device1"))
        Assert.True(locks.CanEdit("job1", "device1"))
        Assert.True(locks.CanEdit("", "device2"))

        Assert.True(locks.UnlockDevice(lockObject))
        Assert.True(locks.CanEdit("", "device1"))
        ' A second unlock of the same object returns False.
        Assert.False(locks.UnlockDevice(lockObject))
    End Sub

    <Fact>
    Public Sub JobIdsDiffer()
        Dim ids As New HashSet(Of String)
        For i As Integer = 1 To 100
            ' HashSet.Add returns False on a duplicate, so this fails if any id repeats within 100
            ' calls.
            Assert.True(ids.Add(CJobUtility.GetJobID()))
        Next
    End Sub
End Class
