' Finds networked devices over SNMP, lists them in a grid, and lets the user edit one device's
' network settings or prepare selected devices for registration. Discovery combines the saved
' search settings with one broadcast search and runs a CDeviceDiscover under a modal progress
' form. Each find arrives through an event and is marshalled onto the form's thread. The settings
' button first reads the device's current values over SNMP, trying community names in turn, then
' copies IP or sysName changes back to the grid and the registered devices. Registration refreshes
' host addresses on a BackgroundWorker and closes the dialog with OK.
Imports System.Windows.Forms
Imports System.Net
Imports System.Net.Sockets
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.TargetDevice.DataProxy
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.UI
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.ComControl
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.Routing

Namespace UI.NetworkSetup
Public Class NetworkSetupDialog

    ''' <summary>
    ''' addDevice compares each find against this list to mark already registered devices. Shown can
    ''' start discovery at once, so a list assigned after the dialog is shown misses the first
    ''' search.
    ''' </summary>
    Public Property RegisteredDeviceList As List(Of Bean)
        Get
            Return m_DeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_DeviceList = value
        End Set
    End Property
    ''' <summary>
    ''' doRegist fills this from the selected discovered beans, each stamped with the admin password
    ''' choice. It is cleared at the start of every registration.
    ''' </summary>
    Public ReadOnly Property AppendedDeviceList As List(Of Bean)
        Get
            Return m_AppendedDeviceList
        End Get
    End Property

    ''' <summary>
    ''' updateCountLabel formats this resource string with the current grid row count.
    ''' </summary>
    Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL
    Private m_DeviceList As New List(Of Bean)
    Private m_DeviceDiscover As CDeviceDiscover
    ''' <summary>
    ''' Maps a discovered bean's "Key" value to the bean. Each grid row's Tag holds that key, so
    ''' row-to-bean lookups go through this table. A new table replaces it at each discovery.
    ''' </summary>
    Private m_DiscoveredDeviceListHash As New Hashtable
    ''' <summary>
    ''' Holds every bean accepted by addDevice. It is used for the duplicate check and for the
    ''' zero-result message.
    ''' </summary>
    Private m_DiscoveredDeviceList As List(Of Bean)
    ''' <summary>
    ''' Keys of devices chosen for registration. doRegist iterates these keys, and btnUnselect_Click
    ''' removes from them.
    ''' </summary>
    Private m_SelectedDeviceKeyList As New System.Collections.Specialized.StringCollection
    ''' <summary>
    ''' Maps a discovered key to the key of the matching registered device. startDiscover does not
    ''' clear it, so entries from earlier searches remain.
    ''' </summary>
    Private m_RegisteredDeviceLink As New Hashtable
    Private m_AppendedDeviceList As New List(Of Bean)

    ''' <summary>
    ''' The community name getCurrentSysName tried last. It is the one that succeeded whenever that
    ''' method returns True. btnSetting_Click passes it on as the write community unless it is
    ''' "public".
    ''' </summary>
    Private m_CommunityName As String


    Private m_TargetDeviceDefine As CTargetDeviceDefine
    Private m_SnmpSettingManager As CSnmpSettingManager
    ''' <summary>
    ''' Snapshot of the manager's SettingList, taken at the start of each discovery.
    ''' </summary>
    Private m_SettingList As List(Of Hashtable)
    ''' <summary>
    ''' Saved search settings file inside the CoreDocumentFolder. Both CSnmpSettingManager and the
    ''' SettingList dialog use this path.
    ''' </summary>
    Private m_SettingFileName As String = MainModule.MyApp.AppContext.GetValueAsString("CoreDocumentFolder") & "\searchsetting.bin"

    ''' <summary>
    ''' getCurrentSysName tries these two community names in this order before prompting the user.
    ''' </summary>
    Private Const DEFAULT_READ_COMMUNITY As String = "public"
    Private Const DEFAULT_WRITE_COMMUNITY As String = "private"
    ''' <summary>
    ''' Shared by startDiscover, doRegist and the worker and discovery callbacks. It is set back to
    ''' Nothing after each dialog, so the callbacks check it before use.
    ''' </summary>
    Private m_ProgressForm As FCommonProgress


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order matters. The setting manager must exist before updateButtonEnable, which reads its
    ''' SettingList. The columns must be added before rows can be counted or added.
    ''' </summary>
    Private Sub NetworkSetupDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        CCommonUI.InitLabel(New System.Windows.Forms.Control() {lblDeviceList, lblTimeout}, Nothing)
        '３．コンテキストメニュー変更
        NetworkSettingMenuItem.Text = btnSetting.Text

        btnClose.Enabled = True

        updateTimeout()
        '8. Initialize SnmpSettingManager
        initSettingManager()
        initDeviceListColumn()

        initTargetDeviceDefine()
        updateButtonEnable()
        updateCountLabel()

    End Sub
    ''' <summary>
    ''' Called after the grid is cleared and after each row is added, so the label tracks
    ''' Rows.Count.
    ''' </summary>
    Private Sub updateCountLabel()
        lblCount.Text = String.Format(COUNT_LABEL, DeviceDataGridView.Rows.Count)
    End Sub
    Private Sub initTargetDeviceDefine()
        m_TargetDeviceDefine = MainModule.MyApp.TargetDeviceDefine
    End Sub
    ''' <summary>
    ''' Fills the timeout list and preselects the stored value. Example: a stored 30 matches item
    ''' index 3. A stored 20 matches no item, so no index is selected.
    ''' </summary>
    Private Sub updateTimeout()
        Dim timeoutValue As Integer
        cmbTimeout.Items.AddRange(New Object() {"5", "10", "15", "30", "60"})
        timeoutValue = MainModule.MyApp.AppContext.GetValueAsInteger("SnmpSearchTimeout")
        ' 0 and Integer.MinValue are both treated as "no usable value" and replaced by 10 seconds.
        If timeoutValue = 0 OrElse timeoutValue = Integer.MinValue Then
            timeoutValue = 10
        End If
        Dim i As Integer
        Dim itemValue As Integer
        For i = 0 To cmbTimeout.Items.Count - 1
            itemValue = Convert.ToInt32(cmbTimeout.Items(i))
            If itemValue = timeoutValue Then
                cmbTimeout.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' addDevice fills cells by index 0 to 5, and btnSetting_Click writes cells 1 and 3 directly.
    ''' Inserting or reordering a column shifts all of them.
    ''' </summary>
    Private Sub initDeviceListColumn()
        DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_STATUS)
        DeviceDataGridView.Columns.Add("IPADDRESS", My.Resources.DEVICE_ITEMNAME_IP)
        DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)
        DeviceDataGridView.Columns.Add("sysName", My.Resources.DEVICE_ITEMNAME_SYSNAME)
        DeviceDataGridView.Columns.Add("SmbHostName", My.Resources.DEVICE_ITEMNAME_SMBHOSTNAME)
        DeviceDataGridView.Columns.Add("DnsHostName", My.Resources.DEVICE_ITEMNAME_DNSHOSTNAME)
        ' The widths pair with the columns above by index: Status 80, IPADDRESS 80, ModelName 160,
        ' and so on.
        Dim colWidths() As Integer = {80, 80, 160, 120, 100, 100}
        Dim i As Integer
        For i = 0 To colWidths.Length - 1
            DeviceDataGridView.Columns(i).Width = colWidths(i)
        Next
    End Sub

    ''' <summary>
    ''' Opens the search-setting editor on the same file. After OK, the manager's Init is called
    ''' again and the discovery button is re-evaluated against the resulting SettingList.
    ''' </summary>
    Private Sub btnSearchSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSetting.Click
        Dim settingDialog As New SettingList
        settingDialog.StartPosition = FormStartPosition.Manual
        settingDialog.Location = New Drawing.Point(Me.Left + 15, Me.Top + 15)
        settingDialog.SettingFileName = m_SettingFileName
        Dim result As DialogResult
        result = settingDialog.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            m_SnmpSettingManager.Init()
            updateButtonEnable()
        End If
    End Sub

    Private Sub btnReflesh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReflesh.Click
        ' Without any saved setting, refresh does nothing, even though startDiscover would add a
        ' broadcast search.
        If m_SnmpSettingManager.SettingList.Count = 0 Then
            Return
        End If

        If (MessageBox.Show(My.Resources.MESSAGE_CONFIRM_STARTDISCOVERY, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Return
        End If

        startDiscover()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Persists whatever text the combo shows. updateTimeout reads it back as an integer the
        ' next time the dialog loads.
        MainModule.MyApp.AppContext.SetValue("SnmpSearchTimeout", cmbTimeout.Text)
        Me.Close()
    End Sub

    Private Sub NetworkSetupDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Discovery starts automatically when the dialog first appears, but only if saved search
        ' settings exist.
        If m_SnmpSettingManager.SettingList.Count = 0 Then
            Return
        End If
        startDiscover()

    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Dim settingDialog As SettingDialogEx = Nothing
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Editing works on exactly one row. Zero or several selected rows leave the method without
        ' action.
        If Me.DeviceDataGridView.SelectedRows.Count <> 1 Then
            '1件選択のみ
            Exit Sub
        End If

        Dim selectedRow As DataGridViewRow
        selectedRow = Me.DeviceDataGridView.SelectedRows(0)
        Dim key As String
        ' The row's Tag holds the discovered key set in addDevice, and that key indexes both
        ' lookup tables.
        key = Convert.ToString(selectedRow.Tag)

        If m_RegisteredDeviceLink.Contains(key) Then
            Dim keyOfsysName As String
            keyOfsysName = Convert.ToString(m_RegisteredDeviceLink(key))
            ' For a device that is already registered, the edit is refused while the device lock
            ' manager reports it cannot be edited under the registered key.
            If Not MainModule.MyApp.GetMdiMainForm().DeviceLockManager.CanEdit("", keyOfsysName) Then
                MessageBox.Show(My.Resources.DEVICELIST_WARNING_CANTEDIT, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            'add AutoSearchIp to route to avoid APIPA bind to Subnet
            CRoutingControl.AddAutoIpRouting()
            ' An unknown key makes getDevice return Nothing. The Copy call then throws into the
            ' Catch below, which shows the error.
            Dim device As Bean = Me.getDevice(key).Copy
            settingDialog = New SettingDialogEx()
            settingDialog.StartPosition = FormStartPosition.CenterParent
            'キーから登録されているかどうかチェックし、登録済みでない場合は登録可能。
            '登録済みメッセージは表示せず、登録処理を行う。
            If m_RegisteredDeviceLink.Contains(key) Then
                ' A registered device passes its registered key to the dialog and suppresses the
                ' registration prompt. An unregistered device gets the prompt instead.
                settingDialog.ShowRegistrationMessage = False
                settingDialog.RegisteredKey = Convert.ToString(m_RegisteredDeviceLink(key))
            Else
                settingDialog.ShowRegistrationMessage = True
            End If

            CRoutingControl.AddAutoIpRouting()

            ' Loads the device's current network values over SNMP. Exit Sub inside the Try still
            ' runs the Finally, so the route is deleted there. settingDialog is already Nothing,
            ' so it is not disposed twice.
            If Not getCurrentSysName(device) Then
                CMessageBox.ShowError(My.Resources.NETWORKSETTING_FAILS)
                settingDialog.Dispose()
                settingDialog = Nothing
                Cursor.Current = System.Windows.Forms.Cursors.Default

                'フォーカスをデータグリッドに当てる
                Me.DeviceDataGridView.Focus()

                Exit Sub
            End If

            ' A write community is only passed when the working name differs from "public".
            ' Example: a device that answered to "private" has "private" handed to the dialog.
            If Not DEFAULT_READ_COMMUNITY.Equals(m_CommunityName) Then
                settingDialog.WriteCommunityName = m_CommunityName
            End If

            settingDialog.DeviceManagementInfo = device

            settingDialog.ShowDialog(Me)

            ' After a network change, the discovered bean is marked not visible. Registered
            ' devices are updated only when the device was switched to a static IPv4 address. For
            ' automatic configuration only a warning is shown.
            If settingDialog.ModifyNetwork Then
                getDevice(key).SetValue("Visible", False)
                'Change management and display information from printer
                If Not settingDialog.DeviceManagementInfo.GetValueAsBoolean("IPv4AutoConfig") Then
                    Dim registerdKey As String = Convert.ToString(Me.m_RegisteredDeviceLink(key))
                    ' Walks the application's registered devices and updates the one whose "Key"
                    ' equals the registered key linked to this row.
                    For Each registeredDevice As Bean In MainModule.MyApp.DeviceList
                        If registerdKey.Equals(registeredDevice.GetValueAsString("Key")) Then
                            Dim ipData As String = settingDialog.DeviceManagementInfo.GetValueAsString("IPv4")
                            registeredDevice.SetValue("IPv4", ipData)
                            '"Use SysName instead of IP address" is applied after changing IP address if HostAddress is IPadress
                            Dim currentHostAddress As String = registeredDevice.GetValueAsString("HostAddress")
                            Dim address As IPAddress = Nothing
                            If IPAddress.TryParse(currentHostAddress, address) AndAlso address.AddressFamily = AddressFamily.InterNetwork Then
                                registeredDevice.SetValue("HostAddress", ipData)
                                selectedRow.Cells(1).Value = ipData
                            End If
                        End If

                    Next


                    ' Saves the registered device list once, after the loop.
                    MainModule.MyApp.SaveDeviceList()
                Else
                    MessageBox.Show(My.Resources.MESSAGE_RECOMMEND_UPDATEHOSTADDRESS, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

            ' A sysName change is copied into the device bean and into grid column 3 (sysName).
            If settingDialog.ModifySysName Then
                device.SetValue("sysName", settingDialog.DeviceManagementInfo.GetValueAsString("sysName"))
                device.SetValue("sysLocation", settingDialog.DeviceManagementInfo.GetValueAsString("sysLocation"))
                selectedRow.Cells(3).Value = device.GetValueAsString("sysName")
            End If


            '選択ボタンの使用可不可
            updateButtonEnable()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            'デバイスグリッドにフォーカス当てる
            Me.DeviceDataGridView.Focus()
            'データグリッドの一行選択り設定して、選択行Cellは水色で表示する
            selectedRow.Selected = True
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            CMessageBox.ShowError(ex.Message)
        Finally
            ' Runs on every path, including the early exit and any exception, so the dialog is
            ' disposed and the routing change is undone.
            If settingDialog IsNot Nothing Then
                settingDialog.Dispose()
                settingDialog = Nothing
            End If
            ' Failures while removing the route are ignored so that closing never raises an error.
            Try
                CRoutingControl.DeleteAutoIpRouting()
            Catch ex As Exception
            End Try

        End Try

    End Sub
    ''' <summary>
    ''' Hashtable returns Nothing for a missing key, so callers receive Nothing rather than an
    ''' exception here.
    ''' </summary>
    Private Function getDevice(ByVal key As String) As Bean
        Return m_DiscoveredDeviceListHash(key)
    End Function

    ''' <summary>
    ''' Tries "public", then "private", then a user-entered name, and stops at the first success.
    ''' Example: a device that answers only to "private" fails the first attempt and succeeds on the
    ''' second, leaving m_CommunityName = "private".
    ''' </summary>
    Private Function getCurrentSysName(ByVal deviceBean As Bean) As Boolean
        m_CommunityName = DEFAULT_READ_COMMUNITY
        'まずはread communityNameで取得を試みる
        Dim settingResult As Boolean
        settingResult = getCurrentSetting(m_CommunityName, deviceBean)
        If settingResult Then
            Return True
        End If

        m_CommunityName = DEFAULT_WRITE_COMMUNITY

        '次はwrite communityNameで取得を試みる
        settingResult = getCurrentSetting(m_CommunityName, deviceBean)
        If settingResult Then
            Return True
        End If
        '３、4以外の場合はダイアログでcommunity名を入力する
        m_CommunityName = inputCommunityName()
        ' An empty string means the prompt was cancelled or left blank, so no third attempt is
        ' made and the result is False.
        If Not m_CommunityName.Equals("") Then
            '接続処理を実施
            Application.DoEvents()
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            settingResult = getCurrentSetting(m_CommunityName, deviceBean)
            If settingResult Then
                Return True
            End If
        End If

        Return False

    End Function
    ''' <summary>
    ''' Reads sysName, location and IPv4/IPv6 settings into the bean and returns True on success.
    ''' The IPv4 address and sysObjectID are taken from the bean itself.
    ''' </summary>
    Private Function getCurrentSetting(ByVal communityName As String, ByVal deviceBean As Bean) As Boolean

        Dim cmd As CSysNameGet
        cmd = New CSysNameGet(deviceBean.GetValueAsString("IPv4"), communityName, deviceBean.GetValueAsString("sysObjectID"))
        ' An exception from the request is caught and the function ends without a Return. It
        ' therefore yields False, the default for Boolean.
        Try
            Dim snmpBean As Bean = deviceBean.GetValueAsBean("SNMP")
            If snmpBean IsNot Nothing Then
                Dim port As Integer = snmpBean.GetValueAsInteger("SnmpUdpPort")
                ' Only ports 1 to 65534 replace the command's own port. A value of 0, a negative
                ' value, or 65535 keeps the default.
                If port > 0 AndAlso port < 65535 Then
                    cmd.Port = port
                End If

            End If
            Cursor.Current = Cursors.WaitCursor
            If cmd.Execute Then
                '5.3で取得する項目
                deviceBean.SetValue("sysName", cmd.GetSysName)
                deviceBean.SetValue("sysLocation", cmd.GetSysLocation)
                deviceBean.SetValue("IPv4Gateway", cmd.GetGateway)
                deviceBean.SetValue("IPv4Subnet", cmd.GetSubnet)
                deviceBean.SetValue("IPv4AutoConfig", cmd.GetBootProtocolAuto)
                deviceBean.SetValue("IPv6Enable", cmd.IPv6Enable)
                deviceBean.SetValue("IPv6AutoConfig", cmd.IPv6AutoConfig)
                deviceBean.SetValue("IPv6Global", cmd.IPv6Global)
                deviceBean.SetValue("IPv6Local", cmd.IPv6Local)
                deviceBean.SetValue("IPv6Router", cmd.IPv6Router)
                deviceBean.SetValue("IPv6PrefixLength", cmd.IPv6PrefixLength)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        Finally
            cmd = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns "" unless the user confirms the dialog with OK.
    ''' </summary>
    Private Function inputCommunityName() As String
        Dim dlg As FWriteCommunitySetting
        Dim communityName As String = ""
        dlg = New FWriteCommunitySetting
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            communityName = dlg.WriteCommunityName
        End If
        dlg.Dispose()
        dlg = Nothing

        Return communityName
    End Function

    ''' <summary>
    ''' Removes each selected row's key from the registration selection and blanks that row's first
    ''' cell.
    ''' </summary>
    Private Sub btnUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim key As String
        For Each selectedItem As DataGridViewRow In DeviceDataGridView.SelectedRows
            key = Convert.ToString(selectedItem.Tag)
            If Me.m_SelectedDeviceKeyList.Contains(key) Then
                Me.m_SelectedDeviceKeyList.Remove(key)
                selectedItem.Cells(0).Value = ""
            End If
        Next

        updateButtonEnable()

    End Sub


    ''' <summary>
    ''' The settings button needs at least one selected row. The discovery button needs at least one
    ''' saved search setting.
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim isEnableSelectButton As Boolean = True
        Dim isEnableDiscoverButton As Boolean = True

        If DeviceDataGridView.SelectedRows.Count = 0 Then
            isEnableSelectButton = False
        End If

        If m_SnmpSettingManager.SettingList.Count = 0 Then
            isEnableDiscoverButton = False
        End If


        btnSetting.Enabled = isEnableSelectButton
        btnReflesh.Enabled = isEnableDiscoverButton
    End Sub

    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick
        ' A negative row index means the header row was double-clicked, which must not open the
        ' settings dialog.
        If e.RowIndex >= 0 Then
            btnSetting.PerformClick()
        End If
    End Sub

    Private Sub DeviceDataGridView_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseDown
        Dim target As DataGridViewRow
        Dim targetCell As DataGridViewCell

        ' A right-click on a row outside the current selection replaces the selection with the
        ' clicked cell, so the context menu acts on that row. A right-click inside the selection
        ' keeps a multi-row selection intact.
        If e.Button = MouseButtons.Right AndAlso (e.ColumnIndex >= 0 And e.RowIndex >= 0) Then
            targetCell = Me.DeviceDataGridView(e.ColumnIndex, e.RowIndex)
            target = Me.DeviceDataGridView.Rows(e.RowIndex)
            Me.DeviceDataGridView.SuspendLayout()
            If Me.DeviceDataGridView.SelectedRows.Contains(target) Then
                'do nothing
            Else
                Me.DeviceDataGridView.ClearSelection()
                targetCell.Selected = Not targetCell.Selected
            End If
            Me.DeviceDataGridView.ResumeLayout()
        End If

    End Sub


    Private Sub DeviceDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeviceDataGridView.DoubleClick

    End Sub

    Private Sub DeviceDataGridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        ' Selection can change by keyboard, so button states are refreshed on every key release.
        updateButtonEnable()
    End Sub

    Private Sub DeviceDataGridView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp

        ' Refreshes button states after mouse selection changes.
        updateButtonEnable()
    End Sub

    Private Sub NetworkSettingMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkSettingMenuItem.Click
        ' The menu item reuses the button's click handler, including its single-selection rule.
        btnSetting.PerformClick()
    End Sub


    Private Sub initSettingManager()
        ' Init must run before any SettingList access; Load, the button handlers and discovery all
        ' read that list.
        m_SnmpSettingManager = New CSnmpSettingManager(m_SettingFileName)
        m_SnmpSettingManager.Init()
    End Sub

    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        updateButtonEnable()
        ' The menu item mirrors the settings button, so both follow the same enable rule.
        Me.NetworkSettingMenuItem.Enabled = btnSetting.Enabled
    End Sub

#Region "snmp search"
    Private Sub startDiscover()
        'discoverプログラムを起動し,デバイス情報を一覧する
        '検知中は検知停止、データグリッドをクリア可能とし、設定変更ボタンは使用不可とする。
        '完了後はそれぞれすべて使用可とする。
        m_DiscoveredDeviceList = New List(Of Bean)
        ' A fresh list and table are used for each search, so results from an earlier search are
        ' discarded. The registered links are not.
        m_DiscoveredDeviceListHash = New Hashtable

        ' The grid is emptied before any new result arrives, and the count label shows 0.
        DeviceDataGridView.Rows.Clear()
        updateCountLabel()
        '2.create searcList


        m_SettingList = m_SnmpSettingManager.SettingList
        Dim searchSettings As List(Of CSnmpSearchSetting)
        searchSettings = CSnmpSearchSetting.ConvertSettingList(m_SettingList)
        ' A broadcast search is always appended after the saved settings. Two saved settings
        ' therefore give three searches.
        Dim broadcastSearchSetting = New CSnmpSearchSetting(CSnmpSettingManager.SearchModeEnum.BROADCAST)
        searchSettings.Add(broadcastSearchSetting)


        m_DeviceDiscover = New CDeviceDiscover(searchSettings)

        '3.Set timeout value
        Dim timeoutValue As Integer
        ' An empty or non-numeric entry falls back to 10, as in updateTimeout.
        If Not Integer.TryParse(cmbTimeout.Text, timeoutValue) Then
            timeoutValue = 10
        End If
        m_DeviceDiscover.BroadcastTimeout = timeoutValue
        ' Removing before adding keeps exactly one subscription per handler on the discoverer.
        RemoveHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        AddHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered


        RemoveHandler m_DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate
        AddHandler m_DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate

        ' Set on cancel or error. It suppresses the zero-result message in the Finally.
        Dim cancelFlg As Boolean = False
        Try
            'progressForm表示

            m_ProgressForm = New FCommonProgress
            ' The estimated duration is the timeout multiplied by the number of searches. Example:
            ' a 10 second timeout with three searches estimates 30 seconds.
            m_ProgressForm.SetInitializeProcessingTime(m_DeviceDiscover.BroadcastTimeout * searchSettings.Count)
            m_ProgressForm.SetStatusString(My.Resources.STATUS_PROCESSING_DISCOVERY)
            ' The progress form runs discover itself, so the search starts when the progress form
            ' does.
            m_ProgressForm.setStartProc(AddressOf Me.discover)
            Application.DoEvents()

            ' Cancelling the progress form asks the discoverer to stop. Rows already added stay in
            ' the grid.
            If m_ProgressForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                cancelFlg = True
                If m_DeviceDiscover IsNot Nothing Then
                    m_DeviceDiscover.CancelSearch()
                End If
            End If
        Catch ex As Exception
            cancelFlg = True
            CMessageBox.ShowError(ex.Message)
        Finally
            ' The progress form is disposed and cleared so later discovery events ignore it.
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing

            ' The empty-result message is shown only when the search was not cancelled or failed.
            If (m_DiscoveredDeviceList.Count = 0) AndAlso Not cancelFlg Then
                MessageBox.Show(My.Resources.ResourceManager.GetString("MESSAGE_WARNING_SEARCHRESULTZERO"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            updateButtonEnable()
            '2013.2.25 Paint時の例外回避
            Try
                DeviceDataGridView.PerformLayout()
            Catch ex As Exception

            End Try


        End Try

    End Sub

    ''' <summary>
    ''' Entry point handed to the progress form. It runs the whole configured search.
    ''' </summary>
    Private Sub discover()
        m_DeviceDiscover.Execute()
    End Sub

    '検知された場合呼ばれる
    Private Sub onDeviceDiscovered(ByVal sender As Object, ByVal e As DeviceDiscoverEventArgs)
        ' Each found device is passed to addDevice through Invoke, so the grid and the lists are
        ' changed on the form's thread. The final event only signals the progress form that the
        ' task has ended.
        If Not e.DiscoverEnd Then
            Invoke(New updateDeviceDataGridViewDelegate(AddressOf addDevice), e.DiscoveredDevice)
        Else
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If
        End If
    End Sub

    '実行過程でのステータス更新時に呼ばれる
    Private Sub onStatusUpdate(ByVal sender As Object, ByVal e As StatusUpdateEventArgs)

        If m_ProgressForm IsNot Nothing Then
            ' Appends the discoverer's status text in parentheses after the standard processing
            ' message.
            m_ProgressForm.SetStatusString(My.Resources.STATUS_PROCESSING_DISCOVERY & "(" & e.StatusString & ")")

        End If
    End Sub

    ''' <summary>
    ''' Matches addDevice's signature so that it can be called through Invoke.
    ''' </summary>
    Public Delegate Sub updateDeviceDataGridViewDelegate(ByVal deviceData As CSnmpDevice)
    Public Delegate Sub closeDelegate()
    ''' <summary>
    ''' Target of closeDelegate. It lets the worker completion close the form through Invoke.
    ''' </summary>
    Private Sub InvokeClose()
        Close()
    End Sub
    ''' <summary>
    ''' Adds a row only for devices whose sysOID is defined as a target, whose SysDescription is
    ''' neither Nothing nor empty, and which are not duplicates of an earlier find. Duplicates are
    ''' judged by CDeviceUtility.IsDuplicate against the discovered list.
    ''' </summary>
    Private Sub addDevice(ByVal deviceData As CSnmpDevice)


        'SysOid取得

        If Not m_TargetDeviceDefine.isTargetSysOid(deviceData.SysOID) Then
            'デバイス定義ファイルに存在するsysOIDでない場合、表示不可
            Exit Sub
        End If
        'SysOidが存在する場合
        If deviceData.SysDescription IsNot Nothing Then
            'Only an empty SysDescription is left out
            If "".Equals(deviceData.SysDescription) Then
                Exit Sub
            End If


            ' The array is sized to the column count. Cell 0 stays Nothing for unregistered
            ' devices, which leaves the status column blank.
            Dim cells(DeviceDataGridView.ColumnCount - 1) As Object
            Dim discoverDeviceKey As String
            Dim registeredDeviceKey As String

            Dim deviceBean As Bean
            ' The bean is built from the application's new-device template, and
            ' CSnmpDeviceConverter then fills it from the SNMP data.
            deviceBean = MainModule.MyApp.GetNewDevice()
            CSnmpDeviceConverter.SnmpToBean(deviceData, deviceBean)

            If CDeviceUtility.IsDuplicate(deviceBean, m_DiscoveredDeviceList) Then
                '重複している場合表示不可
                Exit Sub
            End If
            ' The bean's "Key" value becomes the lookup key in the table and in the row's Tag.
            discoverDeviceKey = deviceBean.GetValueAsString("Key")
            m_DiscoveredDeviceList.Add(deviceBean)
            m_DiscoveredDeviceListHash(discoverDeviceKey) = deviceBean


            'データが表示可能な場合
            'すでに登録済みの場合の処理
            registeredDeviceKey = CDeviceUtility.GetSameDeviceKey(deviceBean, m_DeviceList)

            ' An empty key from GetSameDeviceKey means no registered device matched. Any other key
            ' links this find to the registered device and marks the row as registered.
            If registeredDeviceKey.Length <> 0 Then
                '登録済みの場合,一旦登録済みである旨情報を設定
                m_RegisteredDeviceLink(discoverDeviceKey) = registeredDeviceKey
                cells(0) = My.Resources.STATUS_REGISTERED
            End If


            '4.addSnmpDevoicetoDatagridview
            If Me.isAutoIpAddress(deviceData.SearchedAddress) Then
                cells(1) = deviceData.SearchedAddress & My.Resources.STATUS_AUTOIP
            Else
                cells(1) = deviceData.SearchedAddress
            End If
            cells(2) = deviceData.ModelName
            cells(3) = deviceData.SysName
            cells(4) = deviceData.SmbHostName
            cells(5) = deviceData.DnsHostName

            Dim intindex As Integer
            intindex = DeviceDataGridView.Rows.Add(cells)
            ' The Tag is what btnSetting_Click and btnUnselect_Click use to find the bean again.
            Me.DeviceDataGridView.Rows(intindex).Tag = discoverDeviceKey

            updateCountLabel()

        End If

    End Sub
#End Region

    Private Function isAutoIpAddress(ByVal target As String) As Boolean
        If target.StartsWith("169.254.") Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "regist"
    ''' <summary>
    ''' Asks once for an administrator password, applies it to every selected device, and then
    ''' refreshes those devices on the worker under a progress form.
    ''' </summary>
    Private Sub doRegist()
        ' Starts from None so the dialog stays open unless the worker completion later sets OK.
        Me.DialogResult = Windows.Forms.DialogResult.None

        If m_SelectedDeviceKeyList.Count = 0 Then
            Exit Sub
        End If

        Dim isSaved As Boolean
        isSaved = False
        Dim adminPassword As String = ""

        Dim adminPasswordDialog As FAdminPasswordSetting = Nothing
        Try
            adminPasswordDialog = New FAdminPasswordSetting

            ' Cancelling the password dialog ends registration before any device is changed.
            If adminPasswordDialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' If the password dialog throws, the Catch leaves isSaved False and the password
            ' empty. Registration then continues with those values.
            isSaved = adminPasswordDialog.IsAdminPasswordSaved
            adminPassword = adminPasswordDialog.AdministratorPassword
        Catch ex As Exception
        Finally
            If adminPasswordDialog IsNot Nothing Then
                adminPasswordDialog.Dispose()
                adminPasswordDialog = Nothing
            End If
        End Try

        Dim key As String
        Dim deviceBean As Bean
        ' Rebuilt from scratch each time, so only the current selection is appended.
        Me.m_AppendedDeviceList.Clear()
        For Each key In Me.m_SelectedDeviceKeyList
            deviceBean = CType(m_DiscoveredDeviceListHash(key), Bean)

            deviceBean.SetValue("IsAdminPasswordSaved", isSaved)
            deviceBean.SetValue("AdministratorPassword", adminPassword)

            m_AppendedDeviceList.Add(deviceBean)
        Next

        Try
            '検出されたデバイスの状態を更新するスレッド起動
            '2.FCommomProgressを起動する。
            m_ProgressForm = New FCommonProgress
            ' The estimate allows three units per device. Example: four selected devices estimate
            ' 12.
            m_ProgressForm.SetInitializeProcessingTime(3 * m_AppendedDeviceList.Count)
            m_ProgressForm.SetStatusString(My.Resources.STATUS_PROCESSING_REGISTER)
            m_ProgressForm.setStartProc(AddressOf Me.startRegist)
            Application.DoEvents()

            ' Cancelling the progress form requests cancellation from the worker. DoWork checks
            ' for it between steps.
            If m_ProgressForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                '3.キャンセルボタン押下した場合はBackGroundWorker中止。
                If BackgroundWorker1 IsNot Nothing Then
                    If BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.CancelAsync()
                    End If
                End If
            End If
        Catch ex As Exception

        Finally
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Handed to the progress form as its start procedure. It only starts the worker, and
    ''' cancellation is enabled first so that CancelAsync is accepted.
    ''' </summary>
    Private Sub startRegist()

        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' For each appended device, tries to set the host address from the DNS name, then falls back
    ''' to the SMB name. It then updates the Open API version and the registration name.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim currentHostAddress As String, currentSmbName As String, currentDnsName As String
        '2.実行

        'call updateHostAddresss
        'Top-preference rule changes to HostAddress
        For Each deviceBean As Bean In m_AppendedDeviceList

            ' Cancellation is checked before each device and between each network step, so a
            ' cancel takes effect at the next boundary.
            If BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            '旧バージョンで登録したデバイスは、登録名=Smbホスト名かつMDNSHostNameを持たない可能性あり
            currentHostAddress = deviceBean.GetValueAsString("IPv4")
            currentSmbName = deviceBean.GetValueAsString("SmbHostName")
            currentDnsName = deviceBean.GetValueAsString("DnsHostName")
            ' The DNS name is tried first. The SMB name is used only when the DNS name fails.
            If Not CHostAddressCheck.UpdateHostAddress(deviceBean, currentDnsName) Then
                'DNS優先で取得できない場合、SMB
                If BackgroundWorker1.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                CHostAddressCheck.UpdateHostAddress(deviceBean, currentSmbName)
            End If
            '次状態については、デバイス登録依存のものと、デバイス検知依存のものがあり、
            '必要な項目をみて、登録依存のものに関して修正かける。代表的な修正項目
            '  ・現在の登録名とsysnameが一致する場合、sysnameが変わると追従して、登録名を変化させるDev_Product

            If BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            ' Runs only if the worker was not cancelled at the check above.
            CGetOpenApiVersion.GetOpenApiVersion(deviceBean)
            CSnmpDeviceConverter.UpdateRegistrationName(deviceBean)

        Next


    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    ''' <summary>
    ''' Signals the progress form that the task ended. An uncancelled run then sets DialogResult to
    ''' OK and closes the form if it is still visible.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Do
        Loop While BackgroundWorker1.IsBusy
        Try
            ''FCommonProgressからスレッド完了通知を送る
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If
            If e.Cancelled Then
                ''キャンセルされた場合は再度表示
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                If (Me.Visible) Then
                    ' Closing goes through Invoke so it runs on the form's thread.
                    Invoke(New closeDelegate(AddressOf Me.InvokeClose))
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
End Namespace
