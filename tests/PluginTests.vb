Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.Launcher
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>The host's plugin jobs with the stand-in plugin (stubs/SamplePlugin) installed beside the tests.</summary>
<Collection("App")>
Public Class PluginTests
    Inherits ProgramTest

    <Fact>
    Public Sub LaunchRunsTheFunctionTracksItTakesItsDeviceChangeAndRecordsItsAccess()
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        device.SetValue("HostAddress", "127.0.0.2")
        device.SetValue("RegistrationName", "Front desk")
        Dim other As Bean = MainModule.MyApp.GetNewDevice()
        other.SetValue("HostAddress", "127.0.0.3")
        other.SetValue("RegistrationName", "Back office")
        MainModule.MyApp.DeviceList = New List(Of Bean) From {device, other}
        Using driver As New FormDriver()
            RunMain(driver, Sub(main)
                                Dim launcher As LauncherView = main.MdiChildren.OfType(Of LauncherView)().Single()
                                ' Mono's ToolStripButton.PerformClick does not raise the strip's ItemClicked, which launches.
                                Dim fire = launcher.GetType().GetMethod("FireLaunch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(ToolStripButton)}, Nothing)
                                Dim launch As Action(Of ToolStripButton) = Sub(b) fire.Invoke(launcher, {b})
                                Dim button As ToolStripButton = launcher.MainToolStrip.Items.OfType(Of ToolStripButton)().First()
                                Dim rowOf = Function(name As String) launcher.DeviceDataGridView.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) name.Equals(c.Value)))
                                launcher.DeviceDataGridView.ClearSelection()
                                rowOf("Front desk").Selected = True
                                Assert.True(button.Enabled)
                                launch(button)
                                Dim action As Form = main.MdiChildren.Single(Function(f) f.GetType().Name = "FSampleAction")
                                Assert.Equal({"Front desk"}, action.Controls.OfType(Of ListBox)().Single().Items.Cast(Of String)())
                                Assert.Single(MainModule.MyApp.RunningOperationList)
                                ' The plugin's device change is taken into the list and saved.
                                Assert.Equal("Seen by show", MainModule.MyApp.DeviceList(0).GetValueAsString("SampleNote"))
                                launch(button)
                                ' A second launch on the same device activates the running one; on another it is refused.
                                Assert.Single(MainModule.MyApp.RunningOperationList)
                                Assert.Empty(driver.Messages)
                                launcher.DeviceDataGridView.ClearSelection()
                                rowOf("Back office").Selected = True
                                launch(button)
                                Assert.Equal({Res.MESSAGE_ERROR_NOTALLOWMULTIINSTANCE}, driver.Messages)
                                action.Close()
                                Assert.Empty(MainModule.MyApp.RunningOperationList)
                            End Sub)
        End Using
        Dim history As Bean = MainModule.MyApp.AccessHistoryList.Single()
        Assert.Equal(device.GetValueAsString("Key"), history.GetValueAsString("Key"))
        Assert.Equal("Front desk", history.GetValueAsString("RegistrationName"))
        Assert.False(history.GetValueAsBoolean("IsRunning"))
    End Sub
End Class
