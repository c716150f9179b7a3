Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.AppOptionUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.AppOptionUI.AutoProtect
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.Export
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.Import
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Version
Imports Res = DRADEVIO.bt.psda.Core.DeviceManager.My.Resources.Resources

''' <summary>
''' Tools ▸ Options, the password lock, File ▸ Device ▸ Export and Import, LDAP, About and help,
''' each opened from the main window's menus as the user does.
''' </summary>
<Collection("App")>
Public Class OptionsTests
    Inherits ProgramTest
    Implements IClassFixture(Of StandInDevicesFixture)

    ''' <summary>Selects an options page and returns it.</summary>
    Private Shared Function Page(Of T As Control)(ByVal dialog As GeneralOptionDialog, ByVal index As Integer) As T
        ' Selecting the node makes the dialog show that page in Panel2; the cast throws if the
        ' index leads to a page of another type.
        dialog.SettingTargetTree.SelectedNode = dialog.SettingTargetTree.Nodes(index)
        Return DirectCast(dialog.SplitContainer1.Panel2.Controls(0), T)
    End Function

    <Fact>
    Public Sub GeneralPageSetsTheTrayAndTheOnlineCheck()
        Using driver As New FormDriver()
            driver.Then(Of GeneralOptionDialog)(Sub(f)
                                                    ' The lock page, seen with no password set, is passed by.
                                                    Page(Of GeneralOptionDialogPanel2)(f, 1)
                                                    ' Coming back to page 0 after visiting page 1 checks
                                                    ' that the general page keeps working after a page
                                                    ' switch.
                                                    Dim general = Page(Of GeneralOptionDialogPanel1)(f, 0)
                                                    general.ShowOnlyTaskTrayCheckBox.Checked = True
                                                    general.UpdateDeviceListCheckBox.Checked = False
                                                    f.btnOK.PerformClick()
                                                End Sub)
            RunMain(driver, Sub(main) main.GeneralOptionMenu.PerformClick())
        End Using
        ' The tray box is saved as MinimizeToTaskTray in the app context, but the device-list
        ' check goes to the registry key onlinecheck, value docheck, as the string "False".
        Assert.True(MainModule.MyApp.AppContext.GetValueAsBoolean("MinimizeToTaskTray"))
        Assert.Equal("False", CStr(New CRegistry("onlinecheck").GetValue("docheck")))
    End Sub

    <Fact>
    Public Sub PasswordLockIsTurnedOnChangedAndOffWithItsChecks()
        Using driver As New FormDriver()
            driver.Then(Of GeneralOptionDialog)(Sub(f)
                                                    ' Checking the lock box, then the change-password
                                                    ' and change-timeout buttons, each opens a modal
                                                    ' dialog; the queued steps below answer them in that
                                                    ' same order.
                                                    Dim lock = Page(Of GeneralOptionDialogPanel2)(f, 1)
                                                    lock.chkPasswordLock_Acs.Checked = True
                                                    lock.bnChangePassword.PerformClick()
                                                    lock.btnChangeTimeout.PerformClick()
                                                    f.btnOK.PerformClick()
                                                End Sub) _
                .Then(Of FAutoProtectSetting)(Sub(f)
                                                  ' A three-letter password is refused with the
                                                  ' four-letter message; "abcd" is then accepted.
                                                  f.txtPassword.Text = "abc"
                                                  f.txtPasswordRetype.Text = "abc"
                                                  f.btnOK.PerformClick()
                                                  f.txtPassword.Text = "abcd"
                                                  f.txtPasswordRetype.Text = "abcd"
                                                  f.btnOK.PerformClick()
                                              End Sub) _
                .Then(Of FChangePassword)(Sub(f)
                                              ' A wrong current password gives the
                                              ' current-password error, and a retype that differs
                                              ' from the new password gives the not-same error;
                                              ' only the last click succeeds.
                                              f.txtOldPassword.Text = "abce"
                                              f.btnOK.PerformClick()
                                              f.txtOldPassword.Text = "abcd"
                                              f.txtNewPassword.Text = "wxyz"
                                              f.txtRetypePassword.Text = "wxyy"
                                              f.btnOK.PerformClick()
                                              f.txtRetypePassword.Text = "wxyz"
                                              f.btnOK.PerformClick()
                                          End Sub) _
                .Then(Of FChangeTimeout)(Sub(f)
                                             ' The current password is now "wxyz"; timeout index 0
                                             ' is expected to be stored as one minute.
                                             f.txtOldPassword.Text = "wxyz"
                                             f.cmbTimeOut.SelectedIndex = 0
                                             f.btnOK.PerformClick()
                                         End Sub)
            RunMain(driver, Sub(main) main.GeneralOptionMenu.PerformClick())
            ' Exactly these three messages show that every valid step went through silently.
            Assert.Equal({Res.COMMON_INPUTERROR_PASSWORD_LETTER4, Res.COMMON_INPUTERROR_CURRENTPASSWORD, Res.COMMON_INPUTERROR_NEWPASSWORD_NOTSAME}, driver.Messages)
        End Using
        ' A new CProtectSetting reads what was saved, so the asserts check stored values rather
        ' than the dialog's.
        Dim saved As New AppOption.AutoProtect.CProtectSetting()
        Assert.True(saved.UseProtect)
        Assert.True(saved.checkPassword("wxyz"))
        Assert.Equal(1, saved.TimeoutMinutes)

        ' The next start asks for the password and takes only the right one; off asks for it again.
        MainModule.MyApp.ReloadAutoProtectSetting()
        Using driver As New FormDriver()
            ' With the lock on, the password prompt comes before the main window; the old password
            ' "abcd" is refused with the label shown on the form, not a message box, which keeps
            ' the message list empty.
            driver.Then(Of FProtect)(Sub(f)
                                         f.txtPassword.Text = "abcd"
                                         f.btnOK.PerformClick()
                                         Assert.True(f.lblMessage.Visible)
                                         f.txtPassword.Text = "wxyz"
                                         f.btnOK.PerformClick()
                                     End Sub) _
                .Then(Of GeneralOptionDialog)(Sub(f)
                                                    Dim lock = Page(Of GeneralOptionDialogPanel2)(f, 1)
                                                    ' Unchecking the lock is expected to turn UseProtect
                                                    ' off at once, before OK is clicked; the password
                                                    ' prompt queued next answers the request to turn it
                                                    ' off.
                                                    lock.chkPasswordLock_Acs.Checked = False
                                                    Assert.False(MainModule.MyApp.AutoProtectSetting.UseProtect)
                                                    f.btnOK.PerformClick()
                                                End Sub) _
                .Then(Of FProtect)(Sub(f)
                                       f.txtPassword.Text = "wxyz"
                                       f.btnOK.PerformClick()
                                   End Sub)
            RunMain(driver, Sub(main) main.GeneralOptionMenu.PerformClick())
            Assert.Empty(driver.Messages)
        End Using
        Assert.False(MainModule.MyApp.AutoProtectSetting.UseProtect)
    End Sub

    <Fact>
    Public Sub DisplayPageNeedsOneColumnAndCancelRestores()
        ' The column list is read before the test so the expected result can be built from its
        ' keys.
        Dim columns As String = MainModule.MyApp.AppContext.GetValueAsString("DeviceViewColNameList")
        Using driver As New FormDriver()
            driver.Then(Of GeneralOptionDialog)(Sub(f)
                                                    Dim display = Page(Of GeneralOptionDialogPanel3)(f, 2)
                                                    ' The stand-in plugin's device item is offered as a column.
                                                    Assert.Contains("Sample note", display.DeviceViewOptionCheckListBox.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                                                    ' With every column unchecked, OK gives the
                                                    ' at-least-one message and the dialog stays open, so
                                                    ' the same page can be changed and OK clicked again.
                                                    For i As Integer = 0 To display.DeviceViewOptionCheckListBox.Items.Count - 1
                                                        display.DeviceViewOptionCheckListBox.SetItemChecked(i, False)
                                                    Next
                                                    f.btnOK.PerformClick()
                                                    ' Only item 1 stays checked, so the saved list
                                                    ' becomes the second stored key alone; for a stored
                                                    ' "A;B;C" it would be "B".
                                                    display.DeviceViewOptionCheckListBox.SetItemChecked(1, True)
                                                    f.btnOK.PerformClick()
                                                End Sub) _
                .Then(Of GeneralOptionDialog)(Sub(f)
                                                  ' The second opening changes the general page and
                                                  ' switches pages, then cancels; afterwards the
                                                  ' reloaded settings must still show the tray option
                                                  ' off and the registry value back at "True".
                                                  Dim general = Page(Of GeneralOptionDialogPanel1)(f, 0)
                                                  general.ShowOnlyTaskTrayCheckBox.Checked = True
                                                  general.UpdateDeviceListCheckBox.Checked = False
                                                  Page(Of GeneralOptionDialogPanel3)(f, 2)
                                                  f.btnCancel.PerformClick()
                                              End Sub)
            RunMain(driver, Sub(main)
                                ' Each click opens the options dialog once, and each queued step
                                ' handles one of the two openings in turn.
                                main.GeneralOptionMenu.PerformClick()
                                main.GeneralOptionMenu.PerformClick()
                            End Sub)
            Assert.Equal({Res.COMMON_INPUTERROR_SELECT_ATLEASTONE}, driver.Messages)
        End Using
        Assert.Equal(columns.Split(";"c)(1), MainModule.MyApp.AppContext.GetValueAsString("DeviceViewColNameList"))
        MainModule.MyApp.InitMyApplication()
        Assert.False(MainModule.MyApp.AppContext.GetValueAsBoolean("MinimizeToTaskTray"))
        ' The online check, written to the registry on the page switch, is put back too.
        Assert.Equal("True", CStr(New CRegistry("onlinecheck").GetValue("docheck")))
    End Sub

    <Fact>
    Public Sub DisplayPageMovesColumnsPastAStoredKeyItDoesNotList()
        Dim columns As String = MainModule.MyApp.AppContext.GetValueAsString("DeviceViewColNameList")
        Using driver As New FormDriver()
            driver.Then(Of GeneralOptionDialog)(Sub(f)
                                                    Dim display = Page(Of GeneralOptionDialogPanel3)(f, 2)
                                                    ' Moving item 1 up swaps the first two listed
                                                    ' columns.
                                                    display.DeviceViewOptionCheckListBox.SelectedIndex = 1
                                                    display.btnUp.PerformClick()
                                                    f.btnOK.PerformClick()
                                                End Sub)
            RunMain(driver, Sub(main)
                                ' The stored order holds a column that no longer exists.
                                MainModule.MyApp.AppContext.SetValue("DeviceViewColNameListAll", "Gone;" & columns)
                                main.GeneralOptionMenu.PerformClick()
                            End Sub)
        End Using
        Dim keys As String() = columns.Split(";"c)
        ' For columns "A;B;C" the stored order "Gone;A;B;C" becomes "B;A;C": the first two keys
        ' swap and the unknown key is dropped.
        Assert.Equal(String.Join(";", {keys(1), keys(0)}.Concat(keys.Skip(2))), MainModule.MyApp.AppContext.GetValueAsString("DeviceViewColNameListAll"))
    End Sub

    ''' <summary>
    ''' Returns a step that types the given password into the import password prompt and confirms
    ''' it, so the queue can reuse it for each import.
    ''' </summary>
    Private Shared Function Decrypt(ByVal password As String) As Action(Of FInputDecryptPassword)
        Return Sub(f)
                   f.txtPassword.Text = password
                   f.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>Selects the first device of the import wizard's first page.</summary>
    Private Shared Sub ChooseFirst(ByVal wizard As ImportDeviceWizard)
        ' The first wizard page is the device choice; selecting row 0 and clicking Select marks it
        ' for import.
        Dim choose = DirectCast(wizard.WizardPanel.Controls(0), ImportDeviceWizardPanel1)
        choose.DeviceDataGridView.Rows(0).Selected = True
        choose.btnSelect.PerformClick()
    End Sub

    <Fact>
    Public Sub ExportedDevicesComeBackOnlyWithThePasswordAndOnlyIfNew()
        Dim file As String = Path.Combine(m_Folder, "list.psa")
        Dim device As Bean = MainModule.MyApp.GetNewDevice()
        device.SetValue("HostAddress", "127.0.0.2")
        device.SetValue("MacAddress", "02:11:22:33:44:0A")
        device.SetValue("RegistrationName", "Front desk")
        ' The list holds only this device, so the export has exactly one row to choose.
        MainModule.MyApp.DeviceList = New List(Of Bean) From {device}
        Using driver As New FormDriver()
            ' Each export or import click raises a file prompt first, and each ThenFile supplies
            ' this file's path for it.
            driver.ThenFile(file) _
                .Then(Of ExportDeviceWizard)(Sub(f)
                                                 Dim choose = DirectCast(f.WizardPanel.Controls(0), ExportDeviceWizardPanel1)
                                                 choose.DeviceDataGridView.Rows(0).Selected = True
                                                 choose.btnSelect.PerformClick()
                                                 f.btnNext.PerformClick()
                                                 Dim secret = DirectCast(f.WizardPanel.Controls(0), ExportDeviceWizardPanel2)
                                                 secret.txtPassword.Text = "secret"
                                                 ' A confirmation that differs only in case is
                                                 ' refused with the not-same message; the matching
                                                 ' one then completes the export.
                                                 secret.txtPasswordConfirm.Text = "secreT"
                                                 f.btnNext.PerformClick()
                                                 secret.txtPasswordConfirm.Text = "secret"
                                                 f.btnNext.PerformClick()
                                             End Sub) _
                .ThenFile(file).Then(Decrypt("wrong")) _
                .ThenFile(file).Then(Decrypt("secret")) _
                .Then(Of ImportDeviceWizard)(Sub(f)
                                                 ChooseFirst(f)
                                                 ' The chosen device is still in the list, so it is
                                                 ' not new and Next stays disabled; the wizard is
                                                 ' cancelled.
                                                 Assert.False(f.btnNext.Enabled)
                                                 f.btnCancel.PerformClick()
                                             End Sub) _
                .ThenFile(file).Then(Decrypt("secret")) _
                .Then(Of ImportDeviceWizard)(Sub(f)
                                                 ChooseFirst(f)
                                                 f.btnNext.PerformClick()
                                             End Sub) _
                .Then(Of ImportDeviceWizard)(Sub(f) f.btnNext.PerformClick(),
                                             Function(f) f.btnNext.Enabled AndAlso TypeOf f.WizardPanel.Controls(0) Is ImportDeviceWizardPanel2)
            RunMain(driver, Sub(main)
                                main.FileDeviceExportMenu.PerformClick()
                                main.FileDeviceImportMenu.PerformClick()
                                main.FileDeviceImportMenu.PerformClick()
                                ' The list is emptied before the last import, so the exported
                                ' device counts as new.
                                MainModule.MyApp.DeviceList = New List(Of Bean)
                                main.FileDeviceImportMenu.PerformClick()
                            End Sub)
            Assert.Equal({Res.COMMON_INPUTERROR_PASSWORD_NOTSAME, Res.EXPORT_MESSAGE_COMPLETE, Res.IMPORT_MESSAGE_FAILS, Res.IMPORT_MESSAGE_SUCCESS}, driver.Messages)
        End Using
        Dim imported As Bean = MainModule.MyApp.DeviceList.Single()
        Assert.Equal("Front desk", imported.GetValueAsString("RegistrationName"))
        ' The imported device gets a key of its own instead of the exported one.
        Assert.NotEqual(device.GetValueAsString("Key"), imported.GetValueAsString("Key"))
    End Sub

    <Fact>
    Public Sub LdapAboutAndHelpOpenFromTheMenus()
        ' What CCommonUI.DoShowHelp hands to Help.ShowHelp: the program's help file and a topic.
        Dim helpOf As Action(Of Form, HelpProvider) = Sub(form, help)
                                                          ' The help path is compared with the platform's
                                                          ' separator, since the stored path may use
                                                          ' backslashes.
                                                          Assert.Equal(Path.Combine(Application.StartupPath, "Help", "DeviceManager.chm"), help.HelpNamespace.Replace("\", Path.DirectorySeparatorChar))
                                                          ' A non-empty keyword shows that a help topic is set
                                                          ' for the form.
                                                          Assert.NotEmpty(help.GetHelpKeyword(form))
                                                      End Sub
        Using driver As New FormDriver()
            ' The LDAP server dialog is only opened and closed; its contents are not checked.
            driver.Then(Of DRADEVIO.bt.psda.Core.Library.LdapSettingV4.UI.ServerListDialog)(Sub(f) f.Close()) _
                .Then(Of VersionInfomation)(Sub(f)
                                                Assert.StartsWith("Version ", f.LabelVersion.Text)
                                                f.btnPluginVersion.PerformClick()
                                                f.Close()
                                            End Sub) _
                .Then(Of PluginVersion)(Sub(f)
                                            ' The plugin list must hold the sample plugin's name
                                            ' in its first column before its help settings are
                                            ' checked.
                                            Assert.Contains("Sample plug-in", f.VersionDataGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                            helpOf(f, f.HelpProvider1)
                                            f.btnOK.PerformClick()
                                        End Sub) _
                .Then(Of FHostAddressSetting)(Sub(f)
                                                  helpOf(f, f.HelpProvider1)
                                                  f.Close()
                                              End Sub)
            RunMain(driver, Sub(main)
                                helpOf(main, main.HelpProvider1)
                                main.LdapServerSettingMenu.PerformClick()
                                main.AboutToolStripMenuItem.PerformClick()
                                ' The host address dialog is opened directly inside the main
                                ' window's run, so its queued step can check its help settings.
                                Using add As New FHostAddressSetting()
                                    add.ShowDialog()
                                End Using
                            End Sub)
            ' No form here may raise a message.
            Assert.Empty(driver.Messages)
        End Using
        ' About and the splash show the program's copyright line (in a test the entry assembly is the runner).
        Assert.Contains("SYVOZA JALNEVO", New ApplicationServices.AssemblyInfo(GetType(CMyApp).Assembly).Copyright)
    End Sub
End Class
