' Main MDI window of the device manager: it hosts the device launcher and other child windows,
' builds menus from plugin manifests, starts plugin operators, and controls closing, tray hiding,
' auto-protect locking and refusal of OS shutdown. Several dialogs are opened only after each
' LauncherView child has had AbortOnlineCheck called, and updateMainPanel or RefleshDeviceList
' refreshes that launcher afterwards. Load builds the plugin menus, creates the device lock
' manager and opens the launcher; Shown then runs the first-launch or protect dialog before
' starting the timeout watcher. Operators started from OnLaunch go into MyApp.RunningOperationList
' and, when they control shutdown, into m_ShutdownControlList, which WndProc reads to refuse
' suspend and end-session requests. FormClosing checks running operators and asks the user before
' disposing them, then saves the window geometry into MyApp.AppContext for the next Load.
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.Library.LdapSettingV4.UI

Imports DRADEVIO.bt.psda.Core.PluginAppInterface
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent

Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass


Imports DRADEVIO.bt.psda.Core.DataContainer
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.Define
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.UIEvent
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility

Namespace UI.MDIMain
Partial Public Class MDIMainForm

    Public Sub New()
        InitializeComponent()
        ' Application_ThreadException compares these entries in order with the topmost stack
        ' frames of an ArgumentException, one entry per frame. FromHbitmap is added twice because
        ' two consecutive frames must both read FromHbitmap. The list must be filled before Load
        ' registers that handler.
        _ignoreStackTrace.Add("System.Drawing.Image.FromHbitmap")
        _ignoreStackTrace.Add("System.Drawing.Image.FromHbitmap")
        _ignoreStackTrace.Add("System.Drawing.Icon.ToBitmap")
        _ignoreStackTrace.Add("System.Windows.Forms.MdiControlStrip.GetTargetWindowIcon")
        _ignoreStackTrace.Add("System.Windows.Forms.MdiControlStrip..ctor")
        _ignoreStackTrace.Add("System.Windows.Forms.Form.UpdateMdiControlStrip")
    End Sub

    ''' <summary>
    ''' Parameterless delegate that onPluginOperatorExit passes to BeginInvoke to reach
    ''' callLauncherUpdateEnableButton.
    ''' </summary>
    Private Delegate Sub simpleDelegate()

#Region "MenuStrip events"
#Region "Main Menu strip"

#Region "File Menu"

#Region "Device"

    Private Sub FileDeviceMenu_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileDeviceMenu.DropDownOpened
        ' Export is enabled when at least one device is not managed by a local file. Example:
        ' three devices, two with IsLocalFileManagement true and one with it false, give a count
        ' of 1, so the menu is enabled.
        Dim ExportableCount As Integer
        ExportableCount = 0
        'エクスポート対象となる機器の台数を調べる
        ' 機器情報ファイルの操作必要なし
        For Each d As Bean In MyApp.DeviceList
            If d.GetValueAsBoolean("IsLocalFileManagement") = False Then
                ExportableCount += 1
            End If
        Next

        If ExportableCount = 0 Then
            FileDeviceExportMenu.Enabled = False
        Else
            FileDeviceExportMenu.Enabled = True
        End If
    End Sub

    '
    ' 機器一覧のカスタムエクスポート機能
    ' 
    Private Sub FileDeviceExportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDeviceExportMenu.Click
        Dim ew As New DeviceRegist.Export.CExportWizard

        ' The wizard runs to completion before the launcher is refreshed, so the device list
        ' reflects anything the wizard changed.
        ew.Execute()
        updateMainPanel()
    End Sub

    Private Sub FileDeviceImportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDeviceImportMenu.Click
        Dim importWizard As New DeviceRegist.Import.CImportWizard
        Try
            Dim launchView As Launcher.LauncherView
            launchView = Nothing
            ' Every LauncherView child stops its online check before the import wizard runs, so no
            ' check overlaps the import.
            For Each form As Form In MdiChildren
                If TypeOf form Is Launcher.LauncherView Then
                    launchView = CType(form, Launcher.LauncherView)
                    launchView.AbortOnlineCheck()
                End If
            Next

            importWizard.Execute(Me)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            ' Runs in Finally, so the launcher is refreshed even when the wizard throws and the
            ' error has been shown.
            updateMainPanel()
        End Try

    End Sub

    ' プラグインが追加した旧バージョンインポートメニューのクリック処理
    Private Sub ImportHook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The item's Tag must hold the CExtension; these items come from updateImportHookPanel,
        ' which wires this handler.
        Dim action As CExtension = CType(CType(sender, ToolStripMenuItem).Tag, CExtension)
        Dim importWizard As New DeviceRegist.ImportFromPlugin.CImportWizard
        Try
            Dim launchView As Launcher.LauncherView
            ' The inner Try shows the error, and the outer Finally still refreshes the launcher
            ' afterwards.
            Try
                launchView = Nothing
                For Each form As Form In MdiChildren
                    If TypeOf form Is Launcher.LauncherView Then
                        launchView = CType(form, Launcher.LauncherView)
                        launchView.AbortOnlineCheck()
                    End If
                Next

                importWizard.Execute(Me, action)
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try
        Finally
            updateMainPanel()
        End Try
    End Sub

    ' 旧バージョンインポートメニューにプラグインのインポートフックを追加
    Private Sub updateImportHookPanel()
        Dim index As Integer = 0
        Dim menuItem As ToolStripMenuItem
        ' Scans every extension of every plugin manifest. index keeps counting across manifests,
        ' so each matching item gets its own accelerator index in the order found.
        For Each manifest As CPluginManifest In MyApp.ManifestList
            For Each extension As CExtension In manifest.ExtensionList
                If "devicelistimporthook".Equals(extension.point) Then
                    menuItem = Launcher.CUIUtility.CreateMenuItem(extension, index)
                    index += 1
                    AddHandler menuItem.Click, AddressOf ImportHook_Click
                    FileDeviceImportOldVersion.DropDownItems.Add(menuItem)
                End If
            Next
        Next

        ' After the scan, the old-version import menu stays enabled only if its drop-down holds at
        ' least one item.
        If FileDeviceImportOldVersion.DropDownItems.Count = 0 Then
            FileDeviceImportOldVersion.Enabled = False
        Else
            FileDeviceImportOldVersion.Enabled = True
        End If
    End Sub
#End Region

#Region "Exit"
    ' アプリケーションの終了の処理
    '   終了時の処理は FormClosing で行う
    Private Sub FileExitMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileExitMenu.Click
        Close()
    End Sub
#End Region

#End Region

#Region "Tools Menu"

    Private Sub LdapServerSettingMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LdapServerSettingMenu.Click
        Dim frm As New ServerListDialog
        Dim ret As DialogResult = frm.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
        End If

    End Sub

    Private Sub ShowAccessLogMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAccessLogMenu.Click
        showAccessHistory()
    End Sub

#Region "Options"

    Private Sub initOptionSettingActionMenu()
        Dim index As Integer
        ' Each action from MyApp.OptionSettingActionList becomes one Options menu item, indexed in
        ' list order from 0.
        Dim actionList As List(Of CAction) = MyApp.OptionSettingActionList
        index = 0
        For Each action As CAction In actionList
            addToOptionSettingMenu(action, index)
            index += 1
        Next
    End Sub

    Private Sub addToOptionSettingMenu(ByVal action As CAction, ByVal accIndex As Integer)
        ' A Nothing entry is skipped, but the caller still advances the index, so the next item
        ' keeps its position number.
        If action Is Nothing Then
            Return
        End If

        Dim iconPath As String
        Dim menuItem As ToolStripMenuItem
        Dim rangeUtility As New CMfpRangeUtility(action)
        ' The icon path is the plugin folder concatenated directly with the action's icon value,
        ' with no separator added here.
        iconPath = action.PluginFolder & action.icon
        menuItem = Launcher.CUIUtility.CreateMenuItem(action, iconPath, accIndex)
        ' The Tag is read back by OptionSettingAction_Click to find which action was clicked.
        menuItem.Tag = action
        AddHandler menuItem.Click, AddressOf OptionSettingAction_Click
        OptionsToolStripMenuItem.DropDownItems.Add(menuItem)
    End Sub

    Private Sub OptionSettingAction_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim action As CAction = CType(CType(sender, ToolStripItem).Tag, CAction)
        Dim deviceList As List(Of Bean)
        ' The plugin factory is looked up by the action's plugin id; the code assumes it is found.
        Dim factory As CPluginFactory = MyApp.GetPluginFactory(action.pluginid)
        deviceList = MyApp.DeviceList
        Dim selectList As New Specialized.StringCollection
        Dim openApiVersionList As String
        Dim optionAction As IAction
        Dim targetList As List(Of Bean)

        ' Each device is tested on its own by wrapping it in a one-element list for IsTarget. Keys
        ' of matching devices form selectList, while the full device list is still passed to the
        ' factory.
        For Each device As Bean In deviceList
            targetList = New List(Of Bean)
            targetList.Add(device)
            openApiVersionList = device.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")
            If action.IsTarget(targetList) Then
                selectList.Add(device.GetValueAsString("Key"))
            End If
        Next

        ' A Nothing result means the factory offers no action for this selection, and nothing
        ' further happens.
        optionAction = factory.GetOptionSettingAction(action.extensionid, action.id, deviceList, selectList)
        If optionAction Is Nothing Then
            Return
        End If

        If optionAction.Execute(Me) = False Then
            Return
        End If
    End Sub

#End Region

#Region "Device"

    Private Sub RegistDeviceMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistDeviceMenu.Click
        '機器登録画面の表示
        showRegistDevice()
    End Sub


    Private Sub RegistGroupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistGroupMenu.Click
        Dim d As New DeviceRegist.DeviceGroup.RegistGroupListForm
        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub NetworkSetupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkSetupMenu.Click
        showNetworkSetup()
    End Sub

    Private Sub ShowLockTableMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLockTableMenu.Click

        ' A new lock-table view is created on every click; unlike the launcher, no existing
        ' instance is reused.
        Dim view As New ForDebug.EditLockView
        view.MdiParent = Me
        view.WindowState = FormWindowState.Normal
        view.Show()
    End Sub

#End Region

#End Region

#Region "Windows Menu"

    Private Sub ViewMenu_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenu.DropDownOpening
        ' The View menu's launcher item mirrors the toolbar button, which MdiChildActivate
        ' disables while the launcher is the active child.
        ShowMainPanelMenu.Enabled = ShowDeviceListToolStripButton.Enabled
    End Sub

    Private Sub ShowMainPanelMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMainPanelMenu.Click
        showLauncher()
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)

    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub


    Private Sub TileCascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileCascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

#End Region

#Region "Help Menu"

    Private Sub HelpDeviceManagerMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpDeviceManagerMenu.Click
        ' F1 text is appended to this item's caption by updateHelpMenuAccKey during Load.
        CCommonUI.DoShowHelp(Me, HelpProvider1)
    End Sub


#Region "ExtentionHook"
    Private Sub initHelp()
        Dim help As ToolStripMenuItem
        ' Each help manifest becomes a Help submenu item, indexed in list order from 0.
        Dim helpList = MyApp.HelpManifestList

        Dim index = 0
        For Each i As CHelp In helpList
            help = Launcher.CUIUtility.CreateMenuItem(i, index)
            AddHandler help.Click, AddressOf ExtensionHelp_Click
            HelpHelpMenu.DropDownItems.Add(help)
            index += 1
        Next
    End Sub

    ' ヘルプ表示プロセス
    Private Sub ExtensionHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The clicked item's Tag is converted to a file path; a missing file only triggers a
        ' warning.
        Dim helpFileName As String = Convert.ToString(CType(sender, ToolStripMenuItem).Tag)

        If (IO.File.Exists(helpFileName) = False) Then
            MessageBox.Show(My.Resources.MESSAGE_WARNING_CANTFIND_HELP, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' ヘルプの表示
        Help.ShowHelp(Me, helpFileName)
    End Sub
#End Region

    ' バージョンダイアログの呼び出し
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Any exception raised while creating or showing the version dialog is swallowed.
        Try
            Dim view As New Version.VersionInfomation
            view.ShowDialog(Me)

        Catch ex As Exception

        End Try

    End Sub

#End Region
#End Region

    ' NotifyIcon上のマウスクリック
    '   左クリック
    '     FormをWindowStateをNormalにする
    '     Formを表示し、
    '     NotifyIcon.Visiiblityをfalseにする
    '   右クリック
    '    ContextMenuStrip1 を表示
    '    - Menuの表示
    '       復帰 
    '       終了
    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Only the left button restores the window; the right button is left to the notify icon's
        ' context menu.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Visible = True
            NotifyIcon1.Visible = False
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub


    Private Sub GotoNormalWindowMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GotoNormalWindowMenuItem.Click
        ' This does the same restore as a left click on the tray icon: show the form, hide the
        ' icon and return to Normal state.
        Me.Visible = True
        NotifyIcon1.Visible = False
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ExitNotifyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitNotifyMenuItem.Click
        ' Close goes through MDIMainForm_FormClosing, so running operators and resident mode are
        ' checked here as well.
        Close()
    End Sub

    Private Sub GotoTaskBarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the form and shows the tray icon instead; this handler has no Handles clause here.
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub
#End Region


#Region "Main Toolbar click event"
    Private Sub ShowDeviceListToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDeviceListToolStripButton.Click
        showLauncher()
    End Sub

    Private Sub NetworkSetupToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkSetupToolStripButton.Click
        showNetworkSetup()
    End Sub

    Private Sub RegistDeviceToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistDeviceToolStripButton.Click
        showRegistDevice()
    End Sub

    Private Sub ShowDebugButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' At most one debug window is opened; if one already exists, the click does nothing.
        For Each form As Form In MdiChildren
            If TypeOf form Is ForDebug.DebugWindow Then
                Return
            End If
        Next

        Dim debugWindow As New ForDebug.DebugWindow
        debugWindow.MdiParent = Me
        debugWindow.WindowState = FormWindowState.Maximized
        debugWindow.Show()
    End Sub


#End Region

#Region "Form Events"

    ''' <summary>
    ''' True only while FormClosing is running or has let the close go ahead. Each cancel path in
    ''' FormClosing sets it back to False.
    ''' </summary>
    Private m_OnMainFormClosing As Boolean = False
    Public Property OnMainFormClosing() As Boolean
        Get
            Return m_OnMainFormClosing
        End Get
        Set(ByVal value As Boolean)
            m_OnMainFormClosing = value
        End Set
    End Property
    Private Sub showLauncher()
        ' The launcher is single-instance: an existing LauncherView is activated instead of
        ' creating another. This keeps the other loops that look for it working on one view.
        For Each form As Form In MdiChildren
            If TypeOf form Is Launcher.LauncherView Then
                form.Activate()
                Return
            End If
        Next

        Dim mainForm As New Launcher.LauncherView
        mainForm.MdiParent = Me
        ' OnLaunch is attached once per created launcher, so each launch request starts its
        ' plugins only once.
        AddHandler mainForm.OnLaunchEventHandler, AddressOf OnLaunch

        mainForm.Show()
        ' Maximized is set after Show, once the child is attached to this MDI parent.
        mainForm.WindowState = FormWindowState.Maximized

    End Sub

    '  MDIMainForm.FormClosing()
    '   実行中のプラグインの終了処理
    '   ウィンドウ位置・状態の保存
    Private Sub MDIMainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        OnMainFormClosing = True
        '実行中の処理の終了を確認
        For Each t As CPluginOperator In MyApp.RunningOperationList
            ' A single operator refusing ConfirmQuit cancels the close at once, before any
            ' operator is disposed or the user is asked anything.
            If t.ConfirmQuit() = False Then
                MessageBox.Show(My.Resources.MESSAGE_WARNING_CANTQUIT_INPROCESSINGAPP, _
                                Application.ProductName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                e.Cancel = True
                OnMainFormClosing = False

                Return
            End If
        Next

        ' 実行中のプラグインの終了処理が必要な場合
        Dim disposedOperatorList As New List(Of CPluginOperator)

        If MyApp.RunningOperationList.Count > 0 Then
            If MessageBox.Show(My.Resources.MESSAGE_CONFIRM_QUIT_PROCESSINGAPP, _
                               Application.ProductName, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                '実行中の処理の終了
                For Each t As CPluginOperator In MyApp.RunningOperationList
                    ' A failure while disposing one operator is ignored so that the rest are still
                    ' disposed; that operator was already added to the removal list.
                    Try
                        disposedOperatorList.Add(t)
                        t.DisposePlugin()
                    Catch ex As Exception
                    End Try
                Next
            Else
                ' Answering No cancels the close and leaves every operator running. The method
                ' still goes on to the resident check and to saving the geometry.
                OnMainFormClosing = False
                e.Cancel = True
            End If
        End If

        Try
            For Each t As CPluginOperator In disposedOperatorList
                ' 終了したプラグインを実行中リストから削除
                MyApp.RunningOperationList.Remove(t)
            Next
        Catch ex As Exception

        End Try

        ' In resident mode, answering No turns the close into hiding in the tray instead of
        ' exiting.
        If MyApp.IsResident = True Then
            If MessageBox.Show(My.Resources.MESSAGE_CONFIRM_QUIT_REGIDENTALAPP, _
                               Application.ProductName, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                NotifyIcon1.Visible = True
                Me.Visible = False
                OnMainFormClosing = False
                e.Cancel = True
            End If

        End If

        ' The geometry and window state are saved whenever the method reaches this point, whether
        ' or not e.Cancel was set above; MDIMainForm_Load reads these keys back.
        MyApp.AppContext.SetValue("StartupTop", Me.Top)
        MyApp.AppContext.SetValue("StartupLeft", Me.Left)
        MyApp.AppContext.SetValue("StartupWidth", Me.Width)
        MyApp.AppContext.SetValue("StartupHeight", Me.Height)
        MyApp.AppContext.SetValue("FormWindowState", WindowState.ToString)
    End Sub

    ' MDIMain.Load()
    Private Sub MDIMainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The handler is registered first so that exceptions thrown during the rest of Load and
        ' later reach Application_ThreadException.
        AddHandler Application.ThreadException, AddressOf Application_ThreadException

        ' MyApp must be initialised before anything below reads AppContext, ManifestList or
        ' DeviceList.
        MyApp.InitMyApplication()

        CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ExitNotifyMenuItem.Text = FileExitMenu.Text
        GotoNormalWindowMenuItem.Text = My.Resources.ResourceManager.GetString("UI_MDIMain_MDIMainForm_GotoNormalWindowMenuItem")
        Dim formState As String = MyApp.AppContext.GetValueAsString("FormWindowState")

        Dim val_top As Integer = MyApp.AppContext.GetValueAsInteger("StartupTop")

        Dim val_left As Integer = MyApp.AppContext.GetValueAsInteger("StartupLeft")
        Dim val_width As Integer = MyApp.AppContext.GetValueAsInteger("StartupWidth")
        Dim val_height As Integer = MyApp.AppContext.GetValueAsInteger("StartupHeight")


        ' Only the values Normal and Maximized are applied. Any other saved state keeps the
        ' designer's window state and leaves MyApp.StartupWindowStyle unchanged.
        If "Normal".Equals(formState) Then
            WindowState = FormWindowState.Normal
            ' A saved top of 0 or less leaves the designer's position and size. Example: a saved
            ' top of 120 and left of 80 places the window at (80, 120) with the saved width and
            ' height.
            If (val_top > 0) Then
                ' Mono centres a CenterScreen form after Load, over the Location set here.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New Drawing.Point(val_left, val_top)
                Me.Width = val_width
                Me.Height = val_height
            End If
            MyApp.StartupWindowStyle = CMyApp.StartupWindowStyleEnum.Normal
        Else
            If "Maximized".Equals(formState) Then
                MyApp.StartupWindowStyle = CMyApp.StartupWindowStyleEnum.Maximized
                WindowState = FormWindowState.Maximized
            End If
        End If

        ' The tray tooltip shows product name and version, while the title bar shows only the
        ' name.
        NotifyIcon1.Text = String.Format("{0} Ver.{1}", Application.ProductName, Application.ProductVersion)
        Me.Text = String.Format("{0}", Application.ProductName)

        ' MainFormの初期化
        ' - 機能メニューの作成　プラグインから返された機能リスト
        initOptionSettingActionMenu()
        ' - ヘルプメニューの追加 addHelp
        initHelp()

        ' 機器情報一覧インポート設定からのインポート　
        updateImportHookPanel()

        ' ロック管理部品
        ' ファイルの排他制御、機器の排他制御を行う
        ' Made before the launcher: Mono raises its Shown, which runs the auto-run files, inside Show().
        m_DeviceLockManager = New CDeviceLockManager(MyApp.AppContext)

        ' 起動時の機器一覧表示
        ' デフォルト機器一覧起動
        showLauncher()

        For Each f As CPluginManifest In MyApp.ManifestList
        Next

        If MyApp.ManifestList.Count = 0 Then
            AccessLimitMenu.Enabled = False
            ShowAccessLogMenu.Enabled = False
        End If

        ' Runs last so it works on the final text of the help menu item.
        updateHelpMenuAccKey()
    End Sub

    Private Sub updateHelpMenuAccKey()
        Dim text As String
        text = HelpDeviceManagerMenu.Text
        ' The F1 suffix is added only once. Example: "Help..." becomes "Help(F1)...", and "Help"
        ' becomes "Help(F1)". Replace removes every "..." in the text, not only the trailing one.
        If (text.IndexOf("F1") < 0) Then
            If (text.EndsWith("...")) Then
                text = String.Format("{0}(F1)...", text.Replace("...", ""))
            Else
                text = String.Format("{0}(F1)", text)
            End If
            HelpDeviceManagerMenu.Text = text
        End If
    End Sub

    Private Sub MDIMainForm_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' The launcher button is disabled while the launcher is the active child, since clicking
        ' it would only re-activate that launcher.
        If TypeOf ActiveMdiChild Is Launcher.LauncherView Then
            ShowDeviceListToolStripButton.Enabled = False
        Else
            ShowDeviceListToolStripButton.Enabled = True
        End If
    End Sub

    Private Sub MDIMainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' On first launch the initial-setting dialog replaces the protect prompt, and the protect
        ' setting is reloaded so the new values take effect. Otherwise the protect dialog is shown
        ' at startup when protection is enabled.
        If MyApp.IsFirstLaunch Then
            Dim initialSetting As New AppOptionUI.AutoProtect.FInitialSetting
            If initialSetting.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            End If
            MyApp.ReloadAutoProtectSetting()
        ElseIf MyApp.AutoProtectSetting.UseProtect Then
            Dim protect As New FProtect
            protect.ShowDialog(Me)
        End If

        ' The watcher is created only after the setting may have been reloaded above, so it starts
        ' with the current timeout.
        initAutoProtectSetting()

        ' With no registered devices, the user is prompted to register one.
        If MyApp.DeviceList.Count = 0 Then
            CMessageBox.ShowConfirm(My.Resources.MESSAGE_CONFIRM_REGISTDEVICE)
        End If

        ' Each startup style sets the tray icon and form visibility together. Tray hides the form
        ' and shows only the icon; every other style shows the form and hides the icon.
        Select Case MyApp.StartupWindowStyle
            Case CMyApp.StartupWindowStyleEnum.Maximized
                NotifyIcon1.Visible = False
                Me.Visible = True
                WindowState = FormWindowState.Maximized
            Case CMyApp.StartupWindowStyleEnum.Minimized
                NotifyIcon1.Visible = False
                Me.Visible = True
                ' Mono only stores a WindowState set in Shown; posted, it is applied.
                BeginInvoke(New MethodInvoker(Sub() WindowState = FormWindowState.Minimized))
            Case CMyApp.StartupWindowStyleEnum.Normal
                NotifyIcon1.Visible = False
                Me.Visible = True
                WindowState = FormWindowState.Normal
            Case CMyApp.StartupWindowStyleEnum.Tray
                NotifyIcon1.Visible = True
                Me.Visible = False
        End Select
    End Sub


#End Region

#Region "Auto Protect"

    ''' <summary>
    ''' Created once in initAutoProtectSetting during Shown and reused afterwards; it is Nothing
    ''' before Shown runs.
    ''' </summary>
    Private myTimeOutWatcher As CTimeOutWatcher

    Private Sub initAutoProtectSetting()
        ' The timeout is passed as minutes times 60. Example: a TimeoutMinutes of 5 gives 300.
        ' OnProtect is called when the watcher fires.
        myTimeOutWatcher = New CTimeOutWatcher(60 * MyApp.AutoProtectSetting.TimeoutMinutes, New CTimeOutWatcher.TimeOutDelegate(AddressOf OnProtect))
        ' The watcher is added as an application message filter, so it sees messages for every
        ' form of the application.
        Application.AddMessageFilter(myTimeOutWatcher)
        If MyApp.AutoProtectSetting.UseProtect Then
            ' The watcher is always created and registered, but it is started only when protection
            ' is enabled.
            myTimeOutWatcher.Start()
        Else
            myTimeOutWatcher.StopMonitor()
        End If
    End Sub

    Private Sub OnChangeProtectSetting()
        ' Returns early if called before Shown has created the watcher.
        If myTimeOutWatcher Is Nothing Then
            Return
        End If
        myTimeOutWatcher.ResetTimeout(MyApp.AutoProtectSetting.TimeoutMinutes * 60)
        If MyApp.AutoProtectSetting.UseProtect Then
            myTimeOutWatcher.Start()
        Else
            myTimeOutWatcher.StopMonitor()
        End If
    End Sub

    Public Sub OnProtect()
        Dim currentForm As Form
        Dim protect As New FProtect
        ' The protect dialog is owned by the active form when there is one, otherwise by this main
        ' window. The owner is re-activated afterwards so focus returns to it.
        currentForm = Form.ActiveForm
        If currentForm Is Nothing Then
            Activate()
            protect.ShowDialog(Me)
            Activate()
        Else
            currentForm.Activate()
            protect.ShowDialog(currentForm)
            Application.DoEvents()
            currentForm.Activate()
        End If
        protect.Dispose()
        protect = Nothing
        ' Monitoring is restarted after the dialog closes; this restart does not check UseProtect.
        myTimeOutWatcher.Start()
    End Sub

#End Region

#Region "Methods"


    Private Sub showRegistDevice()
        ' 現在表示中の機器一覧
        ' 機器一覧を中断
        Dim launchView As Launcher.LauncherView = Nothing
        For Each form As Form In MdiChildren
            If TypeOf form Is Launcher.LauncherView Then
                launchView = CType(form, Launcher.LauncherView)
                launchView.AbortOnlineCheck()
            End If
        Next

        Dim regist As DeviceRegist.DeviceList = Nothing

        Try
            regist = New DeviceRegist.DeviceList
            ' Cancel returns early, but the Finally block still disposes the dialog and refreshes
            ' the launcher.
            If regist.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            ' 機器一覧表示 Launcher
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            Try
                If regist IsNot Nothing Then
                    regist.Dispose()
                End If
                ' Errors during disposal or refresh are shown separately so they do not escape the
                ' Finally block.
                updateMainPanel()
            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString())
            End Try
        End Try
    End Sub

    ' NetworkSetupDialogの呼び出し
    Private Sub showNetworkSetup()

        Dim launchView As Launcher.LauncherView = Nothing
        Dim setupConfig As NetworkSetup.NetworkSetupDialog = Nothing
        Try

            ' The wait cursor is reset to Arrow in Finally, even when the dialog throws.
            Cursor = Cursors.WaitCursor

            For Each form As Form In MdiChildren
                If TypeOf form Is Launcher.LauncherView Then
                    launchView = CType(form, Launcher.LauncherView)
                    launchView.AbortOnlineCheck()
                End If
            Next
            setupConfig = New NetworkSetup.NetworkSetupDialog
            ' The dialog receives MyApp.DeviceList itself as its list of registered devices.
            setupConfig.RegisteredDeviceList = MyApp.DeviceList
            setupConfig.ShowDialog(Me)

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            Cursor = Cursors.Arrow
            If setupConfig IsNot Nothing Then
                setupConfig.Dispose()
                setupConfig = Nothing
            End If

            ' The launcher list is refreshed only if a launcher was open when the dialog started.
            If launchView IsNot Nothing Then
                launchView.RefleshDeviceList()
            End If
        End Try

    End Sub


    Private Sub OnLaunch(ByVal sender As Object, ByVal e As CLaunchEvent)
        Try
            ' 選択項目
            ' アクション実行処理

            Dim action As CAction = e.Action
            Dim deviceList As List(Of Bean) = MyApp.DeviceList
            Dim selectList As Specialized.StringCollection = e.SelectedDeviceList

            ' The factory is found by the action's plugin id. GetActionOperator may return several
            ' operators, one for each plugin to run, or Nothing, in which case nothing happens.
            Dim factory As CPluginFactory = MyApp.GetPluginFactory(action.pluginid)
            Dim operatorList As List(Of CPluginOperator) = factory.GetActionOperator(Me, action, deviceList, selectList)

            If (operatorList Is Nothing) Then
                Return
            End If

            ' When several operators start at once, the MDI children are cascaded so every plugin
            ' window can be seen.
            If (operatorList.Count > 1) Then
                ' 複数のプラグインを実行する場合はカスケードで表示する
                LayoutMdi(MdiLayout.Cascade)
            End If

            Dim appContext As Bean = MyApp.AppContext

            ' プラグインへの操作要求
            ' オペレーターの取得
            For Each plugin As CPluginOperator In operatorList

                ' The exit handler is attached and the operator is added to RunningOperationList
                ' before InitAction, so FormClosing can see it while it starts up.
                AddHandler plugin.OnExitOperator, AddressOf onPluginOperatorExit
                MyApp.RunningOperationList.Add(plugin)

                Dim accessInfo As Bean = MyApp.GetAccessInfoBean

                ' 
                '  アクションがShutdownControlの場合
                '    ShutdownControlList に登録
                If plugin.InitAction(appContext, accessInfo) Then

                    ' Operators of a shutdown-control action stay in m_ShutdownControlList until
                    ' they exit. Operators of an access-only action are added through OnAccess
                    ' only while a device access is in progress.
                    If (action.IsShutdownControlExecute) Then
                        ' OSのシャットダウンイベントをコントロールする機能を持つプラグイン
                        m_ShutdownControlList.Add(plugin)
                    End If
                    If (action.IsShutdownControlOnAccess) Then
                        ' 機器アクセス中のみシャットダウンコントロールリストに登録する
                        AddHandler plugin.OnAccessEvent, AddressOf OnAccess
                    End If
                    ' UIの実行
                    If plugin.ExecuteAction(Me) = False Then
                        ' When ExecuteAction returns False, the operator is no longer tracked as
                        ' running, but its event handlers stay attached.
                        If MyApp.RunningOperationList.Contains(plugin) Then
                            MyApp.RunningOperationList.Remove(plugin)
                        End If
                    End If
                Else
                    If MyApp.RunningOperationList.Contains(plugin) Then
                        MyApp.RunningOperationList.Remove(plugin)
                    End If
                    ' A failed InitAction removes the operator from the running list and shows a
                    ' fixed message.
                    MessageBox.Show("IAction.Init() returns false!")
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' While this list has any entry, WndProc refuses system suspend and end-session requests.
    ''' Entries come from OnLaunch and OnAccess and are removed by OnAccess and
    ''' onPluginOperatorExit.
    ''' </summary>
    Private m_ShutdownControlList As New List(Of CPluginOperator)
    ' シャットダウンコントロールリストに登録されているプラグインがあるときは、Windowsのシャットダウンがキャンセルされる場合があります。
    Private Sub OnAccess(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
        ' An access start adds the operator and an access end removes one matching entry. Starts
        ' and ends are expected to come in pairs for the operator to leave the list.
        If e.IsEnd Then
            If m_ShutdownControlList.Contains(CType(sender, CPluginOperator)) Then
                m_ShutdownControlList.Remove(CType(sender, CPluginOperator))
            End If
        Else
            m_ShutdownControlList.Add(CType(sender, CPluginOperator))
        End If
    End Sub
    '
    'プラグインが終了するとき、
    Private Sub onPluginOperatorExit(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
        ' シャットダウンコントロールリストへの登録のキャンセル
        If m_ShutdownControlList.Contains(CType(sender, CPluginOperator)) Then
            ' Removes one entry of the exiting operator, so it no longer holds back shutdown.
            m_ShutdownControlList.Remove(CType(sender, CPluginOperator))
        End If

        '  メインランチャーのボタンが選択可能になるタイミング
        Me.BeginInvoke(New simpleDelegate(AddressOf callLauncherUpdateEnableButton))
    End Sub


    Private Sub callLauncherUpdateEnableButton()
        For Each form As Form In MdiChildren
            If TypeOf form Is Launcher.LauncherView Then
                ' Only the first LauncherView found is updated; showLauncher keeps it to one
                ' instance.
                CType(form, Launcher.LauncherView).updateMainLauncherButtonEnable()
                Return
            End If
        Next
    End Sub

    Private Sub updateMainPanel()
        Dim launchView As Launcher.LauncherView = Nothing
        For Each form As Form In MdiChildren
            ' Every launcher found stops its online check, and the last one found is then
            ' refreshed.
            If TypeOf form Is Launcher.LauncherView Then
                launchView = CType(form, Launcher.LauncherView)
                launchView.AbortOnlineCheck()
            End If
        Next

        If launchView IsNot Nothing Then
            launchView.RefleshDeviceList()
        End If
    End Sub

    ''' <summary>
    ''' Friend handler so other code in the assembly can hook device-information changes to a
    ''' launcher refresh.
    ''' </summary>
    Friend Sub OnChangeDeviceInfo(ByVal sender As Object, ByVal e As EventArgs)
        updateMainPanel()
    End Sub

    '占有
    Private m_DeviceLockManager As CDeviceLockManager
    ''' <summary>
    ''' These wrappers pass through to m_DeviceLockManager, which is created in Load. Calling them
    ''' before Load has run would hit a Nothing manager.
    ''' </summary>
    Public Function GetLockObject() As Bean
        Return m_DeviceLockManager.GetLockObject()
    End Function
    Public Function LockDevice(ByVal lockObject As Bean) As Boolean
        Return m_DeviceLockManager.LockDevice(lockObject)
    End Function
    Public Function UnlockDevice(ByVal lockObject As Bean) As Boolean
        Return m_DeviceLockManager.UnlockDevice(lockObject)
    End Function
    Public Function DeviceCanEdit(ByVal JobID As String, ByVal Key As String) As Boolean
        Return m_DeviceLockManager.CanEdit(JobID, Key)
    End Function
    Friend ReadOnly Property DeviceLockManager() As CDeviceLockManager
        Get
            Return m_DeviceLockManager
        End Get
    End Property

#End Region


#Region "System Event Handlers"

    ''' <summary>
    ''' Windows message identifiers and the reply value that WndProc returns to refuse a suspend
    ''' query.
    ''' </summary>
    Public Const WM_POWERBROADCAST As Integer = &H218
    Public Const PBT_APMQUERYSUSPEND As Integer = &H0
    Public Const WM_QUERYENDSESSION As Integer = &H11
    Public Const BROADCAST_QUERY_DENY As Integer = &H424D5144

    ''' <summary>
    ''' With no shutdown-control entries, every message goes through normally. Otherwise a suspend
    ''' query is refused, WM_QUERYENDSESSION is answered with 0 to block ending the session, and all
    ''' other messages are passed to the base class with their exceptions swallowed.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            ' シャットダウンコントロールリストが空の場合
            ' シャットダウンコントロールリストに登録されている場合
            If m_ShutdownControlList.Count = 0 Then
                MyBase.WndProc(m)
            Else
                'Suspend要求をキャンセル
                If (m.Msg = WM_POWERBROADCAST And m.WParam.ToInt32() = PBT_APMQUERYSUSPEND) Then
                    m.Result = New IntPtr(BROADCAST_QUERY_DENY)
                    Exit Sub
                ElseIf m.Msg = WM_QUERYENDSESSION Then
                    'シャットダウンは キャンセル
                    m.Result = New IntPtr(0)
                    Exit Sub
                End If

                Try
                    MyBase.WndProc(m)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    '
    Private _ignoreStackTrace As New ArrayList
    'ThreadExceptionが発生すると呼び出されるイベントハンドラ
    'e.ExceptionにスローされたExceptionが格納されている
    Private Sub Application_ThreadException(ByVal sender As Object, _
                                            ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Only ArgumentException exactly, not its subclasses, can be ignored; any other exception
        ' type is thrown again from the handler.
        Dim ex As Exception = e.Exception

        If ex.GetType() Is GetType(System.ArgumentException) = False Then
            Throw e.Exception
        End If

        ' The trimmed trace is read frame by frame: each pass takes the text up to the next "("
        ' and keeps what follows its last space, which is the method name of that frame.
        Dim stackInfo As String = ex.StackTrace.Trim()

        Dim si As Integer = 0
        Dim methodEnd As Integer = 0

        ' Loops once per list entry, six in all. Example: a trace starting "at
        ' System.Drawing.Image.FromHbitmap(IntPtr hbitmap, ...)" yields
        ' "System.Drawing.Image.FromHbitmap" for p = 0, and si moves past that "(" so the next
        ' pass reads the next frame.
        For p As Integer = 0 To _ignoreStackTrace.Count - 1
            methodEnd = stackInfo.IndexOf("(", si)
            If methodEnd < 0 Then
                ' 無視リストと一致しない場合は再スロー
                Throw e.Exception
            End If

            Dim infoItem As String = stackInfo.Substring(si, methodEnd - si)
            infoItem = infoItem.Substring(infoItem.LastIndexOf(" ") + 1)
            si = methodEnd + 1
            ' Any frame that differs from its list entry, or a trace with fewer frames than the
            ' list, causes the exception to be thrown again. Only a full in-order match lets the
            ' exception be ignored.
            If _ignoreStackTrace(p).Equals(infoItem) = False Then
                ' 無視リストと一致しない場合は再スロー
                Throw e.Exception
            End If
        Next

    End Sub


    Private Sub AccessLimitCreateMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessLimitCreateMenu.Click
        ' Using disposes the dialog whether it closes with Cancel or not.
        Using accessControlFileList = New DeviceRegist.AccessControl.AccessControlFileList
            If accessControlFileList.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End Using
    End Sub

    Private Sub AccessLimitOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessLimitOpenMenu.Click
        ' When no file name comes back, the method returns without opening anything.
        Dim file As String = Utility.CMessage.GetAccessLimitFileNameForOpen()

        If "".Equals(file) Then
            Return
        End If

        Using accessControlFileList As New DeviceRegist.AccessControl.AccessControlFileList
            ' The file is loaded before the dialog is shown; No means the read failed and a
            ' warning is shown.
            Dim dlgRes As DialogResult = accessControlFileList.SetAccessLimitFile(file)
            If dlgRes = System.Windows.Forms.DialogResult.No Then
                MessageBox.Show(My.Resources.MESSAGE_WARNING_READFILEFAILS, _
                                Application.ProductName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            ElseIf dlgRes = System.Windows.Forms.DialogResult.Cancel Then
                '読み込んだファイルに機器情報が一つもなかった場合
                Return
            End If

            If accessControlFileList.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End Using
    End Sub

    Private Sub GeneralOptionMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralOptionMenu.Click
        ' As in the other dialogs, the launcher's online check is stopped first, and the launcher
        ' is refreshed in Finally, even after Cancel or an error.
        Dim launchView As DeviceManager.UI.Launcher.LauncherView = Nothing
        For Each form As Form In MdiChildren
            If TypeOf form Is Launcher.LauncherView Then
                launchView = CType(form, Launcher.LauncherView)
                launchView.AbortOnlineCheck()
            End If
        Next
        Dim setupConfig As DeviceManager.UI.AppOptionUI.GeneralOptionDialog = Nothing
        Try
            setupConfig = New DeviceManager.UI.AppOptionUI.GeneralOptionDialog

            If setupConfig.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            ' Only after OK is the new protect timeout applied to the running watcher and the app
            ' context change announced.
            OnChangeProtectSetting()
            MyApp.NotifyChangeAppContext()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            If setupConfig IsNot Nothing Then
                setupConfig.Dispose()
            End If

            If launchView IsNot Nothing Then
                launchView.RefleshDeviceList()
            End If
        End Try
    End Sub

    Private Sub MDIMainForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' This hides to the tray only when the MinimizeToTaskTray option is set. Otherwise the
        ' minimized window stays on the taskbar.
        ' Mono raises this, still Minimized, while the window is shown again from the tray.
        If WindowState = FormWindowState.Minimized AndAlso Not NotifyIcon1.Visible Then
            ' The option is read on each minimize, so changing it takes effect without restarting.
            ' When the option is off, the window stays minimized on the taskbar.
            Dim minimizeToTaskTray As Boolean = MyApp.AppContext.GetValueAsBoolean("MinimizeToTaskTray")
            If (minimizeToTaskTray) Then
                NotifyIcon1.Visible = True
                Me.Visible = False
            End If
        End If
    End Sub

    Private Sub showAccessHistory()

        ' Single-instance like the launcher: an existing access-history window is activated
        ' instead of creating another.
        For Each form As Form In MdiChildren
            If TypeOf form Is DeviceManager.UI.AccessHistory.AccessHistoryWindow Then
                form.Activate()
                Return
            End If
        Next

        Dim mainForm As New DeviceManager.UI.AccessHistory.AccessHistoryWindow
        mainForm.MdiParent = Me
        mainForm.WindowState = FormWindowState.Normal
        mainForm.Show()
    End Sub

End Class
End Namespace
