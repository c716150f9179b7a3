Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.AccessControl
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.Import
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.Launcher
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>Tools ▸ Access limit (create, open) and the import of a limited device, with the stand-in plugin's two targets.</summary>
<Collection("App")>
Public Class AccessLimitTests
    Inherits ProgramTest

    ''' <summary>
    ''' Access-limit target id refused for the limited device, in the form plugin id and extension
    ''' id joined by a dot; HasAuthorityIsRefusedOnlyForTheRestrictedActionOfALimitedDevice shows an
    ''' action with plugin "sample" and extension "functions" being refused when this is listed.
    ''' </summary>
    Private Const RESTRICTED As String = "sample.functions"

    Private Shared Function Device(ByVal host As String, ByVal name As String) As Bean
        Dim bean As Bean = MainModule.MyApp.GetNewDevice()
        bean.SetValue("HostAddress", host)
        bean.SetValue("RegistrationName", name)
        bean.SetValue("MacAddress", "02:11:22:33:44:0" & host.Last())
        Return bean
    End Function

    ''' <summary>An access-limit file (file password "f", edit password "e") whose device may not use the sample function.</summary>
    Private Function LimitedFile() As String
        Dim limited As Bean = Device("127.0.0.2", "Front desk")
        limited.SetValue("IsAccessLimitEnable", True)
        limited.SetValue("AccessLimitPassword", "e")
        limited.SetValue("AccessLimitTargetList", RESTRICTED)
        Dim file As String = Path.Combine(m_Folder, "limits.psa")
        ' A separate manager is used only to write the encrypted file, so the app's own device
        ' list is left unchanged.
        Dim manager As New CDeviceListManager(MainModule.MyApp.AppContext, MainModule.MyApp.ManifestList)
        manager.DeviceList = New List(Of Bean) From {limited}
        manager.SaveAsWithCrypto(file, "f")
        Return file
    End Function

    ''' <summary>
    ''' Takes control name and text pairs, finds each control anywhere in the form's control tree,
    ''' and then clicks the form's OK button. Single() makes the test fail if a name is missing or
    ''' not unique, and an odd count of arguments runs past the end of the array. With no pairs it
    ''' only presses OK.
    ''' </summary>
    Private Shared Sub Fill(ByVal form As Form, ParamArray ByVal nameValues() As String)
        For i As Integer = 0 To nameValues.Length - 1 Step 2
            form.Controls.Find(nameValues(i), True).Single().Text = nameValues(i + 1)
        Next
        DirectCast(form.Controls.Find("btnOK", True).Single(), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CreateOffersRegisteredDevicesTakesAllowedFunctionsAndNewDevicesAndSavesWithBothPasswords()
        Dim local As Bean = Device("127.0.0.9", "Local")
        local.SetValue("IsLocalFileManagement", True)
        MainModule.MyApp.DeviceList = New List(Of Bean) From {Device("127.0.0.2", "Front desk"), local}
        Dim file As String = Path.Combine(m_Folder, "new.psa")
        Using driver As New FormDriver()
            driver.Then(Of SelectDevice)(Sub(f)
                                             Assert.Equal(1, f.DeviceDataGridView.Rows.Count)
                                             f.DeviceDataGridView.Rows(0).Selected = True
                                             f.btnSelectDevice_Acs.PerformClick()
                                             Fill(f)
                                         End Sub) _
                .Then(Of FEditAccessLimit)(Sub(f)
                                               ' Clearing both boxes and pressing OK must be
                                               ' refused with COMMON_INPUTERROR_SELECTACCESSLIMIT,
                                               ' the first expected message. Re-checking only item
                                               ' 1 then leaves item 0, the restricted function,
                                               ' unchecked.
                                               f.AccessLimitCheckedListBox.SetItemChecked(0, False)
                                               f.AccessLimitCheckedListBox.SetItemChecked(1, False)
                                               f.btnOK.PerformClick()
                                               f.AccessLimitCheckedListBox.SetItemChecked(1, True)
                                               f.btnOK.PerformClick()
                                           End Sub) _
                .Then(Of AccessControlFileList)(Sub(f)
                                                    ' The first cell is the device name, and the
                                                    ' remaining cells give one allow or deny state per
                                                    ' function, in the same order as the check boxes
                                                    ' just set.
                                                    Assert.Equal({Res.ACCESSLIMIT_NOTALLOW, Res.ACCESSLIMIT_ALLOW}, f.DeviceDataGridView.Rows(0).Cells.Cast(Of DataGridViewCell)().Skip(1).Select(Function(c) c.Value))
                                                    ' No keeps the list open.
                                                    Dim closing As Boolean = False
                                                    AddHandler f.FormClosing, Sub() closing = True
                                                    ' The answer is read when the confirmation appears,
                                                    ' so it has to be set before each click that raises
                                                    ' one.
                                                    driver.Answer = DialogResult.No
                                                    f.btnClose_Acs.PerformClick()
                                                    Assert.False(closing)
                                                    driver.Answer = DialogResult.Yes
                                                    ' Opens the host-address dialog and then the edit
                                                    ' dialog, handled by the two later steps. On return,
                                                    ' the new "Lobby" device is row 1.
                                                    f.btnNew_AcsD.PerformClick()
                                                    Assert.Equal("Lobby", f.DeviceDataGridView.Rows(1).Cells(0).Value)
                                                    ' Goes on to the file path supplied by ThenFile and
                                                    ' then the password dialog.
                                                    ' MESSAGE_SAVEACCESSLIMITFILE is expected right
                                                    ' after the edit dialog's password error.
                                                    f.btnSaveAs_AcsD.PerformClick()
                                                    ' A change after the save asks again on close.
                                                    f.DeviceDataGridView.ClearSelection()
                                                    f.DeviceDataGridView.Rows(1).Selected = True
                                                    f.btnRemove_Acs.PerformClick()
                                                    f.btnClose_Acs.PerformClick()
                                                End Sub) _
                .Then(Of FHostAddressSetting)(Sub(f) Fill(f, "txtHostAddress", "127.0.0.3")) _
                .Then(Of AccessControlFileEdit)(Sub(f)
                                                    ' The host typed in the previous dialog is carried
                                                    ' into the edit form.
                                                    Assert.Equal("127.0.0.3", f.txtHostAddress.Text)
                                                    ' The admin password confirmation is left empty on
                                                    ' this first OK, which produces
                                                    ' COMMON_INPUTERROR_PASSWORD_NOTSAME. The second
                                                    ' Fill completes it and is accepted.
                                                    Fill(f, "txtRegisterName", "Lobby", "txtAdminPassword", "adm")
                                                    Fill(f, "txtAdminPassword_Confirm", "adm")
                                                End Sub) _
                .ThenFile(file) _
                .Then(Of FInputCryptoKeyWithConfirm)(Sub(f) Fill(f, "txtPassword", "f", "txtPasswordConfirm", "f", "txtEditPassword", "e", "txtEditPasswordConfirm", "e"))
            RunMain(driver, Sub(main) main.AccessLimitCreateMenu.PerformClick())
            Assert.Equal({Res.COMMON_INPUTERROR_SELECTACCESSLIMIT, Res.MESSAGE_CONFIRM_CLOSEWITHOUTSAVE, Res.COMMON_INPUTERROR_PASSWORD_NOTSAME, Res.MESSAGE_SAVEACCESSLIMITFILE, Res.MESSAGE_CONFIRM_DELETESELECTEDDATA, Res.MESSAGE_CONFIRM_CLOSEWITHOUTSAVE}, driver.Messages)
        End Using
        Dim saved As List(Of Bean) = New CDeviceListManager(MainModule.MyApp.AppContext, MainModule.MyApp.ManifestList).LoadFromWithCrypto(file, "f")
        Assert.Equal({"Front desk", "Lobby"}, saved.Select(Function(b) b.GetValueAsString("RegistrationName")))
        ' Every saved device gets the limit flag and the edit password "e", including the device
        ' added in the list.
        Assert.All(saved, Sub(b) Assert.True(b.GetValueAsBoolean("IsAccessLimitEnable") AndAlso b.GetValueAsString("AccessLimitPassword") = "e"))
        ' Only the pre-registered device keeps its unchecked function, and the new device has an
        ' empty target list.
        Assert.Equal({RESTRICTED, ""}, saved.Select(Function(b) b.GetValueAsString("AccessLimitTargetList")))
        Assert.Equal("adm", saved(1).GetValueAsString("AdministratorPassword"))
    End Sub

    <Fact>
    Public Sub OpenNeedsBothPasswordsThenEditsAndRemoves()
        ' The file password is "f" and the edit password is "e". The first two attempts each get
        ' one of them wrong, and each must fail with MESSAGE_WARNING_READFILEFAILS before the
        ' third succeeds.
        Dim file As String = LimitedFile()
        Using driver As New FormDriver()
            driver.ThenFile(file).Then(Of FInputCryptoKeyAndEditPassword)(Sub(f) Fill(f, "txtPassword", "f", "txtEditPassword", "x")) _
                .ThenFile(file).Then(Of FInputCryptoKeyAndEditPassword)(Sub(f) Fill(f, "txtPassword", "x", "txtEditPassword", "e")) _
                .ThenFile(file).Then(Of FInputCryptoKeyAndEditPassword)(Sub(f) Fill(f, "txtPassword", "f", "txtEditPassword", "e")) _
                .Then(Of AccessControlFileList)(Sub(f)
                                                    f.DeviceDataGridView.Rows(0).Selected = True
                                                    ' Opens the FEditAccessLimit step queued after this
                                                    ' one. That step checks the restricted function, so
                                                    ' the row's first state cell turns to allowed.
                                                    f.btnEdit_AcsD.PerformClick()
                                                    Assert.Equal(Res.ACCESSLIMIT_ALLOW, f.DeviceDataGridView.Rows(0).Cells(1).Value)
                                                    f.DeviceDataGridView.Rows(0).Selected = True
                                                    f.btnRemove_Acs.PerformClick()
                                                    Assert.Equal(0, f.DeviceDataGridView.Rows.Count)
                                                    ' The expected messages end with the delete
                                                    ' confirmation, so closing after these changes
                                                    ' raises no further message here.
                                                    f.btnClose_Acs.PerformClick()
                                                End Sub) _
                .Then(Of FEditAccessLimit)(Sub(f)
                                               ' Item 0 loads unchecked because the file lists
                                               ' RESTRICTED for this device.
                                               Assert.Equal(CheckState.Unchecked, f.AccessLimitCheckedListBox.GetItemCheckState(0))
                                               f.AccessLimitCheckedListBox.SetItemChecked(0, True)
                                               f.btnOK.PerformClick()
                                           End Sub)
            RunMain(driver, Sub(main)
                                ' Each click consumes one file path and one password step from the
                                ' queue, in order.
                                For i As Integer = 1 To 3
                                    main.AccessLimitOpenMenu.PerformClick()
                                Next
                            End Sub)
            Assert.Equal({Res.MESSAGE_WARNING_READFILEFAILS, Res.MESSAGE_WARNING_READFILEFAILS, Res.MESSAGE_CONFIRM_DELETESELECTEDDATA}, driver.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ImportKeepsTheLimitWhenNotLiftedSoTheFunctionAndThePasswordAreLocked()
        Dim file As String = LimitedFile()
        ' The answer No to IMPORT_CONFIRM_ACCESSLIMIT keeps the device's access limit on import,
        ' which the rest of the test relies on.
        Using driver As New FormDriver() With {.Answer = DialogResult.No}
            driver.ThenFile(file).Then(Of FInputDecryptPassword)(Sub(f) Fill(f, "txtPassword", "f")) _
                .Then(Of ImportDeviceWizard)(Sub(f)
                                                 ' The wizard hosts its current page as the first
                                                 ' control of WizardPanel, so the device choice is
                                                 ' made on that page.
                                                 Dim choose = DirectCast(f.WizardPanel.Controls(0), ImportDeviceWizardPanel1)
                                                 choose.DeviceDataGridView.Rows(0).Selected = True
                                                 choose.btnSelect.PerformClick()
                                                 f.btnNext.PerformClick()
                                             End Sub) _
                .Then(Of ImportDeviceWizard)(Sub(f) f.btnNext.PerformClick(),
                                             Function(f) f.btnNext.Enabled AndAlso TypeOf f.WizardPanel.Controls(0) Is ImportDeviceWizardPanel2)
            RunMain(driver, Sub(main)
                                main.FileDeviceImportMenu.PerformClick()
                                Dim launcher As LauncherView = main.MdiChildren.OfType(Of LauncherView)().Single()
                                launcher.DeviceDataGridView.Rows(0).Selected = True
                                ' Finds the toolbar button by the full id of the action in its
                                ' Tag. Its plugin and extension part matches RESTRICTED.
                                Dim show As ToolStripButton = launcher.MainToolStrip.Items.OfType(Of ToolStripButton)().First(Function(b) DirectCast(b.Tag, CAction).GetFullId() = "sample.functions.show")
                                Assert.False(show.Enabled)
                            End Sub)
            Assert.Equal({Res.IMPORT_CONFIRM_ACCESSLIMIT, Res.IMPORT_MESSAGE_SUCCESS}, driver.Messages)
        End Using
        ' The import must leave exactly one device in the app's list.
        Dim imported As Bean = MainModule.MyApp.DeviceList.Single()
        Assert.True(imported.GetValueAsBoolean("IsAccessLimitEnable"))
        Using panel As New FEditInfoPanel1()
            ' With the limit still on, the admin password settings of the info panel are locked as
            ' well.
            panel.SetTargetData(imported)
            Assert.False(panel.pnlAdminPasswordSetting.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConverterAddsEachIdOnceAndRemovesOnlyListedOnes()
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        device.SetValue("AccessLimitTargetList", "a;b")
        ' "b" is already present, so only "c" is appended: "a;b" plus {"b","c"} gives a, b and c.
        ' The order is not asserted, so the values are sorted before comparing.
        CAccessLimitConverter.AppendAccessId(device, New StringCollection From {"b", "c"})
        Assert.Equal({"a", "b", "c"}, device.GetValueAsString("AccessLimitTargetList").Split(";"c).OrderBy(Function(s) s))
        ' "a" and "c" are removed and the absent "x" is ignored, which leaves exactly "b".
        CAccessLimitConverter.RemoveAccessId(device, New StringCollection From {"a", "c", "x"})
        Assert.Equal("b", device.GetValueAsString("AccessLimitTargetList"))
    End Sub

    <Fact>
    Public Sub HasAuthorityIsRefusedOnlyForTheRestrictedActionOfALimitedDevice()
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        device.SetValue("AccessLimitTargetList", RESTRICTED)
        Dim show As New CAction With {.pluginid = "sample", .extensionid = "functions", .id = "show"}
        ' A listed target is not enforced until IsAccessLimitEnable is set, so the action is still
        ' allowed here.
        Assert.True(show.HasAuthority(device))
        device.SetValue("IsAccessLimitEnable", True)
        Assert.False(show.HasAuthority(device))
        ' Same plugin but a different extension, so "sample.external" does not match the listed
        ' target and stays allowed.
        Assert.True(New CAction With {.pluginid = "sample", .extensionid = "external", .id = "open"}.HasAuthority(device))
    End Sub

    <Fact>
    Public Sub SavePasswordsMustMatchAndTheEditPasswordIsRequired()
        ' The driver is created first so that it records the form's messages even though the form
        ' is shown directly, without going through RunMain.
        Using driver As New FormDriver(), form As New FInputCryptoKeyWithConfirm()
            form.Show()
            ' Passwords are compared case-sensitively, so "f" and "F" give PASSWORD_NOTSAME. Text
            ' already filled stays in the boxes for the next Fill.
            Fill(form, "txtPassword", "f", "txtPasswordConfirm", "F")
            ' The file passwords now match, but the edit password is still empty, which gives
            ' COMMON_INPUTERROR_REQUIRED.
            Fill(form, "txtPasswordConfirm", "f")
            Fill(form, "txtEditPassword", "e", "txtEditPasswordConfirm", "E")
            Assert.Equal(DialogResult.None, form.DialogResult)
            ' An empty file password with an empty confirmation is accepted, while the edit
            ' password "e" is required and now confirmed, so the form closes with OK.
            Fill(form, "txtPassword", "", "txtPasswordConfirm", "", "txtEditPasswordConfirm", "e")
            Assert.Equal(DialogResult.OK, form.DialogResult)
            Assert.Equal({Res.COMMON_INPUTERROR_PASSWORD_NOTSAME, Res.COMMON_INPUTERROR_REQUIRED, Res.COMMON_INPUTERROR_PASSWORD_NOTSAME}, driver.Messages)
        End Using
    End Sub
End Class
