' Provides a device launcher form that lists managed devices in a grid, builds toolbar buttons,
' menus and tabs from the application's plugin actions, and raises OnLaunchEventHandler with the
' chosen action and device keys. The grid always has a status icon column and a status text
' column, followed by one column per configured view item, and each row's Tag holds the device
' Key. A timer-driven BackgroundWorker probes every device over SNMP, records online keys and
' support-function values in shared collections, and pushes each result to the UI thread through
' Invoke into updateDeviceStatus. Button and menu enablement is recomputed from the grid selection
' by combining each action's own IsTarget check with per-device authority and registered target
' hooks. Call order matters: the columns must be built before rows are added, and the filter combo
' exists only once plugin actions have been laid out.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.UIEvent
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.ComControl
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface

Namespace UI.Launcher
Public Class LauncherView
    ''' <summary>
    ''' Keys of devices the last probe found online. The worker thread and the UI thread both use
    ''' this collection, so every access takes a lock on its SyncRoot.
    ''' </summary>
    Private m_OnlineDeviceKeyList As New StringCollection
    ''' <summary>
    ''' Maps a device Key to the SupportFunction value from its last successful probe. The entry is
    ''' removed when a probe returns no device, so a stale value is not shown.
    ''' </summary>
    Private m_SupportFunctionList As New Hashtable
    ''' <summary>
    ''' Format string with a {0} placeholder that receives the number of rows currently shown in the
    ''' grid.
    ''' </summary>
    Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL
    ''' <summary>
    ''' Holds the same list object that MainModule.MyApp.DeviceList returns; several methods reload
    ''' it. The advanced-action handlers and the online check iterate this list, not the grid rows.
    ''' </summary>
    Private m_DeviceList As List(Of Bean)
    ''' <summary>
    ''' Stays Nothing until InitFilterDropDown runs, which happens only when plugins exist;
    ''' RefleshDeviceList uses that to decide whether a filter applies.
    ''' </summary>
    Private m_DeviceFilterCombo As ToolStripComboBox
    Private Const DEFAULT_INTERVAL As Integer = 120
    Private m_DoOnlineCheck As Boolean = True
    ''' <summary>
    ''' Probe interval in seconds; it is multiplied by 1000 for the timer, so the default of 120
    ''' becomes 120000 ms between passes.
    ''' </summary>
    Private m_OnlineCheckInterval As Integer = DEFAULT_INTERVAL
    ''' <summary>
    ''' Ids of the extra grid columns, in display order; the id at position i is shown in grid
    ''' column i + 2.
    ''' </summary>
    Private m_ViewItemList As StringCollection
    Private m_ItemLabelTable As Hashtable

    ''' <summary>
    ''' Handles buttons on the bulk and extra tabs. Unlike the toolbar, this ignores the grid
    ''' selection: each device in m_DeviceList that the action accepts on its own and that passes
    ''' HasAuthority is added, so the event can target many devices or none.
    ''' </summary>
    Private Sub AdvancedActionButtonClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedButton As Button = DirectCast(sender, Button)
        Dim event1 As New CLaunchEvent
        Dim act As CAction = clickedButton.Tag
        ' The action is tested on a one-device list for each device, so one device that fails is
        ' left out without blocking the others.
        For Each devBean As Bean In Me.m_DeviceList
            Dim devlist As New List(Of Bean)
            devlist.Add(devBean)
            Dim deviceOID As String = devBean.GetValueAsString("sysObjectID")
            Dim openApiVersionList As String = devBean.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")
            If Not act.IsTarget(devlist) Then
                Continue For
            End If
            If Not act.HasAuthority(devBean) Then
                Continue For
            End If
            event1.SelectedDeviceList.Add(devBean.GetValueAsString("Key"))
        Next
        event1.Action = act
        RaiseEvent OnLaunchEventHandler(Me, event1)
    End Sub

    ''' <summary>
    ''' Menu counterpart of AdvancedActionButtonClickHandler, wired to the bulk and extra submenu
    ''' items. It uses the same per-device filtering over m_DeviceList and ignores senders that are
    ''' not menu items or that carry no action in Tag.
    ''' </summary>
    Private Sub AdvancedActionMenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf (sender) Is ToolStripMenuItem Then
            Exit Sub
        End If
        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If menuitem.Tag Is Nothing Then
            Exit Sub
        End If
        Dim event1 As New CLaunchEvent
        Dim act As CAction = menuitem.Tag
        For Each devBean As Bean In Me.m_DeviceList
            Dim devlist As New List(Of Bean)
            devlist.Add(devBean)
            Dim deviceOID As String = devBean.GetValueAsString("sysObjectID")
            Dim openApiVersionList As String = devBean.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")
            If Not act.IsTarget(devlist) Then
                Continue For
            End If
            If Not act.HasAuthority(devBean) Then
                Continue For
            End If
            event1.SelectedDeviceList.Add(devBean.GetValueAsString("Key"))
        Next
        event1.Action = act
        RaiseEvent OnLaunchEventHandler(Me, event1)
    End Sub
    ''' <summary>
    ''' Basic-action menu and context-menu handler. It sends the keys of the selected grid rows as
    ''' they are and leaves target checks to updateMainLauncherButtonEnable, which disables items
    ''' that do not apply.
    ''' </summary>
    Private Sub MenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf (sender) Is ToolStripMenuItem Then
            Exit Sub
        End If
        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If menuitem.Tag Is Nothing Then
            Exit Sub
        End If
        Dim event1 As New CLaunchEvent
        Dim row As DataGridViewRow
        For Each row In DeviceDataGridView.SelectedRows
            event1.SelectedDeviceList.Add(Convert.ToString(row.Tag))
        Next
        Dim act As CAction = menuitem.Tag
        event1.Action = act
        RaiseEvent OnLaunchEventHandler(Me, event1)
    End Sub
    ''' <summary>
    ''' Only ToolStripButtons launch; separators, labels and the filter combo on the same strip also
    ''' raise ItemClicked and are ignored here.
    ''' </summary>
    Private Sub MainToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainToolStrip.ItemClicked
        If Not TypeOf (e.ClickedItem) Is ToolStripButton Then
            Exit Sub
        End If
        FireLaunch(DirectCast(e.ClickedItem, ToolStripButton))
    End Sub

    ''' <summary>
    ''' Raises the launch for a toolbar button using the selected rows' keys. RaiseEvent runs the
    ''' handlers synchronously, so the wait cursor stays for as long as they run.
    ''' </summary>
    Private Sub FireLaunch(ByVal item As ToolStripButton)
        Dim event1 As New CLaunchEvent
        Me.Cursor = Cursors.WaitCursor
        Dim row As DataGridViewRow
        For Each row In DeviceDataGridView.SelectedRows
            event1.SelectedDeviceList.Add(Convert.ToString(row.Tag))
        Next
        Dim act As CAction = item.Tag
        event1.Action = act
        RaiseEvent OnLaunchEventHandler(Me, event1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A double-click on a data row (a header double-click gives RowIndex -1) launches only the
    ''' first ToolStripButton on the strip. The loop exits after that first button whether or not it
    ''' is enabled. Because updateHomeMenu adds its buttons before updateMainPanel, that first
    ''' button is the first home action when a home group exists.
    ''' </summary>
    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick
        If e.RowIndex < 0 Then
            Return
        End If
        Dim item As ToolStripItem
        For Each item In MainToolStrip.Items
            If Not TypeOf (item) Is ToolStripButton Then
                Continue For
            End If
            If item.Enabled Then
                FireLaunch(DirectCast(item, ToolStripButton))
            End If
            Exit For
        Next
    End Sub
#Region "デバイス監視用メソッド、プロパティ"
    ''' <summary>
    ''' Runs on the worker thread with the device list passed to RunWorkerAsync. For each device it
    ''' probes SNMP, updates the support-function cache and the online key set, then marshals a row
    ''' update to the UI. Cancellation is checked before each device, so CancelAsync takes effect
    ''' between probes rather than during one.
    ''' </summary>
    Private Sub OnlineCheckBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles OnlineCheckBackgroundWorker.DoWork
        ' A single COnlineCheck is reused; Port, community, context and user name are set again
        ' for every device before its probe.
        Dim onlineCheck As New COnlineCheck
        Dim device As CSNMPDevice = Nothing
        Try
            Dim beanlist As List(Of Bean) = DirectCast(e.Argument, List(Of Bean))
            For Each tempbean As Bean In beanlist
                Try

                    ' Cleared at the start of each device so a device without SNMP settings cannot
                    ' inherit the previous device's probe result.
                    device = Nothing
                    If Me.OnlineCheckBackgroundWorker.CancellationPending Then
                        e.Cancel = True
                        Return
                    End If
                    ' Devices managed as local files are never probed; their grid rows keep the
                    ' local-file icon set by updateDeviceList.
                    If tempbean.GetValueAsBoolean("IsLocalFileManagement") Then
                        Continue For
                    End If
                    Dim snmpBean As Bean = tempbean.GetValueAsBean("SNMP")

                    If snmpBean IsNot Nothing Then
                        onlineCheck.Port = snmpBean.GetValueAsInteger("SnmpUdpPort")
                        onlineCheck.CommunityName = snmpBean.GetValueAsString("SnmpReadCommunityName")
                        onlineCheck.ContextName = snmpBean.GetValueAsString("SnmpV3ContextName")
                        onlineCheck.UserName = snmpBean.GetValueAsString("SnmpV3DiscoveryUserName")
                        Dim hostName As String = Convert.ToString(tempbean.GetValue("HostAddress"))
                        ' A device whose bean has no SNMP sub-bean keeps device = Nothing, which
                        ' makes isOnline return False and removes its key from both collections.
                        device = onlineCheck.GetSnmpDevice(hostName, False)
                    End If

                    Dim key As String = tempbean.GetValueAsString("Key")

                    If device IsNot Nothing Then
                        m_SupportFunctionList(key) = device.SupportFunction
                    Else
                        If m_SupportFunctionList.Contains(key) Then
                            m_SupportFunctionList.Remove(key)
                        End If
                    End If

                    ' While the form is hidden, the support-function cache is still refreshed, but
                    ' the online key set and the grid are left untouched for that device.
                    If Me.Visible = False Then
                        Continue For
                    End If

                    Dim isDeviceOnline As Boolean = isOnline(tempbean, device)

                    ' The row update works on a copy, so the probed sysObjectID and OpenAPI URIs
                    ' do not change the application's list here; updateDeviceStatus decides what
                    ' is persisted.
                    Dim updateBean As Bean = tempbean.Copy
                    If isOnline(tempbean, device) Then
                        ' isOnline returned True only when device is not Nothing, so SysOID can be
                        ' read without a null check.
                        updateBean.SetValue("sysObjectID", device.SysOID)

                        Dim openApi As Bean = updateBean.GetValueAsBean("OpenAPI")
                        If openApi IsNot Nothing AndAlso device IsNot Nothing Then
                            openApi.SetValue("OpenApiUri", device.OpenApiUri)
                            openApi.SetValue("OpenApiSslUri", device.OpenApiSslUri)
                        End If

                        ' Runs against the copy once its OpenAPI URIs have been filled in from the
                        ' probe.
                        Call CGetOpenApiVersion.GetOpenApiVersion(updateBean)

                        SyncLock Me.m_OnlineDeviceKeyList.SyncRoot
                            If Not Me.m_OnlineDeviceKeyList.Contains(key) Then
                                Me.m_OnlineDeviceKeyList.Add(key)
                            End If
                        End SyncLock

                    Else

                        SyncLock Me.m_OnlineDeviceKeyList.SyncRoot
                            If Me.m_OnlineDeviceKeyList.Contains(key) Then
                                Me.m_OnlineDeviceKeyList.Remove(key)
                            End If
                        End SyncLock
                    End If

                    ' Invoke blocks until the UI thread has handled the row. An exception for one
                    ' device is traced and the loop goes on with the next device; a pass that an
                    ' exception ends counts as not cancelled, so RunWorkerCompleted re-arms the timer.
                    Me.Invoke(New updateDeviceStatusDelegate(AddressOf updateDeviceStatus), key, isDeviceOnline, updateBean)

                Catch devExp As Exception
                    ' The trace captures a failure for one device, such as an unreachable host or
                    ' a failed Invoke, and the next device is processed.
                    System.Diagnostics.Trace.WriteLine(devExp.ToString())
                End Try
            Next
        Catch exp As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stops scheduling and requests cancellation of a running pass. RunWorkerCompleted then sees
    ''' Cancelled or CancellationPending and does not restart the timer, so checks stay off until
    ''' RefleshDeviceList or another pass starts them.
    ''' </summary>
    Public Sub AbortOnlineCheck()
        If Timer1 IsNot Nothing Then
            Timer1.Stop()
        End If
        If OnlineCheckBackgroundWorker Is Nothing Then
            Exit Sub
        End If
        If OnlineCheckBackgroundWorker.IsBusy Then
            OnlineCheckBackgroundWorker.CancelAsync()
        End If
    End Sub
    ''' <summary>
    ''' A device counts as online only if the probe answered and its reported MAC matches the stored
    ''' one after dots and colons are removed and letters are uppercased. For example,
    ''' "00:1a:2b:3c:4d:5e" and "001A.2B3C.4D5E" both become "001A2B3C4D5E" and match. A responding
    ''' host with a different MAC counts as offline.
    ''' </summary>
    Private Function isOnline(ByVal info As Bean, ByVal snmpDevice As CSNMPDevice) As Boolean
        If snmpDevice Is Nothing OrElse snmpDevice.MacAddress Is Nothing Then
            Return False
        End If
        If info.GetValue("MacAddress") Is Nothing Then
            Return False
        End If
        Dim tMac As String = snmpDevice.MacAddress.Replace(".", String.Empty).Replace(":", String.Empty).ToUpper
        Dim mac As String = Convert.ToString(info.GetValue("MacAddress")).Replace(".", String.Empty).Replace(":", String.Empty).ToUpper
        If tMac.Equals(mac) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Re-arms the timer after a pass that was not cancelled. The second check covers a cancel
    ''' request that arrives after the last device was handled, when e.Cancelled is False. When
    ''' checks are disabled, nothing is scheduled.
    ''' </summary>
    Private Sub OnlineCheckBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) _
        Handles OnlineCheckBackgroundWorker.RunWorkerCompleted
        If e.Cancelled Then
            Exit Sub
        End If
        If Me.OnlineCheckBackgroundWorker.CancellationPending Then
            Exit Sub
        End If
        If m_DoOnlineCheck Then
            Me.Timer1.Interval = m_OnlineCheckInterval * 1000
            Me.Timer1.Start()
        End If
    End Sub
    ''' <summary>
    ''' The timer is stopped first, so a pass in progress is never overlapped by the next tick;
    ''' RunWorkerCompleted starts it again. If RunWorkerAsync throws, for example because the worker
    ''' is still busy, the catch restarts the timer so checking is not lost.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            Timer1.Stop()
            If m_DoOnlineCheck Then
                OnlineCheckBackgroundWorker.RunWorkerAsync(m_DeviceList)
            End If
        Catch exp As Exception
            Timer1.Start()
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Raised with a CLaunchEvent that carries the chosen CAction and the device keys. AutoExec is
    ''' True only for startup launches from LauncherView_Shown.
    ''' </summary>
    Public Event OnLaunchEventHandler As System.EventHandler(Of CLaunchEvent)

    ''' <summary>
    ''' Stopping the timer before cancelling keeps a tick from starting a new pass while the form
    ''' closes.
    ''' </summary>
    Private Sub LauncherView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Timer1 IsNot Nothing Then
            Timer1.Stop()
        End If

        ' オンラインチェック中なら中断
        If OnlineCheckBackgroundWorker IsNot Nothing Then
            If OnlineCheckBackgroundWorker.IsBusy Then
                OnlineCheckBackgroundWorker.CancelAsync()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads settings, the device list and the columns, then redraws the rows under the current
    ''' filter selection. Index 0 of the combo means show all; index n maps to BasicActionList(n -
    ''' 1), the same order InitFilterDropDown used to fill it. With checking enabled, the first
    ''' probe is scheduled after 1000 ms instead of the full interval.
    ''' </summary>
    Public Sub RefleshDeviceList()
        initOnlineCheckSetting()
        m_DeviceList = MainModule.MyApp.DeviceList

        ' Columns are rebuilt before the rows because updateDeviceList sizes its row array from
        ' the current column count.
        initDeviceListColumn()
        If m_DeviceFilterCombo Is Nothing Then
            updateDeviceList()
        Else
            Dim actlist As List(Of CAction) = MainModule.MyApp.BasicActionList
            Dim index As Integer = m_DeviceFilterCombo.SelectedIndex

            If index = 0 Then
                updateDeviceList()
            Else
                updateDeviceList(actlist(index - 1))
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        updateMainLauncherButtonEnable()
        Me.Cursor = Cursors.Default

        If Me.m_DoOnlineCheck Then
            Timer1.Interval = 1000
            Timer1.Start()
        Else
            updateDeviceListForNoCheckOnLine()
        End If
    End Sub

    ''' <summary>
    ''' Used when online checking is disabled. Each non-local row shown in the grid gets image 1 and
    ''' "-" as status text, so no online or offline claim is made; devices without a row are
    ''' skipped.
    ''' </summary>
    Private Sub updateDeviceListForNoCheckOnLine()
        For Each deviceBean As Bean In m_DeviceList
            If deviceBean.GetValueAsBoolean("IsLocalFileManagement") Then
                Continue For
            End If
            Dim key As String = deviceBean.GetValueAsString("Key")
            Dim row As DataGridViewRow = getTargetRow(key)
            If row Is Nothing Then
                Continue For
            End If
            row.Cells(0).Value = DeviceStatusImageList.Images(1)
            row.Cells(1).Value = "-"
        Next
    End Sub
    ''' <summary>
    ''' Builds all plugin-driven UI before the grid, so the filter combo exists when it is needed,
    ''' then fills the grid and starts the first check at once rather than waiting for the timer.
    ''' When no plugin manifests are loaded, the action tabs and menus are replaced by the reduced
    ''' layout from initNoPluginPanel.
    ''' </summary>
    Private Sub LauncherView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CCommonUI.InitFormCommonUi(Me, ToolTip1)
        Call CCommonUI.InitLabel(New Control() {Me.lblDeviceList}, Nothing)

        If MainTab.TabCount > 0 Then
            MainTab.TabPages(0).Text = My.Resources.DEVICELIST_MAINTAB_MAINSETTING
            MainTab.TabPages(0).ToolTipText = My.Resources.DEVICELIST_MAINTAB_MAINSETTING_TOOLTIP
        End If

        ' Shows a count of 0 until updateDeviceList writes the real number.
        lblCount.Text = String.Format(COUNT_LABEL, 0)

        If MainModule.MyApp.ManifestList.Count = 0 Then
            initNoPluginPanel()
        Else
            '動的にボタンを作る
            updateHomeMenu()
            updateMainPanel()
            updateBulkPanel()
            updateExtraActionTab()

        End If

        initOnlineCheckSetting()
        initDeviceListColumn()
        Me.updateDeviceList()
        updateMainLauncherButtonEnable()

        If Me.m_DoOnlineCheck Then
            OnlineCheckBackgroundWorker.RunWorkerAsync(m_DeviceList)
        Else
            updateDeviceListForNoCheckOnLine()
        End If

    End Sub
    ''' <summary>
    ''' Reads the enable flag and interval from the "onlinecheck" registry area. On first use, when
    ''' "docheck" is absent, it writes True and DEFAULT_INTERVAL before reading them back. Any
    ''' exception leaves the current field values, which start as True and 120.
    ''' </summary>
    Private Sub initOnlineCheckSetting()

        Dim keyenable As String = "docheck"
        Dim keyinterval As String = "interval"

        Try
            Dim reg As New CRegistry("onlinecheck")
            If reg.GetValue(keyenable) Is Nothing Then
                reg.SetValue(keyenable, True)
                reg.SetValue(keyinterval, DEFAULT_INTERVAL)
            End If
            Me.m_DoOnlineCheck = Convert.ToBoolean(reg.GetValue(keyenable))
            Me.m_OnlineCheckInterval = Convert.ToInt32(reg.GetValue(keyinterval))
        Catch exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Layout for a run without plugins: the lower split panel is collapsed, any second tab is
    ''' removed and the Function menu is hidden, since there are no actions to list.
    ''' </summary>
    Private Sub initNoPluginPanel()
        Me.SplitContainer1.MinimumSize = New Size(0, 100)
        Me.SplitContainer1.Panel2Collapsed = True
        If Me.MainTab.TabPages.Count > 1 Then
            Me.MainTab.TabPages.RemoveAt(1)
        End If
        Me.FunctionToolStripMenuItem.Visible = False
    End Sub
    ''' <summary>
    ''' Column 0 is an image column for the status icon and column 1 holds the status text; every id
    ''' in the view item list adds one column after them. An id with no entry in the label table
    ''' gets an empty header, because Convert.ToString(Nothing) returns an empty string.
    ''' </summary>
    Private Sub initDeviceListColumn()
        m_ViewItemList = MainModule.MyApp.GetDeviceViewItemList
        m_ItemLabelTable = MainModule.MyApp.ItemLabelTable
        DeviceDataGridView.Columns.Clear()
        DeviceDataGridView.Columns.Add(New DataGridViewImageColumn)
        DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_STATUS3)
        DeviceDataGridView.Columns(0).HeaderText = My.Resources.DEVICE_ITEMNAME_STATUS
        DeviceDataGridView.Columns(0).Width = 40
        DeviceDataGridView.Columns(1).Width = 100
        Dim index As Integer
        For index = 0 To m_ViewItemList.Count - 1
            Dim id As String = m_ViewItemList.Item(index)
            Dim labelText As String = Convert.ToString(m_ItemLabelTable.Item(id))
            Dim columnInex As Integer = DeviceDataGridView.Columns.Add(id, labelText)
            DeviceDataGridView.Columns(columnInex).Width = 100
        Next
    End Sub
    ''' <summary>
    ''' Keyboard and mouse selection changes both go through updateMainLauncherButtonEnable, so the
    ''' enabled state follows the rows currently selected.
    ''' </summary>
    Private Sub DeviceDataGridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        updateMainLauncherButtonEnable()
    End Sub

    Private Sub DeviceDataGridView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp
        updateMainLauncherButtonEnable()
    End Sub

#Region "デバイスリスト"

    ''' <summary>
    ''' Clears the grid and adds one row for each device with Visible set, with no action filter.
    ''' Rows of non-local devices use the same SSL- and OpenAPI-aware icon and text as the probe
    ''' updates, based on the current online key set; local-file devices get image 5 and the
    ''' local-file label.
    ''' </summary>
    Private Sub updateDeviceList()
        Dim local As Boolean
        m_DeviceList = MainModule.MyApp.DeviceList
        ' The array is sized to the current column count and reused for every row; each row
        ' overwrites all positions, and Rows.Add copies the values into the new row's cells.
        Dim cellvalues(DeviceDataGridView.Columns.Count - 1) As Object
        cellvalues(0) = DeviceStatusImageList.Images(1)
        cellvalues(1) = ""

        Dim rowIndex As Integer
        Dim key As String

        Dim interDeviceCount As Integer

        DeviceDataGridView.Rows.Clear()
        For Each deviceBean As Bean In m_DeviceList
            If Not deviceBean.GetValueAsBoolean("Visible") Then
                Continue For
            End If
            local = deviceBean.GetValueAsBoolean("IsLocalFileManagement")
            key = deviceBean.GetValueAsString("Key")
            If local = False Then
                SyncLock Me.m_OnlineDeviceKeyList.SyncRoot
                    cellvalues(0) = getDeviceStatusIcon(Me.m_OnlineDeviceKeyList.Contains(key), deviceBean)
                    cellvalues(1) = getDeviceStatusMessage(Me.m_OnlineDeviceKeyList.Contains(key), deviceBean)
                End SyncLock
            Else
                cellvalues(0) = DeviceStatusImageList.Images(5)
                cellvalues(1) = My.Resources.LABEL_MFP_LOCALFILE
            End If

            Dim i As Integer
            For i = 0 To Me.m_ViewItemList.Count - 1
                ' Item i goes into column i + 2, after the two status columns built in
                ' initDeviceListColumn.
                cellvalues(i + 2) = valueToDisplayString(deviceBean.GetValue(m_ViewItemList(i)))
            Next
            rowIndex = DeviceDataGridView.Rows.Add(cellvalues)
            ' The Key stored in Tag is how getTargetRow, the launch handlers and the selection
            ' helpers map a row back to a device.
            DeviceDataGridView.Rows(rowIndex).Tag = deviceBean.GetValueAsString("Key")
            interDeviceCount += 1
        Next
        lblCount.Text = String.Format(COUNT_LABEL, interDeviceCount)

    End Sub

    ''' <summary>
    ''' Turns a bean value into cell text. Nothing becomes an empty string, and any casing of "true"
    ''' or "false" becomes the localized yes or no label; for example, "False" shows the no label.
    ''' Other values pass through Convert.ToString.
    ''' </summary>
    Private Overloads Function valueToDisplayString(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Dim svalue As String = Convert.ToString(value)
        If "TRUE".Equals(svalue.ToUpper) Then
            Return My.Resources.ResourceManager.GetString("COMMON_LABEL_YES")
        End If
        If "FALSE".Equals(svalue.ToUpper) Then
            Return My.Resources.ResourceManager.GetString("COMMON_LABEL_NO")
        End If
        Return svalue
    End Function

    ''' <summary>
    ''' Filtered rebuild that lists only visible devices for which the action accepts the device,
    ''' the device passes HasAuthority and no registered hook rejects it. Each device is tested
    ''' alone through a one-element list that is cleared and refilled on every pass. Status here
    ''' uses only the plain online or offline icon and label, without the SSL and OpenAPI variants.
    ''' </summary>
    Private Sub updateDeviceList(ByVal targetAction As CAction)

        Dim local As Boolean
        Dim key As String
        Dim rowindex As Integer
        Dim rowcontent As Integer = 1

        Dim interDeviceCount As Integer

        m_DeviceList = MainModule.MyApp.DeviceList
        Dim cellvalues(DeviceDataGridView.Columns.Count - 1) As Object

        cellvalues(0) = DeviceStatusImageList.Images(1)
        cellvalues(1) = ""

        Dim columnContent As Integer

        Dim sysOID As String
        Dim devicelist As New List(Of Bean)
        DeviceDataGridView.Rows.Clear()
        For Each deviceBean As Bean In m_DeviceList
            If Not deviceBean.GetValueAsBoolean("Visible") Then
                Continue For
            End If
            devicelist.Clear()
            devicelist.Add(deviceBean)
            local = deviceBean.GetValueAsBoolean("IsLocalFileManagement")
            key = deviceBean.GetValueAsString("Key")
            sysOID = deviceBean.GetValueAsString("sysObjectID")
            If Not targetAction.IsTarget(devicelist) Then
                Continue For
            End If
            If Not isTarget(targetAction, devicelist) Then
                Continue For
            End If

            If local = False Then
                Dim isKeyOnline As Boolean
                SyncLock Me.m_OnlineDeviceKeyList.SyncRoot
                    isKeyOnline = m_OnlineDeviceKeyList.Contains(key)
                End SyncLock
                If isKeyOnline Then
                    cellvalues(0) = DeviceStatusImageList.Images(0)
                    cellvalues(1) = My.Resources.LABEL_MFP_ONLINE
                Else
                    cellvalues(0) = DeviceStatusImageList.Images(1)
                    cellvalues(1) = My.Resources.LABEL_MFP_OFFLINE
                End If
            Else
                cellvalues(0) = DeviceStatusImageList.Images(5)
                cellvalues(1) = My.Resources.LABEL_MFP_LOCALFILE
            End If


            Dim i As Integer
            For i = 0 To Me.m_ViewItemList.Count - 1

                cellvalues(i + 2) = valueToDisplayString(deviceBean.GetValue(m_ViewItemList(i)))

            Next
            rowindex = DeviceDataGridView.Rows.Add(cellvalues)
            interDeviceCount = interDeviceCount + 1
            DeviceDataGridView.Rows(rowindex).Tag = key


        Next
        lblCount.Text = String.Format(COUNT_LABEL, interDeviceCount)

    End Sub
#End Region


#Region "メインパネル"

    ''' <summary>
    ''' Adds a "home" group of toolbar buttons for the startup plugin's actions. The group appears
    ''' only when a startup plugin id is set and at least two manifests are loaded. Buttons only are
    ''' added (addMenu False), and updateMainPanel later adds every basic action again, so home
    ''' actions also appear in the main group.
    ''' </summary>
    Private Sub updateHomeMenu()
        Dim homeID As String = MainModule.MyApp.StartupPluginID
        If homeID Is Nothing Then
            Exit Sub
        End If
        If String.Empty.Equals(homeID) Then
            Exit Sub
        End If

        If MainModule.MyApp.ManifestList.Count < 2 Then
            Exit Sub
        End If

        Dim actionList As List(Of CAction) = MainModule.MyApp.BasicActionList

        Me.MainToolStrip.Items.Add(New ToolStripSeparator)
        Me.MainToolStrip.Items.Add(CUIUtility.CreateToolStripLabel(My.Resources.LABEL_LAUNCH_HOME))
        Me.MainToolStrip.Items.Add(New ToolStripSeparator)
        Dim index As Integer = 0
        For Each action As CAction In actionList
            If homeID.Equals(action.pluginid) Then
                addActionToMainTab(action, index, False)
                index = index + 1
            End If
        Next

    End Sub


    ''' <summary>
    ''' メインタブにセット
    ''' </summary>
    Private Sub updateMainPanel()

        ' A labelled group is added with one toolbar button for each basic action, followed by the
        ' device filter combo.
        Dim actionList As List(Of CAction) = MainModule.MyApp.BasicActionList
        Me.MainToolStrip.Items.Add(New ToolStripSeparator)
        Me.MainToolStrip.Items.Add(CUIUtility.CreateToolStripLabel(My.Resources.LABEL_SELECTFUNCTION))
        Me.MainToolStrip.Items.Add(New ToolStripSeparator)

        Dim index As Integer = 0
        For Each action As CAction In actionList

            addActionToMainTab(action, index)
            index = index + 1

        Next
        'MFP全体をフィルタするドロップダウンリストボックスを配置
        Me.InitFilterDropDown()

    End Sub

    ''' <summary>
    ''' 一括設定
    ''' </summary>
    Private Sub updateBulkPanel()

        ' Adds the bulk-settings tab and its Function submenu only when bulk actions exist. The
        ' submenu's accelerator is built from its position in the Function menu, and each action's
        ' button and menu item get their position in the bulk list.
        Dim bulkActionList As List(Of CAction) = MainModule.MyApp.BulkActionList
        Dim parentMenu As ToolStripItem
        If bulkActionList.Count > 0 Then
            Dim bulkTabPage As New TabPage(My.Resources.LABEL_BULKSETTING)
            Dim actionPanel As New FlowLayoutPanel
            actionPanel.Dock = DockStyle.Fill
            bulkTabPage.Controls.Add(actionPanel)
            MainTab.TabPages.Add(bulkTabPage)
            parentMenu = FunctionToolStripMenuItem.DropDownItems.Add(My.Resources.LABEL_BULKSETTING)
            parentMenu.Text = CUIUtility.setAccKey(parentMenu.Text, Me.FunctionToolStripMenuItem.DropDownItems.IndexOf(parentMenu))
            Dim cnt As Integer = 0

            For Each action As CAction In bulkActionList
                addActionToBulkTab(actionPanel, action, parentMenu, cnt)
                cnt = cnt + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates one tab and one Function submenu for each category, in category list order. The
    ''' tab's Tag keeps the category id, and a category missing from the label table gets an empty
    ''' title.
    ''' </summary>
    Private Sub updateExtraActionTab()

        Dim actionCategoryList As StringCollection = MainModule.MyApp.OtherAdvancedActionCategoryList
        Dim actionLabelTable As Hashtable = MainModule.MyApp.OtherAdvancedActionLabelTable
        Dim parentMenu As ToolStripItem
        For Each categoryID As String In actionCategoryList
            Dim categoryLabel As String = Convert.ToString(actionLabelTable(categoryID))
            Dim actionList As List(Of CAction) = MainModule.MyApp.OtherAdvancedActionManifest(categoryID)
            Dim categoryTabPage As New TabPage(categoryLabel)
            categoryTabPage.Tag = categoryID
            Dim actionPanel As New FlowLayoutPanel
            actionPanel.Dock = DockStyle.Fill
            categoryTabPage.Controls.Add(actionPanel)
            MainTab.TabPages.Add(categoryTabPage)
            parentMenu = New ToolStripMenuItem(categoryLabel)
            Dim index As Integer = Me.FunctionToolStripMenuItem.DropDownItems.Add(parentMenu)
            parentMenu.Text = CUIUtility.setAccKey(parentMenu.Text, index)
            Dim cnt As Integer = 0

            For Each action As CAction In actionList
                addActionToExtraTab(action, actionPanel, parentMenu, cnt)
                cnt = cnt + 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds a toolbar button for the action and, unless addMenu is False, a Function menu item and
    ''' a context-menu item. Two separate menu items are created because a ToolStripItem can belong
    ''' to only one owner collection at a time.
    ''' </summary>
    Private Sub addActionToMainTab(ByVal action As CAction, ByVal accindex As Integer, Optional ByVal addMenu As Boolean = True)

        If action Is Nothing Then
            Exit Sub
        End If
        Dim mfpRangeUtil As New CMfpRangeUtility(action)

        ' The icon path is plain string concatenation, so the library path must already end with a
        ' directory separator.
        Dim imageFile As String = action.runtime.library.FullPath & action.icon
        Dim actionTag As String = String.Format("{0}.{1}.{2}", action.pluginid, action.extensionid, action.id)
        If addMenu Then
            Dim actionMenu As ToolStripMenuItem = CUIUtility.CreateMenuItem(action, imageFile, accindex)
            actionMenu.ToolTipText = ""
            AddHandler actionMenu.Click, AddressOf MenuClickHandler
            Me.FunctionToolStripMenuItem.DropDownItems.Add(actionMenu)
            actionMenu = CUIUtility.CreateMenuItem(action, imageFile, accindex)
            AddHandler actionMenu.Click, AddressOf MenuClickHandler
            Me.FunctionContextMenu.Items.Add(actionMenu)

        End If

        ' FireLaunch and updateMainLauncherButtonEnable read this button's Tag as the CAction.
        Me.MainToolStrip.Items.Add(CUIUtility.CreateToolStripButton(action, imageFile, False))

    End Sub

    ''' <summary>
    ''' 一括設定アイテム追加
    ''' </summary>
    Private Sub addActionToBulkTab(ByVal targetPanel As Panel, ByVal action As CAction, ByVal parentMenu As ToolStripItem, ByVal accIndex As Integer)
        If action Is Nothing Then
            Exit Sub
        End If
        ' Image.FromFile is called twice with this path, once for the button and once for the menu
        ' item; a missing or unreadable file throws and is not caught here, which stops the
        ' remaining layout.
        Dim imageFile As String = action.PluginFolder & action.icon
        Dim actionTag As String = String.Format("{0}.{1}.{2}", action.pluginid, action.extensionid, action.id)
        Dim actionButton As New Button
        actionButton.Size = New Size(156, 103)
        actionButton.Text = vbNewLine & CUIUtility.setAccKey(action.label, accIndex)
        actionButton.Image = Image.FromFile(imageFile)
        actionButton.TextImageRelation = TextImageRelation.ImageAboveText
        actionButton.ImageAlign = ContentAlignment.TopCenter
        actionButton.Padding = New Padding(0, 6, 0, 0)
        ' The action kept in Tag is what AdvancedActionButtonClickHandler casts back when the
        ' button is clicked.
        actionButton.Tag = action
        AddHandler actionButton.Click, AddressOf AdvancedActionButtonClickHandler
        Me.ToolTip1.SetToolTip(actionButton, action.tooltip)
        targetPanel.Controls.Add(actionButton)

        Dim parentitem As ToolStripMenuItem
        parentitem = New ToolStripMenuItem(CUIUtility.setAccKey(action.label, accIndex))
        parentitem.Image = Image.FromFile(imageFile)
        parentitem.Tag = action
        parentitem.ToolTipText = ""
        AddHandler parentitem.Click, AddressOf AdvancedActionMenuClickHandler
        DirectCast(parentMenu, ToolStripMenuItem).DropDownItems.Add(parentitem)
    End Sub

    ''' <summary>
    ''' その他の重要タブ
    ''' </summary>
    Private Sub addActionToExtraTab(ByVal action As CAction, ByVal targetPanel As Panel, ByVal parentMenu As ToolStripItem, ByVal accIndex As Integer)
        ' Builds the same button and menu item as addActionToBulkTab, for one category tab and its
        ' submenu.
        If action Is Nothing Then
            Exit Sub
        End If
        Dim imageFile As String = action.PluginFolder & action.icon
        Dim actionTag As String = String.Format("{0}.{1}.{2}", action.pluginid, action.extensionid, action.id)
        Dim actionButton As New Button
        actionButton.Size = New Size(156, 103)
        actionButton.Text = vbNewLine & CUIUtility.setAccKey(action.label, accIndex)
        actionButton.Image = Image.FromFile(imageFile)
        actionButton.TextImageRelation = TextImageRelation.ImageAboveText
        actionButton.ImageAlign = ContentAlignment.TopCenter
        actionButton.Padding = New Padding(0, 6, 0, 0)
        actionButton.Tag = action
        actionButton.Visible = True
        AddHandler actionButton.Click, AddressOf AdvancedActionButtonClickHandler
        Me.ToolTip1.SetToolTip(actionButton, action.tooltip)
        targetPanel.Controls.Add(actionButton)

        Dim parentitem As ToolStripMenuItem
        parentitem = New ToolStripMenuItem(CUIUtility.setAccKey(action.label, accIndex))
        parentitem.Image = Image.FromFile(imageFile)
        parentitem.Tag = action
        parentitem.ToolTipText = ""
        AddHandler parentitem.Click, AddressOf AdvancedActionMenuClickHandler
        DirectCast(parentMenu, ToolStripMenuItem).DropDownItems.Add(parentitem)
    End Sub


#End Region

#Region "メインフィルタ"
    ''' <summary>
    ''' The combo's first item is "show all" and the others are action labels in BasicActionList
    ''' order; FilterDropDownChanged and RefleshDeviceList depend on that offset of one. Selecting
    ''' item 0 before the handler is attached keeps this setup from triggering a rebuild.
    ''' </summary>
    Private Sub InitFilterDropDown()

        Dim actionList As List(Of CAction) = MainModule.MyApp.BasicActionList
        Me.MainToolStrip.Items.Add(New ToolStripSeparator)
        Me.MainToolStrip.Items.Add(New ToolStripLabel(My.Resources.LABEL_MFPFILTER_BYFUNCTION))

        Me.m_DeviceFilterCombo = New ToolStripComboBox
        Me.m_DeviceFilterCombo.DropDownStyle = ComboBoxStyle.DropDownList
        Me.m_DeviceFilterCombo.ToolTipText = My.Resources.LABEL_MFPFILTER_BYFUNCTION_TOOLTIP
        Me.m_DeviceFilterCombo.Items.Add(My.Resources.LABEL_SHOWALL)
        For Each action As CAction In actionList
            Me.m_DeviceFilterCombo.Items.Add(action.label)
        Next

        Me.m_DeviceFilterCombo.MaxDropDownItems = Me.m_DeviceFilterCombo.Items.Count
        Me.m_DeviceFilterCombo.SelectedItem = Me.m_DeviceFilterCombo.Items(0)

        Me.MainToolStrip.Items.Add(Me.m_DeviceFilterCombo)
        AddHandler Me.m_DeviceFilterCombo.SelectedIndexChanged, AddressOf FilterDropDownChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the selected filter and then re-evaluates enablement, because the
    ''' rebuild clears the rows and their selection.
    ''' </summary>
    Private Sub FilterDropDownChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim actionList As List(Of CAction) = MainModule.MyApp.BasicActionList
        Dim index As Integer = DirectCast(sender, ToolStripComboBox).SelectedIndex

        If index = 0 Then

            Me.updateDeviceList()

        Else

            Me.updateDeviceList(actionList(index - 1))

        End If
        updateMainLauncherButtonEnable()
        m_DeviceList = MainModule.MyApp.DeviceList

    End Sub

#End Region
#Region "デバイス情報の更新"
    ''' <summary>
    ''' 各オンラインデバイスの状態を更新するイベントハンドラ
    ''' </summary>
    ''' <param name="key">更新対象のデバイスKey</param>
    ''' <param name="bOnline">オンライン・オフラインの状態</param>
    ''' <param name="oDeviceBean">デバイス情報</param>
    Private Sub updateDeviceStatus(ByVal key As String, ByVal bOnline As Boolean, ByVal oDeviceBean As Bean)
        ' Runs on the UI thread through Invoke from the worker. When the device is online, reports
        ' a non-blank sysObjectID and DeviceCanEdit allows it, a changed sysObjectID or Ioption is
        ' written into the application's device bean and the list is saved once. Afterwards the
        ' row's status cells, the sysObjectID column and the support-function column are
        ' refreshed. Any exception, including one from the support-function conversion, is caught
        ' so that a single bad update does not stop the caller.
        Try
            Dim sysOID As String
            Dim iopt As String
            Dim bIsSaveDeviceList As Boolean
            Dim iOpt2 As String
            Dim sysOIDDeviceList As String
            Dim supportFunctionIndex As Integer = -1
            Dim i As Integer
            For i = 0 To Me.m_ViewItemList.Count - 1

                If "SupportFunction".Equals(Me.m_ViewItemList(i)) Then
                    ' Two is added for the status icon and status text columns; -1 means the
                    ' column is not shown and its update is skipped.
                    supportFunctionIndex = i + 2
                    Exit For
                End If
            Next

            sysOID = oDeviceBean.GetValueAsString("sysObjectID")
            iopt = oDeviceBean.GetValueAsString("Ioption")
            bIsSaveDeviceList = False
            If bOnline AndAlso sysOID IsNot Nothing AndAlso sysOID.Trim.Length <> 0 _
                AndAlso MainModule.MyApp.GetMdiMainForm.DeviceCanEdit(String.Empty, key) Then

                ' getTargetDeviceBean returns the bean held in the application's own list, not a
                ' copy, so the SetValue calls below change the data that SaveDeviceList writes.
                Dim deviceBean As Bean = getTargetDeviceBean(key)
                If deviceBean IsNot Nothing Then
                    ' sysOID保存
                    sysOIDDeviceList = deviceBean.GetValueAsString("sysObjectID")
                    If Not sysOID.Equals(sysOIDDeviceList) Then

                        deviceBean.SetValue("sysObjectID", sysOID)
                        bIsSaveDeviceList = True
                    End If

                    ' Ioption保存
                    iOpt2 = deviceBean.GetValueAsString("Ioption")
                    If Not iopt.Equals(iOpt2) Then
                        deviceBean.SetValue("Ioption", iopt)
                        bIsSaveDeviceList = True
                    End If
                    If bIsSaveDeviceList Then
                        ' The list is saved at most once per update even when both values changed.
                        MainModule.MyApp.SaveDeviceList()
                    End If
                End If
            End If

            ' A device hidden by the current filter or by Visible has no row; the saved changes
            ' above still apply, but nothing is drawn.
            Dim targetRow As DataGridViewRow = getTargetRow(key)
            If targetRow Is Nothing Then
                Exit Sub
            End If

            targetRow.Cells(0).Value = getDeviceStatusIcon(bOnline, oDeviceBean)
            targetRow.Cells(1).Value = getDeviceStatusMessage(bOnline, oDeviceBean)

            If bIsSaveDeviceList Then
                Dim updateColIndex As Integer = -1
                ' Only the sysObjectID column is redrawn after a save; a changed Ioption is
                ' persisted but its column keeps the old text until the grid is rebuilt.
                updateColIndex = getTargetColIndex("sysObjectID")
                If updateColIndex > -1 Then
                    targetRow.Cells(updateColIndex).Value = sysOID
                End If

            End If

            If supportFunctionIndex > -1 Then

                If Me.m_SupportFunctionList.Contains(key) Then
                    targetRow.Cells(supportFunctionIndex).Value = _
                        getSupportFunctionDisplayString(Convert.ToString(m_SupportFunctionList(key)))
                End If
            End If

        Catch exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Status text for a device: offline gives the offline label. Online with an empty OpenAPI
    ''' version list gives the plain online label. Online with a version list and SslOn False gives
    ''' the online label plus the not-SSL suffix. The bean must contain an "OpenAPI" sub-bean.
    ''' </summary>
    Private Function getDeviceStatusMessage(ByVal isOnline As Boolean, ByVal oDeviceBean As Bean) As String
        Dim openApi As Bean = oDeviceBean.GetValueAsBean("OpenAPI")
        Dim sslOn As Boolean = openApi.GetValueAsBoolean("SslOn")
        Dim isAvailableOpenApi As Boolean = True
        If openApi.GetValueAsString("OpenApiVersionList").Length = 0 Then
            isAvailableOpenApi = False
        End If

        If isOnline Then
            If isAvailableOpenApi Then
                If sslOn Then
                    Return My.Resources.LABEL_MFP_ONLINE
                Else
                    Return My.Resources.LABEL_MFP_ONLINE + My.Resources.LABEL_MFP_NOT_SSL
                End If
            Else
                Return My.Resources.LABEL_MFP_ONLINE
            End If
        Else
            Return My.Resources.LABEL_MFP_OFFLINE
        End If
    End Function
    ''' <summary>
    ''' Picks the status icon using the same three-way test as getDeviceStatusMessage: offline gives
    ''' image 1, online without OpenAPI gives image 0, and online with OpenAPI gives image 6 when
    ''' SSL is on or image 7 when it is off.
    ''' </summary>
    Private Function getDeviceStatusIcon(ByVal isOnline As Boolean, ByVal oDeviceBean As Bean) As Image
        Dim openApi As Bean = oDeviceBean.GetValueAsBean("OpenAPI")
        Dim sslOn As Boolean = openApi.GetValueAsBoolean("SslOn")
        Dim isAvailableOpenApi As Boolean = True

        If openApi.GetValueAsString("OpenApiVersionList").Length = 0 Then
            isAvailableOpenApi = False
        End If

        If isOnline Then
            If isAvailableOpenApi Then
                If sslOn Then
                    Return DeviceStatusImageList.Images(6)
                Else
                    Return DeviceStatusImageList.Images(7)
                End If
            Else
                Return DeviceStatusImageList.Images(0)
            End If
        Else
            Return DeviceStatusImageList.Images(1)
        End If

    End Function
    ''' <summary>
    ''' Maps a view item id to its grid column using the same i + 2 offset as initDeviceListColumn;
    ''' it returns -1 when the item is not shown.
    ''' </summary>
    Private Function getTargetColIndex(ByVal id As String) As Integer
        Dim i As Integer
        For i = 0 To Me.m_ViewItemList.Count - 1
            If id.Equals(Me.m_ViewItemList(i)) Then
                Return i + 2
            End If
        Next
        Return -1
    End Function

    Private Function getTargetDeviceBean(ByVal key As String) As Bean
        For Each deviceBean As Bean In MainModule.MyApp.DeviceList
            If key.Equals(deviceBean.GetValueAsString("Key")) Then
                Return deviceBean
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' String.Equals(Object) matches only when Tag is a String with the same characters, which
    ''' holds because rows are tagged with the Key string. The search is linear over all rows.
    ''' </summary>
    Private Function getTargetRow(ByVal key As String) As DataGridViewRow
        Dim row As DataGridViewRow
        For Each row In Me.DeviceDataGridView.Rows
            If key.Equals(row.Tag) Then
                Return row
            End If
        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Turns the numeric SupportFunction value into a comma-separated list of labels. A flag's
    ''' label is included when all bits of that flag are set; for example, "5" has bits 0x1 and 0x4
    ''' and gives "Printer, Scan". "0" gives an empty string and non-numeric text gives "-". A
    ''' number outside the Int16 range makes Convert.ToInt16 throw.
    ''' </summary>
    Private Shared Function getSupportFunctionDisplayString(ByVal value As String) As String
        If Not IsNumeric(value) Then
            Return "-"
        End If
        Dim nValue As Short = Convert.ToInt16(value)
        Dim VALUE_MFP As Short() = _
                    {&H1S, _
                        &H2S, _
                        &H4S, _
                        &H8S, _
                        &H100S, _
                        &H200S, _
                        &H400S}
        Dim LABEL_MFP As String() =
            {"Printer",
                "Copy",
                "Scan",
                "Fax",
                "I-Fax",
                "SIP-Fax",
                "IP-Fax"}
        Dim nSystemFunction As Integer
        Dim listFunc As New StringCollection

        For nSystemFunction = 0 To VALUE_MFP.Length - 1
            If getBitValue(nValue, VALUE_MFP(nSystemFunction)) Then
                listFunc.Add(LABEL_MFP(nSystemFunction))
            End If
        Next

        ' With no flags set, listFunc.Count - 1 is -1, which declares an empty array, so
        ' String.Join returns an empty string.
        Dim funcArray(listFunc.Count - 1) As String
        listFunc.CopyTo(funcArray, 0)
        value = String.Join(", ", funcArray)

        Return value
    End Function

    ''' <summary>
    ''' Returns True only when every bit of nCheckValue is also set in nValue; for single-bit flags
    ''' this is a plain bit test.
    ''' </summary>
    Private Shared Function getBitValue(ByVal nValue As Short, _
                                        ByVal nCheckValue As Short) As Boolean
        Dim nFlgCheck As Short = CInt(nValue) And CInt(nCheckValue)

        If nFlgCheck = nCheckValue Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

    ''' <summary>
    ''' ランチボタン活性化処理
    ''' </summary>
    Friend Sub updateMainLauncherButtonEnable()
        ' Enables each toolbar button, Function menu item and context-menu item whose action
        ' accepts the current selection and passes isTarget (authority for each selected device
        ' plus all hooks). With no selection, the empty list is still passed, so the action's
        ' IsTarget and the hooks decide. Function menu entries whose Tag holds no action, such as
        ' the bulk and category submenus, are skipped.
        Dim selectedCount As Integer = Me.DeviceDataGridView.SelectedRows.Count
        Dim selectedKey As String = String.Empty
        Dim selectDevice As Bean
        Dim isTargetlist As List(Of Bean) = getSelectedDeviceList()
        Dim sysOid As String = String.Empty
        Dim basicAction As CAction
        Dim isLocal As Boolean = False
        Dim openApiVer As String = String.Empty
        If selectedCount > 0 Then
            selectedKey = Convert.ToString(Me.DeviceDataGridView.SelectedRows(0).Tag)
            For Each deviceBean As Bean In m_DeviceList
                If selectedKey.Equals(Convert.ToString(deviceBean.GetValue("Key"))) Then
                    sysOid = Convert.ToString(deviceBean.GetValue("sysObjectID"))
                    isLocal = deviceBean.GetValueAsBoolean("IsLocalFileManagement")
                    openApiVer = deviceBean.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")
                    Exit For
                End If
            Next
        End If

        For Each item As ToolStripItem In Me.MainToolStrip.Items
            If TypeOf (item) Is ToolStripButton Then
                ' Every ToolStripButton on the main strip is assumed to carry a CAction in Tag;
                ' these buttons come only from addActionToMainTab.
                basicAction = DirectCast(item.Tag, CAction)
                If basicAction.IsTarget(isTargetlist) AndAlso isTarget(basicAction, isTargetlist) Then
                    item.Enabled = True
                Else
                    item.Enabled = False
                End If
            End If
        Next

        For Each item As ToolStripItem In Me.FunctionToolStripMenuItem.DropDownItems
            If TypeOf (item) Is ToolStripMenuItem Then
                basicAction = DirectCast(item.Tag, CAction)
                If basicAction Is Nothing Then
                    Continue For
                End If
                If basicAction.IsTarget(isTargetlist) AndAlso isTarget(basicAction, isTargetlist) Then
                    item.Enabled = True
                Else
                    item.Enabled = False
                End If
            End If
        Next
        For Each item As ToolStripItem In Me.FunctionContextMenu.Items
            If TypeOf (item) Is ToolStripMenuItem Then
                basicAction = DirectCast(item.Tag, CAction)
                If basicAction Is Nothing Then
                    Continue For
                End If
                If basicAction.IsTarget(isTargetlist) AndAlso isTarget(basicAction, isTargetlist) Then
                    item.Enabled = True
                Else
                    item.Enabled = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns copies of the beans whose Key matches a selected row, in m_DeviceList order rather
    ''' than selection order, so the target checks cannot change the stored beans.
    ''' </summary>
    Private Function getSelectedDeviceList() As List(Of Bean)
        Dim selectedKeys As StringCollection = New StringCollection
        Dim selectedList As List(Of Bean) = New List(Of Bean)
        Dim row As DataGridViewRow
        For Each row In Me.DeviceDataGridView.SelectedRows
            selectedKeys.Add(Convert.ToString(row.Tag))
        Next
        For Each deviceBean As Bean In m_DeviceList
            If selectedKeys.Contains(deviceBean.GetValueAsString("Key")) Then
                selectedList.Add(deviceBean.Copy)
            End If
        Next
        Return selectedList
    End Function

    ''' <summary>
    ''' Combines two checks: HasAuthority must hold for each device in the list, and each hook
    ''' registered for the action must accept the whole list. The first failure returns False, and
    ''' an empty list fails only if a hook rejects it.
    ''' </summary>
    Private Function isTarget(ByVal action As CAction, ByVal deviceList As List(Of Bean)) As Boolean

        Dim actionkey As String = String.Format("{0}.{1}.{2}", action.pluginid, action.extensionid, action.id)
        For Each deviceBean As Bean In deviceList
            If Not action.HasAuthority(deviceBean) Then
                Return False
            End If
        Next

        Dim hooks As List(Of IIsTargetDeviceHook) = MainModule.MyApp.IsTargetDeviceHookList(action)
        For Each hook As IIsTargetDeviceHook In hooks
            If Not hook.IsTarget(deviceList) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' A right-click on a row outside the current selection clears the selection and selects the
    ''' clicked cell, so the context menu applies to that row. A right-click inside an existing
    ''' multi-row selection keeps it. Header cells, which have a negative index, are ignored.
    ''' </summary>
    Private Sub DeviceDataGridView_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseDown
        If e.Button <> Windows.Forms.MouseButtons.Right _
            Then
            Return
        End If
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
            Return
        End If

        Dim cell As DataGridViewCell = DeviceDataGridView(e.ColumnIndex, e.RowIndex)
        Dim row As DataGridViewRow = DeviceDataGridView.Rows(e.RowIndex)
        DeviceDataGridView.SuspendLayout()
        If DeviceDataGridView.SelectedRows.Contains(row) Then
            '何もしない
        Else
            DeviceDataGridView.ClearSelection()
            ' ClearSelection has just deselected the cell, so this toggle always selects it.
            cell.Selected = Not cell.Selected
        End If
        DeviceDataGridView.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Runs the configured auto-exec launches once for each application run. Launched is set only
    ''' after every entry has been fired; an exception skips the remaining entries and leaves the
    ''' flag False.
    ''' </summary>
    Private Sub LauncherView_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If MainModule.MyApp.Launched Then
            Exit Sub
        End If
        Try
            Dim settingitem As CAutoExec
            For Each settingitem In MainModule.MyApp.AutoExecSettingList
                FireLaunch(settingitem)
            Next
            MainModule.MyApp.Launched = True
        Catch exp As Exception
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Builds a launch from an auto-exec setting instead of the grid: the device keys come from the
    ''' setting's TargetDeviceList and AutoExec is set. Nothing is raised when the plugin, extension
    ''' and action ids do not resolve to an action.
    ''' </summary>
    Private Sub FireLaunch(ByVal setting As CAutoExec)
        Dim event1 As New CLaunchEvent
        event1.AutoExec = True
        Dim id As String
        If setting.TargetDeviceList IsNot Nothing Then
            For Each id In setting.TargetDeviceList.Key
                event1.SelectedDeviceList.Add(id)
            Next
        End If
        Dim action As CAction = Me.getAction(setting.pluginid, setting.extensionid, setting.actionid)
        If action Is Nothing Then
            Exit Sub
        End If
        event1.Action = action
        RaiseEvent OnLaunchEventHandler(Me, event1)
    End Sub
    ''' <summary>
    ''' Resolves an action by matching the manifest id, then the extension id, then the action id,
    ''' and returns the first match found in ManifestList order, or Nothing when any level has no
    ''' match.
    ''' </summary>
    Private Function getAction(ByVal pluginID As String, ByVal extensionID As String, ByVal actionID As String) As CAction
        Dim manifest As CPluginManifest
        For Each manifest In MainModule.MyApp.ManifestList
            If Not pluginID.Equals(manifest.id) Then
                Continue For
            End If
            Dim ext As CExtension
            For Each ext In manifest.ExtensionList
                If Not extensionID.Equals(ext.id) Then
                    Continue For
                End If
                Dim act As CAction
                For Each act In ext.action
                    If actionID.Equals(act.id) Then
                        Return act
                    End If
                Next
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Signature used with Me.Invoke so the worker thread can run updateDeviceStatus on the UI
    ''' thread with the key, the online flag and the updated bean copy.
    ''' </summary>
    Private Delegate Sub updateDeviceStatusDelegate(ByVal key As String, ByVal bOnline As Boolean, ByVal oDeviceBean As Bean)

End Class
End Namespace
