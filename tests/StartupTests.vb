Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.AutoProtect
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.AppOptionUI.AutoProtect
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>
''' A window manager (openbox) on the tests' display while a class's tests run, so that minimising
''' a window means something; the other tests run without one, as they were written.
''' </summary>
Public Class WindowManagerFixture
    Implements IDisposable

    ''' <summary>
    ''' openbox starts in the field initializer, which runs before the constructor's body.
    ''' </summary>
    Private ReadOnly m_WindowManager As Process = Process.Start("openbox")

    Public Sub New()
        ' A one-second pause gives openbox time to take the display before the class's first test
        ' shows a window.
        Threading.Thread.Sleep(1000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if it has not already exited on its own.
        If Not m_WindowManager.HasExited Then m_WindowManager.Kill()
    End Sub
End Class

''' <summary>
''' The program's start-up chain, its command line, the main window's state and place, and the
''' first-launch password lock.
''' </summary>
<Collection("App")>
Public Class StartupTests
    Inherits ProgramTest
    Implements IClassFixture(Of WindowManagerFixture)

    ''' <summary>
    ''' This list holds the full paths of the files AutoFile writes. Dispose deletes them after the
    ''' base class has done its own disposal.
    ''' </summary>
    Private ReadOnly m_AutoFiles As New List(Of String)

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        For Each file As String In m_AutoFiles
            System.IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub FirstStartCreatesTheStoresAndTheNextStartReadsThemBack()
        ' The stores are checked in the folder that the context names, with each name joined on by
        ' a backslash.
        Dim core As String = MainModule.MyApp.AppContext.GetValueAsString("CoreDocumentFolder")
        For Each name As String In {"AppContextData.bin", "PluginInfoList.bin", "AccessInfoListData.bin", "DeviceListData.bin", "Group.xml"}
            Assert.True(System.IO.File.Exists(core & "\" & name), name)
        Next
        ' The program present when the test begins is on its first launch and has no devices.
        Assert.True(MainModule.MyApp.IsFirstLaunch)
        Assert.Empty(MainModule.MyApp.DeviceList)
        MainModule.MyApp.AppContext.SetValue("SnmpSearchTimeout", 25)
        ' The timeout is saved explicitly. The device list below is only assigned, yet the second
        ' start must still read it back.
        MainModule.MyApp.SaveAppContext(MainModule.MyApp.AppContext)
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        device.SetValue("HostAddress", "127.0.0.5")
        MainModule.MyApp.DeviceList = New List(Of Bean) From {device}

        ' A new CMyApp, initialised over the same stores, plays the part of the next start.
        MainModule.MyApp = New CMyApp()
        Assert.True(MainModule.MyApp.InitMyApplication())
        Assert.False(MainModule.MyApp.IsFirstLaunch)
        Assert.Equal(25, MainModule.MyApp.AppContext.GetValueAsInteger("SnmpSearchTimeout"))
        Assert.Equal("127.0.0.5", MainModule.MyApp.DeviceList.Single().GetValueAsString("HostAddress"))
    End Sub

    ''' <summary>
    ''' The file is written under a unique name in Application.StartupPath, and its full path is
    ''' recorded for deletion. Only the bare name is returned, because that name is what goes on the
    ''' command line.
    ''' </summary>
    Private Function AutoFile(ByVal pluginid As String) As String
        Dim name As String = "StartupTests_" & Guid.NewGuid().ToString("N") & ".xml"
        Dim file As String = Path.Combine(Application.StartupPath, name)
        ' The pluginid and the two keys k1 and k2 are the values the parse test checks later.
        System.IO.File.WriteAllText(file, "<autoexec pluginid=""" & pluginid & """ extensionid=""e"" actionid=""a""><TargetDeviceList><Key>k1</Key><Key>k2</Key></TargetDeviceList></autoexec>")
        m_AutoFiles.Add(file)
        Return name
    End Function

    <Fact>
    Public Sub CommandLineSetsWindowStyleHomePluginAndAutoExecFiles()
        Dim app As CMyApp = MainModule.MyApp
        Parse("updateStartupFlag", "-ws", "Maximized")
        Assert.Equal(CMyApp.StartupWindowStyleEnum.Maximized, app.StartupWindowStyle)
        Assert.Equal("Maximized", app.AppContext.GetValueAsString("FormWindowState"))
        ' A -ws Maximized also makes the app resident.
        Assert.True(app.IsResident)
        Parse("updateStartupFlag", "-ws", "Tray")
        Assert.Equal(CMyApp.StartupWindowStyleEnum.Tray, app.StartupWindowStyle)
        Assert.Equal("Tray", app.AppContext.GetValueAsString("FormWindowState"))
        ' An unknown word is consumed after -ws: the style falls back to Normal, the stored state stays.
        Parse("updateStartupFlag", "-ws", "Sideways", "Minimized")
        Assert.Equal(CMyApp.StartupWindowStyleEnum.Normal, app.StartupWindowStyle)
        Assert.Equal("Tray", app.AppContext.GetValueAsString("FormWindowState"))

        ' When -p is given twice, the first plugin ID is the one kept.
        Parse("updateStartupPluginID", "-ws", "Normal", "-p", "first", "-p", "second")
        Assert.Equal("first", app.StartupPluginID)

        ' A file that cannot be loaded leaves Nothing in its place; the launcher stops at it.
        Parse("updateStartupFlag", "-auto", AutoFile("one"), "-auto", "missing.xml", "-auto", AutoFile("two"))
        ' There is one entry per -auto, the missing file included, so the list has three entries.
        Assert.Equal(3, app.AutoExecSettingList.Count)
        Assert.Equal("one", app.AutoExecSettingList(0).pluginid)
        Assert.Equal({"k1", "k2"}, app.AutoExecSettingList(0).TargetDeviceList.Key)
        Assert.Null(app.AutoExecSettingList(1))
        Assert.Equal("two", app.AutoExecSettingList(2).pluginid)
    End Sub

    <Fact>
    Public Sub AWindowMinimizedToTheTrayComesBackFromTheTrayMenuAndTheIcon()
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                ' The option is set inside the running program so that minimising
                                ' sends the window to the tray.
                                MainModule.MyApp.AppContext.SetValue("MinimizeToTaskTray", True)
                                ' The icon's click handler is private, so it is found by
                                ' reflection with NonPublic and Instance and later invoked with a
                                ' single left click.
                                Dim click As Reflection.MethodInfo = main.GetType().GetMethod("NotifyIcon1_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                ' Each way of restoring is tested in turn, and each starts from a
                                ' fresh minimise.
                                For Each restore As Action In {Sub() main.GotoNormalWindowMenuItem.PerformClick(),
                                                               Sub() click.Invoke(main, {main.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})}
                                    main.WindowState = FormWindowState.Minimized
                                    ' WaitFor polls until the window has hidden and the tray icon
                                    ' has appeared.
                                    Assert.True(WaitFor(Function() Not main.Visible AndAlso main.NotifyIcon1.Visible))
                                    restore()
                                    ' After restoring, the window is visible again in the Normal
                                    ' state and the icon is hidden.
                                    Assert.True(WaitFor(Function() main.Visible AndAlso main.WindowState = FormWindowState.Normal AndAlso Not main.NotifyIcon1.Visible))
                                Next
                            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MinimizedOnTheCommandLineStartsMinimizedAndSoInTheTray()
        MainModule.MyApp.AppContext.SetValue("MinimizeToTaskTray", True)
        ' The option is saved before StartWith so that the start launched by the command line
        ' reads it from the store.
        MainModule.MyApp.SaveAppContext(MainModule.MyApp.AppContext)
        StartWith("-ws", "Minimized")
        Using driver As New FormDriver()
            RunMain(driver, Sub(main) Assert.True(WaitFor(Function() main.WindowState = FormWindowState.Minimized AndAlso Not main.Visible AndAlso main.NotifyIcon1.Visible)))
        End Using
    End Sub

    <Fact>
    Public Sub TheNextStartOpensWhereExitLeftTheWindow()
        ' The window is placed at x 40, y 60 and sized 700 by 500.
        Dim bounds As New Drawing.Rectangle(40, 60, 700, 500)
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                main.Bounds = bounds
                                ' This only waits for the window manager to apply the bounds
                                ' before exiting, and the result is not asserted.
                                WaitFor(Function() main.Bounds = bounds)
                                main.FileExitMenu.PerformClick()
                            End Sub)
            ' As the program's shutdown does.
            MainModule.MyApp.SaveAppContext(MainModule.MyApp.AppContext)
            ' On failure, the bounds the window actually has are reported as the message.
            RunMain(driver, Sub(main) Assert.True(WaitFor(Function() main.Bounds = bounds), main.Bounds.ToString()))
        End Using
    End Sub

    ''' <summary>
    ''' Fills the real first-launch form, clicks OK and returns the text of the message box it
    ''' showed (Nothing if none).
    ''' </summary>
    Private Shared Function ClickOK(ByVal password As String, ByVal retype As String, ByRef result As DialogResult) As String
        ' The form and the FormDriver are disposed together, and the driver collects the texts of
        ' any message boxes shown.
        Using form As New FInitialSetting(), driver As New FormDriver()
            form.Show()
            ' Protection is switched on before the fields are filled, so that the OK click checks
            ' the password.
            form.UseProtect = True
            form.txtPassword.Text = password
            form.txtPasswordRetype.Text = retype
            form.btnOK.PerformClick()
            ' A DialogResult of None means the form refused the input and stayed open.
            result = form.DialogResult
            ' SingleOrDefault gives Nothing when no message was shown and throws if more than one
            ' was.
            Return driver.Messages.SingleOrDefault()
        End Using
    End Function

    <Fact>
    Public Sub InitialSettingRefusesBadPasswordsAndSavesAGoodOne()
        Dim result As DialogResult
        ' The three-character abc is refused with the four-letter message.
        Assert.Equal(Res.COMMON_INPUTERROR_PASSWORD_LETTER4, ClickOK("abc", "abc", result))
        ' The ä makes the password non-ASCII.
        Assert.Equal(Res.COMMON_INPUTERROR_NOTASCII, ClickOK("pässwort", "pässwort", result))
        Assert.Equal(Res.COMMON_INPUTERROR_PASSWORD_NOTSAME, ClickOK("abcd", "abce", result))
        ' Even after three refusals the result is still None.
        Assert.Equal(DialogResult.None, result)
        Assert.Null(ClickOK("abcd", "abcd", result))
        Assert.Equal(DialogResult.OK, result)

        ' A new CProtectSetting reads what the accepted submission stored, so only abcd is
        ' accepted.
        Dim setting As New CProtectSetting()
        Assert.True(setting.UseProtect)
        Assert.True(setting.checkPassword("abcd"))
        Assert.False(setting.checkPassword("abce"))
    End Sub
End Class
