Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.NetworkSetup
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>Tools ▸ Device ▸ Network setup against the stand-in devices, from the main window.</summary>
<Collection("App")>
Public Class NetworkSetupTests
    Inherits ProgramTest
    Implements IClassFixture(Of StandInDevicesFixture)

    ''' <summary>
    ''' Selecting the tree node swaps that node's page into Panel2, so the first control there is
    ''' the page just chosen; the cast throws if the index leads to a page of another type.
    ''' </summary>
    Private Shared Function Page(Of T As Control)(ByVal dialog As SettingDialogEx, ByVal index As Integer) As T
        dialog.SettingTargetTree.SelectedNode = dialog.SettingTargetTree.Nodes(index)
        Return DirectCast(dialog.SplitContainer1.Panel2.Controls(0), T)
    End Function

    <Fact>
    Public Sub SettingsAreReadCheckedWrittenAndFollowedByTheRegisteredDevice()
        SearchRange()
        ' Both stand-ins registered, so whichever row the search leaves selected is a registered device.
        Dim registered As New List(Of Bean)
        ' Each address is read over SNMP first, so the registered MAC address and sysObjectID
        ' match what the device itself reports.
        For Each address As String In {"127.0.0.2", "127.0.0.3"}
            Dim info As CDeviceInfo = CDeviceInfo.Read(New CSnmpClient(address))
            Dim device As Bean = MainModule.MyApp.GetNewDevice()
            device.SetValue("HostAddress", address)
            device.SetValue("IPv4", address)
            device.SetValue("MacAddress", info.MacAddress)
            device.SetValue("sysObjectID", info.SysObjectID)
            registered.Add(device)
        Next
        ' The whole list is replaced, so only these two devices are registered for the rest of the
        ' test.
        MainModule.MyApp.DeviceList = registered
        Dim target As String = Nothing
        ' A random six-character suffix makes the written name differ from whatever an earlier run
        ' left on the device, so the read-back at the end cannot pass on an old value.
        Dim name As String = "Renamed-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using driver As New FormDriver()
            ' The second argument holds this step back until the search has finished: the dialog
            ' is enabled again, lists both devices and has exactly one row selected.
            driver.Then(Of NetworkSetupDialog)(Sub(f)
                                                   ' Cell 1 of the selected row is kept as the address
                                                   ' that is read back and looked up in the saved list
                                                   ' after the dialog closes.
                                                   target = CStr(f.DeviceDataGridView.SelectedRows(0).Cells(1).Value)
                                                   ' The settings dialog opens modally here, so the
                                                   ' next queued step runs inside it and the lines
                                                   ' below resume only after it closes.
                                                   f.btnSetting.PerformClick()
                                                   ' Index 4 of the timeout list is expected to be
                                                   ' saved as 60 in SnmpSearchTimeout.
                                                   f.cmbTimeout.SelectedIndex = 4
                                                   f.btnClose.PerformClick()
                                               End Sub, Function(f) f.Enabled AndAlso f.DeviceDataGridView.Rows.Count = 2 AndAlso f.DeviceDataGridView.SelectedRows.Count = 1) _
                .Then(Of SettingDialogEx)(Sub(f)
                                              Dim ipv6 = Page(Of SettingDialogExPanel2)(f, 1)
                                              ipv6.rdoIpAddress_Manual.Checked = True
                                              ' A prefix length of 129 is out of range and gives
                                              ' the first input error; it is set back to 64 before
                                              ' the next apply so the IPv6 page stops failing.
                                              ipv6.txtIpv6PrefixLength.Text = "129"
                                              f.btnApplySetting.PerformClick()
                                              ipv6.txtIpv6PrefixLength.Text = "64"
                                              Dim ipv4 = Page(Of SettingDialogExPanel1)(f, 0)
                                              ipv4.txtsysName.Text = name
                                              ipv4.txtsysLocation.Text = "Room 9"
                                              ipv4.rdoIpAddress_Manual.Checked = True
                                              ' Three octets give the IP-address input error; the
                                              ' next apply, with a full mask, passes and asks for
                                              ' confirmation, then reports success.
                                              ipv4.txtSubnetMask.Text = "255.255.0"
                                              f.btnApplySetting.PerformClick()
                                              ipv4.txtSubnetMask.Text = "255.255.255.0"
                                              f.btnApplySetting.PerformClick()
                                              f.btnClose.PerformClick()
                                          End Sub)
            RunMain(driver, Sub(main) main.NetworkSetupToolStripButton.PerformClick())
            ' Only the first three messages are compared exactly, since the success message has
            ' more text after its fixed start.
            Assert.Equal({Res.COMMON_INPUTERROR, Res.COMMON_INPUTERROR_IPADDRESS, Res.NETWORKSETTING_CONFIRM_UPDATE}, driver.Messages.Take(3))
            Assert.StartsWith(Res.NETWORKSETTING_COMPLETE_WITHSUCCESS, driver.Messages(3))
        End Using
        Assert.Equal(60, MainModule.MyApp.AppContext.GetValueAsInteger("SnmpSearchTimeout"))
        ' The values are read back from the device itself, not from the dialog, so this proves
        ' they were written.
        Dim written As CDeviceInfo = CDeviceInfo.Read(New CSnmpClient(target))
        Assert.Equal(name, written.SysName)
        Assert.Equal("Room 9", written.SysLocation)
        Assert.Equal("255.255.255.0", written.SubnetMask)
        ' Single requires exactly one registered device with that address, and its saved sysName
        ' and sysLocation must follow the write.
        Dim saved As Bean = MainModule.MyApp.DeviceList.Single(Function(d) d.GetValueAsString("HostAddress") = target)
        Assert.Equal(name, saved.GetValueAsString("sysName"))
        Assert.Equal("Room 9", saved.GetValueAsString("sysLocation"))
    End Sub
End Class
