Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.DeviceDiscover
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.MDIMain
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.DeviceGroup
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.DeviceSearch
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.UpdateHostAddress
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>
''' Tools ▸ Device ▸ Register device: the registration dialog driven as the user does, against the
''' stand-in devices, and the rules it rests on.
''' </summary>
<Collection("App")>
Public Class RegistrationTests
    Inherits ProgramTest
    Implements IClassFixture(Of StandInDevicesFixture)

    Private Const MAC2 As String = "02:11:22:33:44:0A"
    Private Const MAC3 As String = "02:11:22:33:44:0B"

    ''' <summary>A saved device as the registration dialog leaves it, without asking the network.</summary>
    Private Shared Function Device(ByVal host As String, ByVal mac As String) As Bean
        ' GetNewDevice supplies the bean's defaults, including the Key that the delete hook
        ' records and GetSameDeviceKey returns, so no network read is needed to get a registrable
        ' bean.
        Dim bean As Bean = MainModule.MyApp.GetNewDevice()
        bean.SetValue("HostAddress", host)
        ' HostAddress and IPv4 get the same value, as they would for a device registered by its
        ' IPv4 address.
        bean.SetValue("IPv4", host)
        bean.SetValue("MacAddress", mac)
        ' The registration name is just the host here; only the edit test changes it.
        bean.SetValue("RegistrationName", host)
        Return bean
    End Function

    ''' <summary>
    ''' Starts the main window, opens the registration dialog from its toolbar, runs one of the
    ''' dialog's buttons with the driver's steps and closes the dialog, which saves the list.
    ''' </summary>
    Private Shared Sub RunDeviceList(ByVal driver As FormDriver, ByVal act As Action(Of DeviceList))
        ' First puts this step ahead of any the caller queued, so the driver acts on the device
        ' list before answering the dialogs that act's buttons open; because the step runs posted,
        ' those modal dialogs are answered by later timer ticks while act is still inside
        ' PerformClick.
        driver.First(Of DeviceList)(Sub(list)
                                        act(list)
                                        ' Closing only after act returns lets every dialog opened
                                        ' by act finish first, and the close is what writes the
                                        ' list to MainModule.MyApp.DeviceList.
                                        list.Close()
                                    End Sub)
        ' The toolbar button opens the device list as the top form, which is when the step queued
        ' by First fires.
        RunMain(driver, Sub(main) main.RegistDeviceToolStripButton.PerformClick())
    End Sub

    ''' <summary>
    ''' Three Append clicks give three registrations: the first is taken through two refused entries
    ''' to a saved device, the second repeats its address, the third uses one where no device
    ''' answers.
    ''' </summary>
    <Fact>
    Public Sub AddByAddressChecksTheEntryReadsTheDeviceAndRefusesItTwice()
        Using driver As New FormDriver()
            driver.Then(Of FHostAddressSetting)(Sub(f)
                                                    ' Whitespace alone counts as an empty host, giving
                                                    ' the required-input message while the dialog stays
                                                    ' open for the next step.
                                                    f.txtHostAddress.Text = "  "
                                                    f.btnOK.PerformClick()
                                                End Sub) _
                .Then(Of FHostAddressSetting)(Sub(f)
                                                  f.txtHostAddress.Text = "127.0.0.2"
                                                  ' A signed port is refused with the general input
                                                  ' error, so the next step only needs to correct the
                                                  ' port.
                                                  f.txtPortNumber.Text = "+161"
                                                  f.btnOK.PerformClick()
                                              End Sub) _
                .Then(Of FHostAddressSetting)(Sub(f)
                                                  f.txtPortNumber.Text = "161"
                                                  f.btnOK.PerformClick()
                                              End Sub) _
                .Then(Of EditDeviceForm)(Sub(f) f.btnOK.PerformClick()) _
                .Then(Of FHostAddressSetting)(Sub(f)
                                                  f.txtHostAddress.Text = "127.0.0.2"
                                                  f.btnOK.PerformClick()
                                              End Sub) _
                .Then(Of FHostAddressSetting)(Sub(f)
                                                  f.txtHostAddress.Text = "127.0.0.9"
                                                  f.btnOK.PerformClick()
                                              End Sub)
            RunDeviceList(driver, Sub(list)
                                      For i As Integer = 1 To 3
                                          list.AppendButton.PerformClick()
                                      Next
                                  End Sub)
            ' Messages are kept in the order the dialogs raised them, so this also checks that
            ' each step met the error it aimed at.
            Assert.Equal({Res.COMMON_INPUTERROR_REQUIRED, Res.COMMON_INPUTERROR, Res.STATUS_ERROR_ALREADYREGISTEREDMFP, Res.STATUS_ERROR_CONNECTTOMFP}, driver.Messages)
        End Using
        ' Closing the dialog saved the list.
        Dim saved As Bean = MainModule.MyApp.DeviceList.Single()
        Assert.Equal("127.0.0.2", saved.GetValueAsString("HostAddress"))
        Assert.Equal(MAC2, saved.GetValueAsString("MacAddress"))
        ' Model name and the OpenAPI SSL port come from the device read, not from the bean
        ' defaults.
        Assert.Equal("StandIn MFP 3050ci", saved.GetValueAsString("ModelName"))
        ' Accepting the edit form unchanged puts a new device in the default group.
        Assert.Equal(MainModule.MyApp.DefaultGroupName, saved.GetValueAsString("GroupName"))
        Assert.Equal("8443", saved.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiSslPort"))
    End Sub

    <Fact>
    Public Sub EditChecksEachPageAndAcceptsAHostChangeOnlyForTheSameDevice()
        ' The list is set before the main window starts, so the device list dialog shows this one
        ' row.
        MainModule.MyApp.DeviceList = New List(Of Bean) From {Device("127.0.0.2", MAC2)}
        Using driver As New FormDriver()
            driver.Then(Of EditDeviceForm)(Sub(f)
                                               ' Node 3 is the page holding the TCP socket port;
                                               ' selecting a node swaps the panel shown in
                                               ' pnlSetting.
                                               f.trvCatetory.SelectedNode = f.trvCatetory.Nodes(3)
                                               Dim tcp As FEditInfoPanel4 = DirectCast(f.pnlSetting.Controls(0), FEditInfoPanel4)
                                               ' Port 0 is out of range, so leaving the page with
                                               ' the next line raises the input error.
                                               tcp.txtTcpSocketPort.Text = "0"
                                               f.trvCatetory.SelectedNode = f.trvCatetory.Nodes(4)
                                               ' tcp still refers to the TCP page's panel after the
                                               ' refused page change, so the port is corrected in
                                               ' place before moving on.
                                               tcp.txtTcpSocketPort.Text = "9100"
                                               f.trvCatetory.SelectedNode = f.trvCatetory.Nodes(0)
                                               ' The host change button opens its own modal dialog;
                                               ' since this step runs posted, the driver's next
                                               ' step can answer it.
                                               DirectCast(f.pnlSetting.Controls(0), FEditInfoPanel1).btnChangeHostAddress.PerformClick()
                                           End Sub) _
                .Then(Of FNewHostAddressSetting)(Sub(f)
                                                     f.txtHostAddress.Text = "127.0.0.3"
                                                     f.btnOK.PerformClick()
                                                 End Sub) _
                .Then(Of EditDeviceForm)(Sub(f)
                                             ' The stand-in plugin's page.
                                             f.trvCatetory.SelectedNode = f.trvCatetory.Nodes(5)
                                             ' The plugin's page holds a single text box; what is
                                             ' typed there is saved on the bean as SampleNote, as
                                             ' the last assertion checks.
                                             f.pnlSetting.Controls(0).Controls.OfType(Of TextBox)().Single().Text = "Back room"
                                             f.trvCatetory.SelectedNode = f.trvCatetory.Nodes(0)
                                             Dim basic As FEditInfoPanel1 = DirectCast(f.pnlSetting.Controls(0), FEditInfoPanel1)
                                             ' A blank registration name makes OK raise the
                                             ' required-input message and leaves the form open, so
                                             ' the second OK below is what saves.
                                             basic.txtRegisterName.Text = " "
                                             f.btnOK.PerformClick()
                                             basic.txtRegisterName.Text = "Front desk"
                                             ' The group is typed into the combo box and saved as
                                             ' entered.
                                             basic.cmbGroupName.Text = "Lab"
                                             f.btnOK.PerformClick()
                                         End Sub)
            RunDeviceList(driver, Sub(list)
                                      list.DeviceDataGridView.Rows(0).Selected = True
                                      list.EditButton.PerformClick()
                                  End Sub)
            Assert.Equal({Res.COMMON_INPUTERROR, Res.STATUS_ERROR_NOTSAMEMFP, Res.COMMON_INPUTERROR_REQUIRED}, driver.Messages)
        End Using
        Dim saved As Bean = MainModule.MyApp.DeviceList.Single()
        Assert.Equal("Front desk", saved.GetValueAsString("RegistrationName"))
        Assert.Equal("Lab", saved.GetValueAsString("GroupName"))
        Assert.Equal("127.0.0.2", saved.GetValueAsString("HostAddress"))
        ' SampleNote arrives on the bean only through the plugin's page, so this shows its value
        ' was kept when the form was saved.
        Assert.Equal("Back room", saved.GetValueAsString("SampleNote"))
    End Sub

    <Fact>
    Public Sub SeveralDevicesTakeOnePasswordAndGroup()
        ' Two devices so that selecting all rows opens the shared password and group dialog
        ' instead of the per-device edit form.
        MainModule.MyApp.DeviceList = New List(Of Bean) From {Device("127.0.0.2", MAC2), Device("127.0.0.3", MAC3)}
        Using driver As New FormDriver()
            driver.Then(Of FAdminPasswordSetting)(Sub(f)
                                                      ' The group box starts at the default group name.
                                                      Assert.Equal(MainModule.MyApp.DefaultGroupName, f.cmbGroupName.Text)
                                                      f.chkSetAdminpassword.Checked = True
                                                      f.chkSaveAdminPassword_Acs.Checked = True
                                                      f.txtAdminPassword.Text = "admin"
                                                      ' The confirmation differs from the password, so
                                                      ' this OK is refused with the not-same message and
                                                      ' the form stays open.
                                                      f.txtAdminPassword_Confirm.Text = "admim"
                                                      f.btnOK.PerformClick()
                                                      f.txtAdminPassword_Confirm.Text = "admin"
                                                      ' The group is only applied to the selected devices
                                                      ' when its check box is ticked.
                                                      f.chkSetGroupname.Checked = True
                                                      f.cmbGroupName.Text = "Lab"
                                                      f.btnOK.PerformClick()
                                                  End Sub)
            RunDeviceList(driver, Sub(list)
                                      list.DeviceDataGridView.SelectAll()
                                      list.EditButton.PerformClick()
                                  End Sub)
            Assert.Equal({Res.COMMON_INPUTERROR_PASSWORD_NOTSAME}, driver.Messages)
        End Using
        For Each saved As Bean In MainModule.MyApp.DeviceList
            Assert.Equal("Lab", saved.GetValueAsString("GroupName"))
            ' Ticking the save box marks every selected device as having its administrator
            ' password saved, besides storing the password itself.
            Assert.True(saved.GetValueAsBoolean("IsAdminPasswordSaved"))
            Assert.Equal("admin", saved.GetValueAsString("AdministratorPassword"))
        Next
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndTellsThePlugin()
        Dim deleted As Bean = Device("127.0.0.2", MAC2)
        MainModule.MyApp.DeviceList = New List(Of Bean) From {deleted, Device("127.0.0.3", MAC3)}
        Using driver As New FormDriver()
            RunDeviceList(driver, Sub(list)
                                      list.DeviceDataGridView.Rows(0).Selected = True
                                      ' Answering No to the confirmation leaves both rows; the
                                      ' second click, answered Yes, removes the selected row.
                                      driver.Answer = DialogResult.No
                                      list.DeleteButton.PerformClick()
                                      Assert.Equal(2, list.DeviceDataGridView.Rows.Count)
                                      driver.Answer = DialogResult.Yes
                                      list.DeleteButton.PerformClick()
                                  End Sub)
            ' Each Delete click asks once, whatever the answer.
            Assert.Equal({Res.DEVICELIST_CONFIRM_DELETE, Res.DEVICELIST_CONFIRM_DELETE}, driver.Messages)
        End Using
        Assert.Equal(MAC3, MainModule.MyApp.DeviceList.Single().GetValueAsString("MacAddress"))
        ' The stand-in plugin's delete hook was told.
        Assert.Contains(deleted.GetValueAsString("Key"), SamplePluginRecord(Of Specialized.StringCollection)("DeletedKeys").Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SearchMarksRegisteredDevices()
        SearchRange()
        MainModule.MyApp.DeviceList = New List(Of Bean) From {Device("127.0.0.2", MAC2)}
        Using driver As New FormDriver()
            driver.Then(Of DeviceDiscoverDialog)(Sub(f)
                                                     ' Column 1 holds the address and column 0 the
                                                     ' registered mark, so the dictionary maps each found
                                                     ' address to its mark.
                                                     Dim marks = f.DeviceDataGridView.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(r) CStr(r.Cells(1).Value), Function(r) CStr(r.Cells(0).Value))
                                                     Assert.Equal(Res.STATUS_REGISTERED, marks("127.0.0.2"))
                                                     Assert.Equal("", marks("127.0.0.3"))
                                                     ' With no row chosen, OK stays disabled.
                                                     Assert.False(f.btnOK.Enabled)
                                                     f.btnCancel.PerformClick()
                                                 End Sub, Function(f) f.Enabled AndAlso f.DeviceDataGridView.Rows.Count = 2)
            RunDeviceList(driver, Sub(list) list.SearchButton.PerformClick())
            ' Cancelling the search raises no message and registers nothing.
            Assert.Empty(driver.Messages)
        End Using
        Assert.Single(MainModule.MyApp.DeviceList)
    End Sub

    <Fact>
    Public Sub AddressOrderMovesAnEntryAndKeepsIt()
        ' The options dialog is shown on its own, with no main window, since it only reads and
        ' writes DeviceRegistAddressOrder.
        Using options As New DeviceDiscoverOption()
            options.Show()
            ' The order is a semicolon-separated list; its first entry is remembered to find it
            ' again after the move.
            Dim first As String = MainModule.MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder").Split(";"c)(0)
            options.OrderListBox.SelectedIndex = 0
            ' Up is disabled on the first entry, as there is nowhere to move it.
            Assert.False(options.btnUp.Enabled)
            options.btnDown.PerformClick()
            options.btnOK.PerformClick()
            ' Down then OK moves the first entry to second place and writes the list back to the
            ' application context.
            Assert.Equal(first, MainModule.MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder").Split(";"c)(1))
        End Using
    End Sub

    <Fact>
    Public Sub RediscoveryUpdatesTheAddressesOfTheDeviceWithTheSameMac()
        SearchRange()
        Dim moved As Bean = Device("127.0.0.2", MAC2)
        ' A stored IPv6 address that rediscovery is expected to replace with the one the device
        ' reports.
        moved.SetValue("IPv6Global", "2001:db8::99")
        ' A MAC no found device reports, so this device is not offered for update and keeps its
        ' address.
        Dim stranger As Bean = Device("127.0.0.5", "02:00:00:00:00:01")
        MainModule.MyApp.DeviceList = New List(Of Bean) From {moved, stranger}
        Using driver As New FormDriver()
            driver.Then(Of UpdateHostAddressDialog)(Sub(f)
                                                        ' Only one device is listed: the one whose MAC
                                                        ' matched a found device.
                                                        Assert.Equal(1, f.DeviceDataGridView.Rows.Count)
                                                        f.btnYes.PerformClick()
                                                    End Sub)
            RunDeviceList(driver, Sub(list) list.UpdateHostAddressButton.PerformClick())
            Assert.Equal({Res.MESSAGE_CONFIRM_STARTDISCOVERTARGET, Res.MESSAGE_UPDATEHOSTADDRESS_COMPLETED}, driver.Messages)
        End Using
        Dim reported As String = DRADEVIO.bt.psda.Core.Library.SnmpLib.CDeviceInfo.Read(New DRADEVIO.bt.psda.Core.Library.SnmpLib.CSnmpClient("127.0.0.2")).IPv6Global
        Assert.Equal(reported, MainModule.MyApp.DeviceList(0).GetValueAsString("IPv6Global"))
        Assert.Equal("127.0.0.5", MainModule.MyApp.DeviceList(1).GetValueAsString("HostAddress"))
    End Sub

    <Fact>
    Public Sub GroupsAreAddedRenamedMadeDefaultAndDeleted()
        ' The group list form is shown directly; each button opens its dialog modally, and the
        ' driver's timer answers it from inside that dialog's message loop.
        Using driver As New FormDriver(), form As New RegistGroupListForm()
            driver.Then(Of FEditGroup)(Sub(f)
                                           f.txtRegistGroupName.Text = "Office"
                                           f.btnOK.PerformClick()
                                       End Sub) _
                .Then(Of FEditGroup)(Sub(f)
                                         f.txtRegistGroupName.Text = ""
                                         ' An empty name is refused with the required-input
                                         ' message and the dialog stays open for the corrected
                                         ' name.
                                         f.btnOK.PerformClick()
                                         f.txtRegistGroupName.Text = "Office 2F"
                                         f.btnOK.PerformClick()
                                     End Sub)
            form.Show()
            form.btnAppend.PerformClick()
            ' Index 1 is the group just added, so Edit renames it and Set default makes the
            ' renamed group the default.
            form.lstGroup.SelectedIndex = 1
            form.btnEdit.PerformClick()
            form.btnSetDefault.PerformClick()
            ' Index 0 is the former default, which can be deleted now that another group is the
            ' default; deleting asks first.
            form.lstGroup.SelectedIndex = 0
            form.btnDelete.PerformClick()
            ' OK saves the group list: one group left, and it is the default.
            form.btnOK.PerformClick()
            Assert.Equal({Res.COMMON_INPUTERROR_REQUIRED, Res.MESSAGE_CONFIRM_DELETESELECTEDDATA}, driver.Messages)
        End Using
        Assert.Equal("Office 2F", MainModule.MyApp.DefaultGroupName)
        Assert.Equal(1, MainModule.MyApp.RegistGroupList.Count)
    End Sub

    <Fact>
    Public Sub AGroupNameTakenByAnotherGroupIsRefusedOnAddAndRename()
        ' One step reused for every group edit dialog the list form opens, each answered with the
        ' same name.
        Dim floor2 As Action(Of FEditGroup) = Sub(f)
                                                  f.txtRegistGroupName.Text = "Floor 2"
                                                  f.btnOK.PerformClick()
                                              End Sub
        Using driver As New FormDriver()
            driver.Then(Of RegistGroupListForm)(Sub(f)
                                                    ' Two Appends both give "Floor 2": the first is
                                                    ' accepted and the second meets a name already
                                                    ' taken.
                                                    f.btnAppend.PerformClick()
                                                    f.btnAppend.PerformClick()
                                                    ' The default group, then "Floor 2" itself, renamed to "Floor 2".
                                                    f.lstGroup.SelectedIndex = 0
                                                    f.btnEdit.PerformClick()
                                                    f.lstGroup.SelectedIndex = 1
                                                    f.btnEdit.PerformClick()
                                                    ' OK saves the groups, which the file check below
                                                    ' reads back.
                                                    f.btnOK.PerformClick()
                                                End Sub) _
                .Then(floor2).Then(floor2).Then(floor2).Then(floor2)
            ' The menu opens the group list modally, so its step and the edit steps run inside
            ' nested message loops.
            RunMain(driver, Sub(main) main.RegistGroupMenu.PerformClick())
            ' Two refusals: the name taken by a different group on add and on rename; renaming a
            ' group to its own name passes.
            Assert.Equal({Res.COMMON_INPUTERROR, Res.COMMON_INPUTERROR}, driver.Messages)
        End Using
        Dim groups As AppOption.RegistGroup.CRegistGroupList = MainModule.MyApp.RegistGroupList
        Assert.Equal({MainModule.MyApp.DefaultGroupName, "Floor 2"}, {groups(0).GroupName, groups(1).GroupName})
        Assert.Equal(2, groups.Count)
        ' The group list is written to Group.xml in the document folder; a single match shows
        ' "Floor 2" was stored once.
        Dim saved As String = System.IO.File.ReadAllText(MainModule.MyApp.AppContext.GetValueAsString("CoreDocumentFolder") & "\Group.xml")
        Assert.Single(Text.RegularExpressions.Regex.Matches(saved, "Floor 2"))
    End Sub

    <Fact>
    Public Sub DuplicatesMatchOnMacOrHostAddressButNeverOnBlanks()
        Dim registered As New List(Of Bean) From {Device("127.0.0.2", MAC2)}
        ' A matching MAC alone makes a duplicate, even at another host.
        Assert.True(CDeviceUtility.IsDuplicate(Device("10.0.0.1", MAC2), registered))
        ' A matching host alone also makes a duplicate, even with another MAC.
        Assert.True(CDeviceUtility.IsDuplicate(Device("127.0.0.2", MAC3), registered))
        ' MACs are compared by case: the lower-case form of MAC2 does not match.
        Assert.False(CDeviceUtility.IsDuplicate(Device("10.0.0.1", MAC2.ToLower()), registered))
        ' Blank MAC and host never match, so two devices both without them are not duplicates.
        Assert.False(CDeviceUtility.IsDuplicate(Device("", ""), New List(Of Bean) From {Device("", "")}))
        ' GetSameDeviceKey finds the registered device by host when the MAC is blank and returns
        ' its Key.
        Assert.Equal(registered(0).GetValueAsString("Key"), CDeviceUtility.GetSameDeviceKey(Device("127.0.0.2", ""), registered))
    End Sub

    <Fact>
    Public Sub PortAndAddressChecks()
        ' IsPortNo returns 0 for a valid port, 1 for empty, 2 for text or an eleven-digit number,
        ' and 3 for a sign, 0 or 65536; 1 and 65535 are the accepted ends.
        Assert.Equal({1, 2, 2, 3, 3, 3, 0, 0}, {"", "http", "99999999999", "+80", "0", "65536", "1", "65535"}.Select(AddressOf CCheckUtil.IsPortNo))
        ' IsIPAddress returns 0 for a valid address, 1 for empty and 2 for three parts, an octet
        ' of 256 or a comma.
        Assert.Equal({1, 2, 2, 2, 0}, {"", "1.2.3", "1.2.3.256", "1,2.3.4", "192.168.0.1"}.Select(AddressOf CCheckUtil.IsIPAddress))
        Assert.True(CCheckUtil.IsIPV4("10.0.0.1"))
        Assert.False(CCheckUtil.IsIPV4("10.1"))
        Assert.True(CCheckUtil.IsIPV6("2001:db8::1"))
        Assert.False(CCheckUtil.IsIPV6("10.0.0.1"))
    End Sub

    <Fact>
    Public Sub StandInConvertsToABeanNamedAfterItsSysName()
        Dim snmp = New CGetDeviceMibValueForRegistDevice("127.0.0.3", "public", "", "", 161).GetSnmpDevice()
        Dim bean As Bean = MainModule.MyApp.GetNewDevice()
        CSnmpDeviceConverter.SnmpToBean(snmp, bean)
        Assert.Equal(MAC3, bean.GetValueAsString("MacAddress"))
        Assert.Equal("StandIn Printer P2035d", bean.GetValueAsString("ModelName"))
        Assert.Equal("2001:db8::3", bean.GetValueAsString("IPv6Global"))
        ' The port used for the read is kept on the bean's SNMP sub-bean.
        Assert.Equal(161, bean.GetValueAsBean("SNMP").GetValueAsInteger("SnmpUdpPort"))

        ' sysName with spaces on both sides and 70 characters: it is trimmed and then cut to 64
        ' characters for the registration name.
        bean.SetValue("sysName", "  " & New String("n"c, 70) & " ")
        CSnmpDeviceConverter.UpdateRegistrationName(bean)
        Assert.Equal(New String("n"c, 64), bean.GetValueAsString("RegistrationName"))
        bean.SetValue("sysName", " ")
        CSnmpDeviceConverter.UpdateRegistrationName(bean)
        Assert.Equal("127_0_0_3", bean.GetValueAsString("RegistrationName"))
    End Sub
End Class
