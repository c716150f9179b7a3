Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.ForDebug
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.ImportFromPlugin
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.Launcher
Imports DRADEVIO.bt.psda.Core.DeviceManager.Version
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>The host's plugin jobs with the stand-in plugin (stubs/SamplePlugin) installed beside the tests.</summary>
<Collection("App")>
Public Class PluginTests
    Inherits ProgramTest

    ''' <summary>
    ''' Device sysObjectIDs are this prefix plus "1" or "2", and the range tests build their
    ''' patterns from it.
    ''' </summary>
    Private Const OID As String = "1.3.6.1.4.1.59999.1.1."

    ''' <summary>
    ''' Registers "Front desk" (127.0.0.2) and "Back office" (127.0.0.3); only the first has the
    ''' sysObjectID that the stand-in's external function takes.
    ''' </summary>
    Private Shared Function TwoDevices() As Bean()
        Dim devices As Bean() = {MainModule.MyApp.GetNewDevice(), MainModule.MyApp.GetNewDevice()}
        For i As Integer = 0 To 1
            devices(i).SetValue("HostAddress", "127.0.0." & (i + 2))
            devices(i).SetValue("RegistrationName", {"Front desk", "Back office"}(i))
            devices(i).SetValue("sysObjectID", OID & (i + 1))
        Next
        MainModule.MyApp.DeviceList = devices.ToList()
        Return devices
    End Function

    ''' <summary>
    ''' Selects the named device in the launcher and launches the stand-in's function as the toolbar
    ''' does (Mono's ToolStripButton.PerformClick does not raise the strip's ItemClicked).
    ''' </summary>
    Private Shared Sub Launch(ByVal launcher As LauncherView, ByVal name As String)
        ' Clearing first leaves the named row as the only selected one, so the function gets
        ' exactly one device.
        launcher.DeviceDataGridView.ClearSelection()
        ' The row is found by any cell equal to the name; Single throws if no row or more than one
        ' row holds it.
        launcher.DeviceDataGridView.Rows.Cast(Of DataGridViewRow)().Single(Function(r) name.Equals(r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value).FirstOrDefault(Function(v) name.Equals(v)))).Selected = True
        Dim button As ToolStripButton = launcher.MainToolStrip.Items.OfType(Of ToolStripButton)().First(Function(b) DirectCast(b.Tag, CAction).pluginid = "sample")
        ' The button must already be enabled for the selection, or the launch would not be what a
        ' user can do.
        Assert.True(button.Enabled)
        ' GetMethod returns Nothing if FireLaunch's name or parameter list changes, and the call
        ' then throws.
        launcher.GetType().GetMethod("FireLaunch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(ToolStripButton)}, Nothing).Invoke(launcher, {button})
    End Sub

    Private Shared Function LauncherOf(ByVal main As Form) As LauncherView
        ' Exactly one launcher child window is expected in the main window.
        Return main.MdiChildren.OfType(Of LauncherView)().Single()
    End Function

    Private Shared Function ActionWindow(ByVal actionId As String) As Form
        ' The window is matched by its type name and caption, so the test needs no reference to
        ' the plugin's type; SingleOrDefault gives Nothing while it is not open, which WaitFor
        ' relies on.
        Return Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f.GetType().Name = "FSampleAction" AndAlso f.Text = "Sample: " & actionId)
    End Function

    Private Shared Function Listed(ByVal action As Form) As String()
        ' The action window's single list box holds the names of the devices the function was
        ' given.
        Return action.Controls.OfType(Of ListBox)().Single().Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub LaunchRunsTheFunctionTracksItTakesItsDeviceChangeAndRecordsItsAccess()
        Dim devices As Bean() = TwoDevices()
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                Dim launcher As LauncherView = LauncherOf(main)
                                Launch(launcher, "Front desk")
                                ' The launched function's window opens as a child of the main
                                ' window.
                                Dim action As Form = main.MdiChildren.Single(Function(f) f.GetType().Name = "FSampleAction")
                                Assert.Equal({"Front desk"}, Listed(action))
                                Assert.Single(MainModule.MyApp.RunningOperationList)
                                ' The plugin's device change is taken into the list and saved.
                                Assert.Equal("Seen by show", MainModule.MyApp.DeviceList(0).GetValueAsString("SampleNote"))
                                ' A second launch on the same device activates the running one; on another it is refused.
                                Launch(launcher, "Front desk")
                                ' Still one running operation and no message: the second launch on
                                ' the same device reused the running one.
                                Assert.Single(MainModule.MyApp.RunningOperationList)
                                Assert.Empty(driver.Messages)
                                Launch(launcher, "Back office")
                                ' A launch on the other device is refused with the multi-instance
                                ' message.
                                Assert.Equal({Res.MESSAGE_ERROR_NOTALLOWMULTIINSTANCE}, driver.Messages)
                                action.Close()
                                ' Closing the function window ends its running operation.
                                Assert.Empty(MainModule.MyApp.RunningOperationList)
                                main.ShowAccessLogMenu.PerformClick()
                                Dim log As DataGridView = main.MdiChildren.OfType(Of UI.AccessHistory.AccessHistoryWindow)().Single().HistoryDataGridView
                                ' The newest access-log row names the launched device.
                                Assert.True(log.Rows(0).Cells.Cast(Of DataGridViewCell)().Any(Function(c) "Front desk".Equals(c.Value)))
                            End Sub)
        End Using
        Dim history As Bean = MainModule.MyApp.AccessHistoryList.Single()
        Assert.Equal(devices(0).GetValueAsString("Key"), history.GetValueAsString("Key"))
        Assert.Equal("Front desk", history.GetValueAsString("RegistrationName"))
        ' The history entry has the launched device's key and name and is no longer marked as
        ' running.
        Assert.False(history.GetValueAsBoolean("IsRunning"))
    End Sub

    <Fact>
    Public Sub ADeviceHeldByAFunctionCannotBeEditedOrDeletedAndShowsInTheLockTable()
        Dim devices As Bean() = TwoDevices()
        Using driver As New FormDriver()
            driver.Then(Of DeviceList)(Sub(list)
                                           list.DeviceDataGridView.ClearSelection()
                                           list.DeviceDataGridView.Rows(0).Selected = True
                                           ' The first device is held by the running function, so
                                           ' both edit and delete are refused with their own
                                           ' warnings.
                                           list.EditButton.PerformClick()
                                           list.DeleteButton.PerformClick()
                                           list.Close()
                                       End Sub)
            RunMain(driver, Sub(main)
                                Launch(LauncherOf(main), "Front desk")
                                main.ShowLockTableMenu.PerformClick()
                                Dim view As EditLockView = main.MdiChildren.OfType(Of EditLockView)().Single()
                                ' The test waits until the lock table shows at least one row
                                ' before reading row 0.
                                WaitFor(Function() view.LockDataGrid.Rows.Count > 0)
                                ' Cell 1 is the held device's key and cell 2 the extension that
                                ' holds it.
                                Assert.Equal({devices(0).GetValueAsString("Key"), "sample.functions.show"}, {view.LockDataGrid.Rows(0).Cells(1).Value, view.LockDataGrid.Rows(0).Cells(2).Value})
                                main.RegistDeviceToolStripButton.PerformClick()
                            End Sub)
            Assert.Equal({Res.DEVICELIST_WARNING_CANTEDIT, Res.DEVICELIST_WARNING_CANTDELETE}, driver.Messages)
        End Using
        ' Both devices remain, since the delete was refused.
        Assert.Equal(2, MainModule.MyApp.DeviceList.Count)
    End Sub

    <Fact>
    Public Sub BulkRunsOnEveryEligibleDeviceAndTheFilterKeepsAFunctionsDevices()
        TwoDevices()
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                Dim launcher As LauncherView = LauncherOf(main)
                                launcher.MainTab.SelectedIndex = 1
                                ' Tab 1 holds one button, which runs the plugin's bulk function on
                                ' every device it takes.
                                launcher.MainTab.TabPages(1).Controls(0).Controls.OfType(Of Button)().Single().PerformClick()
                                Dim bulk As Form = ActionWindow("all")
                                Assert.Equal({"Front desk", "Back office"}, Listed(bulk))
                                bulk.Close()
                                launcher.MainTab.SelectedIndex = 0
                                Dim filter As ToolStripComboBox = GetField(Of ToolStripComboBox)(launcher, "m_DeviceFilterCombo")
                                ' This filter keeps only the devices the plugin's external
                                ' function takes, here only the device whose sysObjectID ends in
                                ' "1".
                                filter.SelectedItem = "Open externally"
                                Assert.Equal(1, launcher.DeviceDataGridView.Rows.Count)
                                ' Index 0 shows all devices again.
                                filter.SelectedIndex = 0
                                Assert.Equal(2, launcher.DeviceDataGridView.Rows.Count)
                            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnAutoFileRunsItsFunctionAtStartAndAStartPluginGetsTheHomeGroup()
        Dim devices As Bean() = TwoDevices()
        ' A unique name keeps this auto file from clashing with others in the start-up folder, and
        ' the Finally block deletes it.
        Dim name As String = "PluginTests_" & Guid.NewGuid().ToString("N") & ".xml"
        Dim file As String = Path.Combine(Application.StartupPath, name)
        ' The auto file names the plugin, extension and action, and lists both device keys as
        ' targets.
        System.IO.File.WriteAllText(file, "<autoexec pluginid=""sample"" extensionid=""bulk"" actionid=""all""><TargetDeviceList><Key>" & devices(0).GetValueAsString("Key") & "</Key><Key>" & devices(1).GetValueAsString("Key") & "</Key></TargetDeviceList></autoexec>")
        Try
            ' The program is started with the auto file and with "-p home"; the home label is
            ' checked below.
            StartWith("-auto", name, "-p", "home")
            Using driver As New FormDriver()
                RunMain(driver, Sub(main)
                                    ' The bulk window is awaited, and on failure the driver's
                                    ' messages are shown in the assert message.
                                    Assert.True(WaitFor(Function() ActionWindow("all") IsNot Nothing), String.Join(" | ", driver.Messages))
                                    Assert.Equal({"Front desk", "Back office"}, Listed(ActionWindow("all")))
                                    Assert.Contains(Res.LABEL_LAUNCH_HOME, LauncherOf(main).MainToolStrip.Items.OfType(Of ToolStripLabel)().Select(Function(l) l.Text))
                                    ActionWindow("all").Close()
                                End Sub)
            End Using
        Finally
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub OldVersionDevicesComeInThroughTheImportHookAfterTheirCheck()
        Dim registered As Bean = TwoDevices()(0)
        MainModule.MyApp.DeviceList = New List(Of Bean) From {registered}
        Using driver As New FormDriver()
            driver.Then(Of ImportDeviceWizard)(Sub(f)
                                                   Dim choose = DirectCast(f.WizardPanel.Controls(0), ImportDeviceWizardPanel1)
                                                   ' The hook's 127.0.0.2 is registered already and can't be chosen.
                                                   choose.DeviceDataGridView.ClearSelection()
                                                   choose.DeviceDataGridView.Rows(1).Selected = True
                                                   ' The page's buttons follow the grid's key and mouse events.
                                                   choose.GetType().GetMethod("DeviceDataGridView_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(choose, {Nothing, Nothing})
                                                   choose.btnSelect.PerformClick()
                                                   f.btnNext.PerformClick()
                                               End Sub) _
                .Then(Of ImportDeviceWizard)(Sub(f)
                                                 ' Back on the first page, only the chosen device is marked again.
                                                 f.btnBack.PerformClick()
                                                 f.btnNext.PerformClick()
                                             End Sub, Function(f) f.btnNext.Enabled AndAlso TypeOf f.WizardPanel.Controls(0) Is ImportDeviceWizardPanel2) _
                .Then(Of ImportDeviceWizard)(Sub(f) f.btnNext.PerformClick(),
                                             Function(f) f.btnNext.Enabled AndAlso TypeOf f.WizardPanel.Controls(0) Is ImportDeviceWizardPanel2)
            RunMain(driver, Sub(main) main.FileDeviceImportOldVersion.DropDownItems(0).PerformClick())
            Assert.Empty(driver.Messages)
        End Using
        ' The registered device comes first and the imported one is appended after it.
        Assert.Equal({"127.0.0.2", "127.0.0.3"}, MainModule.MyApp.DeviceList.Select(Function(d) d.GetValueAsString("HostAddress")))
        ' Two distinct keys show that the imported device did not take the registered device's
        ' key.
        Assert.Equal(2, MainModule.MyApp.DeviceList.Select(Function(d) d.GetValueAsString("Key")).Distinct().Count())
        ' The plugin is told the keys the devices are saved under.
        Dim told As Bean = SamplePluginRecord(Of List(Of Bean))("RegisteredFromImport").Last()
        Assert.Equal("Earlier 127.0.0.3", told.GetValueAsString("RegistrationName"))
        Assert.Equal(MainModule.MyApp.DeviceList.Last().GetValueAsString("Key"), told.GetValueAsString("Key"))
    End Sub

    <Fact>
    Public Sub OptionVersionAndHelpItemsRunThePluginsActions()
        TwoDevices()
        Using driver As New FormDriver()
            driver.Then(Of VersionInfomation)(Sub(f)
                                                  f.btnPluginVersion.PerformClick()
                                                  f.Close()
                                              End Sub) _
                .Then(Of PluginVersion)(Sub(f)
                                            f.VersionDataGrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) "Sample plug-in".Equals(r.Cells(0).Value)).Selected = True
                                            f.btnDetail.PerformClick()
                                            f.btnOK.PerformClick()
                                        End Sub)
            RunMain(driver, Sub(main)
                                ' The plugin adds an item to the Options menu; it opens the
                                ' plugin's settings window for both devices.
                                main.OptionsToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text.StartsWith("Sample options")).PerformClick()
                                Assert.Equal({"Front desk", "Back office"}, Listed(ActionWindow("settings")))
                                ' About leads through the queued steps to the plugin's detail
                                ' action, whose window must then be open.
                                main.AboutToolStripMenuItem.PerformClick()
                                Assert.NotNull(ActionWindow("detail"))
                                ' The plugin's help item finds no help file, which gives the
                                ' can't-find-help warning.
                                main.HelpHelpMenu.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text.StartsWith("Sample help")).PerformClick()
                            End Sub)
            Assert.Equal({Res.MESSAGE_WARNING_CANTFIND_HELP}, driver.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExitWhileAFunctionRunsAsksFirst()
        TwoDevices()
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                Launch(LauncherOf(main), "Front desk")
                                ' Answering No to the quit question keeps the window open and the
                                ' function running.
                                driver.Answer = DialogResult.No
                                main.Close()
                                Assert.Single(MainModule.MyApp.RunningOperationList)
                                Assert.True(main.Visible)
                                ' Answering Yes closes the window and ends the running function,
                                ' so the question was asked twice in all.
                                driver.Answer = DialogResult.Yes
                                main.Close()
                                Assert.Empty(MainModule.MyApp.RunningOperationList)
                            End Sub)
            Assert.Equal({Res.MESSAGE_CONFIRM_QUIT_PROCESSINGAPP, Res.MESSAGE_CONFIRM_QUIT_PROCESSINGAPP}, driver.Messages)
        End Using
        ' After the forced exit, the history entry is no longer marked as running.
        Assert.False(MainModule.MyApp.AccessHistoryList.Single().GetValueAsBoolean("IsRunning"))
    End Sub

    <Fact>
    Public Sub EnablesForGivesTheSelectionCountOnlyWhenARangeIsDefined()
        ' A single define includes every device whose sysObjectID is the prefix plus one number,
        ' so only the enablesFor string and the count decide.
        Dim range = Function(enablesFor As String) New CMfpRangeUtility(New CTargetDevice With {.Define = {New CTargetDeviceDefine With {.OIDInclude = {OID & "*"}}}}, enablesFor, False)
        Dim accepts = Function(enablesFor As String, count As Integer) range(enablesFor).CheckRange(count, OID & "1", "", False)
        ' "2" takes exactly two devices, and "multiple" takes two or more.
        Assert.Equal({False, True, False}, {accepts("2", 1), accepts("2", 2), accepts("2", 3)})
        Assert.Equal({False, True}, {accepts("multiple", 1), accepts("multiple", 2)})
        ' "?" takes zero or one, "!" only zero, "+" one or more, and "3+" three or more.
        Assert.Equal({True, True, False}, {accepts("?", 0), accepts("?", 1), accepts("?", 2)})
        Assert.Equal({True, False}, {accepts("!", 0), accepts("!", 1)})
        Assert.Equal({False, True}, {accepts("+", 0), accepts("+", 1)})
        Assert.Equal({False, True}, {accepts("3+", 2), accepts("3+", 3)})
        ' "*" and an unrecognised string both let fifty devices through.
        Assert.True(accepts("*", 50))
        Assert.True(accepts("sometimes", 50))
        ' Without a range every count passes.
        Assert.True(New CMfpRangeUtility(New CTargetDevice(), "1", False).CheckRange(5, Nothing, Nothing, False))
    End Sub

    <Fact>
    Public Sub OidAndOpenApiPatternsIncludeExcludeAndMatchWhole()
        ' The includes and excludes are split over two defines to show that one define's exclude
        ' applies to the other's includes.
        Dim define As New CTargetDeviceDefine With {.OIDInclude = {OID & "*", "^1.3.6.1.4.1.59999.2"}, .OAPInclude = {"2.*"}}
        Dim veto As New CTargetDeviceDefine With {.OIDExclude = {OID & "9"}, .OAPExclude = {"1.0"}}
        Dim range As New CMfpRangeUtility(New CTargetDevice With {.Define = {define, veto}}, Nothing, False)
        Dim accepts = Function(sysOid As String, openApi As String) range.CheckRange(1, sysOid, openApi, False)
        ' "*" stands for one number and the pattern must match the whole OID; "^" matches a prefix.
        Assert.Equal({True, False, False, True}, {accepts(OID & "12", ""), accepts(OID & "1.2", ""), accepts(OID & "x", ""), accepts("1.3.6.1.4.1.59999.2.7.7", "")})
        ' An exclude in another define vetoes an include.
        Assert.False(accepts(OID & "9", ""))
        ' An OpenAPI version can include the device; the exclude applies only to a single version.
        Assert.Equal({True, False, True, False}, {accepts("1.3.6.1.4.1.1", "2.1"), accepts("1.3.6.1.4.1.1", "1.0"), accepts("1.3.6.1.4.1.1", "1.0;2.1"), accepts(OID & "1", "1.0")})
    End Sub

    <Fact>
    Public Sub FunctionsNeedASelectedDeviceAndTakeLocalFilesOnlyWhenTheySaySo()
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        Dim local As Bean = MainModule.MyApp.GetNewDevice()
        local.SetValue("IsLocalFileManagement", True)
        Dim internal As New CAction With {.ExtensionPoint = "internalaction"}
        ' An internal action needs at least one selected device and refuses a selection that holds
        ' a local-file device.
        Assert.Equal({False, True, False}, {internal.IsTarget(New List(Of Bean)), internal.IsTarget(New List(Of Bean) From {device}), internal.IsTarget(New List(Of Bean) From {device, local})})
        ' With IsTargetLocalDevice set, a local-file device is taken.
        Assert.True(New CAction With {.ExtensionPoint = "internalaction", .IsTargetLocalDevice = True}.IsTarget(New List(Of Bean) From {local}))
        ' An advanced action is a target even with no device selected.
        Assert.True(New CAction With {.ExtensionPoint = "advancedaction"}.IsTarget(New List(Of Bean)))
    End Sub

    <Fact>
    Public Sub ManifestLabelsComeFromTheCulturesPropertiesFileOrEnglish()
        Dim folder As String = Path.Combine(m_Folder, "plugin")
        Directory.CreateDirectory(folder)
        ' The English file gives LABEL, but its second line, with two equals signs, gives no value
        ' for A, so "%A" stays as written in every culture.
        File.WriteAllText(Path.Combine(folder, "plugin_en.properties"), "LABEL=Label" & vbLf & "A=B=C")
        File.WriteAllText(Path.Combine(folder, "plugin_de.properties"), "LABEL=Etikett")
        ' The thread's UI culture is changed for each case and put back in the Finally block.
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Dim labels = Function(name As String) As String()
                         Thread.CurrentThread.CurrentUICulture = New CultureInfo(name)
                         Dim action As New CAction With {.label = "%LABEL", .tooltip = "%A"}
                         Dim hook As New CHook With {.label = "Plain"}
                         ' Only labels starting with "%" are looked up in the plugin folder's
                         ' properties file for the culture, falling back to the English file, so
                         ' "Plain" is left as it is.
                         Call New CUpdateManifestForCulture().Update(New CPluginManifest With {.FullPath = folder, .ExtensionList = {New CExtension With {.action = {action}, .hook = hook}}})
                         Return {action.label, action.tooltip, hook.label}
                     End Function
        Try
            Assert.Equal({"Etikett", "%A", "Plain"}, labels("de-DE"))
            ' There is no French file, so the English value is used.
            Assert.Equal({"Label", "%A", "Plain"}, labels("fr-FR"))
        Finally
            Thread.CurrentThread.CurrentUICulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub AnAdvancedExtensionWithoutACategoryIsLeftOutAndTheOthersLoad()
        Dim loose As New CAction With {.id = "loose"}
        Dim manifests As New List(Of CPluginManifest)(MainModule.MyApp.ManifestList)
        ' An advanced action with no category is put first, so the manager must pass over it and
        ' still load the real manifests after it.
        manifests.Insert(0, New CPluginManifest With {.id = "p", .ExtensionList = {New CExtension With {.point = "advancedaction", .action = {loose}}}})
        Dim manager As New CActionManifestManager(manifests)
        Assert.Equal({loose}, manager.NotTargetActionManifestList)
        Assert.NotEmpty(manager.OtherAdvancedActionCategoryList)
    End Sub

    <Fact>
    Public Sub HistoryGivesTheLatestFinishedThenRunningJobsAndWholeDays()
        Dim history As New CAccessHistoryManager(MainModule.MyApp.AppContext)
        ' A start call records the job and an end call completes it; either call can be skipped to
        ' make a running job or an end without a start.
        Dim access = Sub(job As String, start As Date, started As Boolean, ended As Boolean)
                         Dim info As Bean = history.AccessInfoBean.Copy()
                         info.SetValue("JobID", job)
                         info.SetValue("StartDatetime", start)
                         If started Then history.OnAccess(info, True)
                         If ended Then history.OnAccess(info, False)
                     End Sub
        access("1", #12/1/2026 9:00:00 AM#, True, True)
        access("2", #12/2/2026 11:59:00 PM#, True, True)
        access("3", #12/3/2026#, True, True)
        access("4", #12/3/2026 10:00:00 AM#, True, False)
        ' An end without a start is not recorded.
        access("5", #12/2/2026 10:00:00 AM#, False, True)
        Dim jobs = Function(list As List(Of Bean)) list.Select(Function(b) b.GetValueAsString("JobID")).ToArray()
        ' A count of 2 gives the two latest finished jobs, oldest first.
        Assert.Equal({"2", "3"}, jobs(history.GetAccessHistory(2)))
        ' Finished jobs come first and the running job 4 after them; job 5, ended without a start,
        ' never appears.
        Assert.Equal({"1", "2", "3", "4"}, jobs(history.GetAccessHistory(10)))
        ' The bounds are on one day in reverse order; they are swapped and widened to that whole
        ' day, and job 3, starting exactly at the next midnight, still falls inside.
        Assert.Equal({"2", "3"}, jobs(history.GetAccessHistory(10, #12/2/2026 3:00:00 PM#, #12/2/2026 8:00:00 AM#)))
        ' Both bounds on the third day give its finished job 3 and its running job 4.
        Assert.Equal({"3", "4"}, jobs(history.GetAccessHistory(10, #12/3/2026#, #12/3/2026#)))
    End Sub
End Class
