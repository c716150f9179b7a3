' Shows the registered devices in a grid and lets the user edit one device, bulk-set the
' administrator password or group name, delete devices after asking every delete hook, add a
' device by querying one address over SNMP, add devices from a discovery dialog or an import
' wizard, and refresh stored addresses from an SNMP discovery sweep. Three structures must stay in
' step: m_DeviceList, m_DeviceListHash keyed by the bean's "Key", and grid rows whose Tag holds
' that Key. Columns must be built before rows, because row value arrays are sized from the column
' count. Adding by address runs AppendDevice, then GetDeviceInfomation, then getDeviceInfo, which
' starts BackgroundWorker1; its DoWork queries the device, and its completion hands the result to
' showAppendForm on the UI thread.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.DeviceDiscover
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.DeviceSearch
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.Import
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.DeviceRegist.UpdateHostAddress

Namespace UI.DeviceRegist
Public Class DeviceList
    ''' <summary>
    ''' Used as a format string: updateCountLabel passes the number of registered devices as
    ''' argument 0.
    ''' </summary>
    Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL
    ''' <summary>
    ''' Read from MyApp.DeviceList by updateDeviceList and handed back in FormClosing. Edits,
    ''' additions and deletions made in this form act on this list.
    ''' </summary>
    Private m_DeviceList As List(Of Bean) = Nothing
    ''' <summary>
    ''' Maps a device Key to its Bean. Grid rows are resolved to beans through their Tag and this
    ''' table. updateDeviceList only adds or overwrites entries; it never clears the table.
    ''' </summary>
    Private m_DeviceListHash As New Hashtable
    ''' <summary>
    ''' Item names in column order. Index i of every row's value array and every cell index refers
    ''' to item i here.
    ''' </summary>
    Private m_ViewItemList As Specialized.StringCollection = Nothing
    Private m_ItemLabelTable As Hashtable = Nothing '項目名→ラベル
    Private m_ProgressForm As FCommonProgress = Nothing 'プログレスフォーム
    ''' <summary>
    ''' Fields 24–28 are set by AppendDevice from the host address dialog and read by
    ''' BackgroundWorker1_DoWork to build the SNMP query.
    ''' </summary>
    Private m_InputAddress As String = Nothing 'IP
    Private m_Community As String = Nothing 'Community
    Private m_V3User As String = Nothing 'V3User
    Private m_V3Context As String = Nothing 'V3Context
    Private m_Port As Integer 'Port
    ''' <summary>
    ''' Fresh bean from MyApp.GetNewDevice. DoWork fills it from the SNMP reply and returns it as
    ''' the worker result.
    ''' </summary>
    Private m_NewDeviceInfo As Bean = Nothing 'デバイス情報
    ''' <summary>
    ''' Registered beans whose discovered addresses differ from the stored ones.
    ''' m_DiscoveredDeviceListHash maps each of their Keys to a bean that holds the newly discovered
    ''' addresses.
    ''' </summary>
    Private m_DiscoveredDeviceList As List(Of Bean) = Nothing
    Private m_SnmpSettingManager As CSnmpSettingManager = Nothing
    Private m_SettingList As List(Of Hashtable) = Nothing
    ''' <summary>
    ''' Built once when the form is constructed, from the CoreDocumentFolder value of the
    ''' application context.
    ''' </summary>
    Private m_SettingFileName As String = MyApp.AppContext.GetValueAsString("CoreDocumentFolder") & "\searchsetting.bin" 'モデル、MACアドレス取得用（SNMP）
    Private m_DeviceDiscover As CDeviceDiscover = Nothing 'SNMP検索用
    Private m_DiscoveredDeviceListHash As Hashtable = Nothing
    ''' <summary>
    ''' Item names from the "DeviceRegistAddressOrder" setting. onDeviceDiscovered tries them in
    ''' this order when picking a host address for a discovered device.
    ''' </summary>
    Private m_AddressNameList() As String = Nothing
    ''' <summary>
    ''' Template bean. onDeviceDiscovered copies it for every matching device before filling the
    ''' copy from SNMP data.
    ''' </summary>
    Private m_TemporaryDeviceBean As Bean = Nothing
    ''' <summary>
    ''' Broadcast timeout for discovery. startDiscover also multiplies it by the number of search
    ''' ranges to set the progress form's initial time; for example, 3 ranges give 30.
    ''' </summary>
    Private Const TIME_OUT As Integer = 10
    ''' <summary>
    ''' Loaded from XML by initTargetDeviceDefine. onDeviceDiscovered uses it to skip devices whose
    ''' sysOID is not a target.
    ''' </summary>
    Private m_TargetDeviceDefine As AppOption.TargetDevice.DataProxy.CTargetDeviceDefine = Nothing
#Region "フォーム"
    ''' <summary>
    ''' Publishes the list as modified here back to MyApp, so adds, edits and deletes made in this
    ''' form are kept after it closes.
    ''' </summary>
    Private Sub DeviceList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MyApp.DeviceList = m_DeviceList
    End Sub
#End Region

#Region "ロード"
    ''' <summary>
    ''' ロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeviceList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'フォーム共通の初期化
        UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        'ラベルの初期化
        UIUtility.CCommonUI.InitLabel(New Control() {lblDeviceList}, Nothing)

        ' The context menu items reuse the button captions, so both show the same text.
        EditMenuItem.Text = EditButton.Text
        DeleteMenuItem.Text = DeleteButton.Text

        'デバイスリストの列の初期化
        initDeviceListColumn()
        'デバイスリストの更新
        updateDeviceList()
        'ボタンの利用可否を更新
        updateEnable()
    End Sub
    ''' <summary>
    ''' デバイスリストの列の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDeviceListColumn()
        '表示項目リスト
        m_ViewItemList = MyApp.GetDeviceViewItemList()
        '項目ラベル→項目名の変換用
        m_ItemLabelTable = MyApp.ItemLabelTable
        ' Columns are cleared first so that calling this again does not duplicate them. Each
        ' column's Name is the item key and its header is the label from ItemLabelTable. A key
        ' with no label gives an empty header, because Convert.ToString(Nothing) returns an empty
        ' string.
        DeviceDataGridView.Columns.Clear()
        'カラムの追加
        For i As Integer = 0 To m_ViewItemList.Count - 1
            Dim key As String = m_ViewItemList.Item(i)
            Dim label As String = System.Convert.ToString(m_ItemLabelTable(key))
            Dim itemIndex As Integer = DeviceDataGridView.Columns.Add(key, label)
            DeviceDataGridView.Columns(itemIndex).Width = 100
        Next
    End Sub
    ''' <summary>
    ''' デバイスリストの更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateDeviceList()
        ' Re-reads MyApp.DeviceList on every call, so rows reflect changes made elsewhere, for
        ' example by the import wizard.
        m_DeviceList = MyApp.DeviceList
        Dim isLocalFileManagement As Boolean
        ' One array, sized to the column count, is reused for every row. Each device overwrites
        ' all of its slots before Rows.Add is called.
        Dim values(DeviceDataGridView.Columns.Count - 1) As Object

        '一度クリア
        DeviceDataGridView.Rows.Clear()
        Dim rowIndex As Integer
        Dim deviceKey As String
        Dim index As Integer
        '登録内容を追加
        For Each target As Bean In m_DeviceList
            isLocalFileManagement = target.GetValueAsBoolean("IsLocalFileManagement")
            deviceKey = target.GetValueAsString("Key")
            For i As Integer = 0 To m_ViewItemList.Count - 1
                values(i) = valueToDisplayString(target.GetValue(m_ViewItemList.Item(i)))
            Next
            'indexは追加できた行の番号かな？
            rowIndex = DeviceDataGridView.Rows.Add(values)
            ' The row Tag carries the device Key. Edit, delete and selection code find the bean
            ' through this Tag and m_DeviceListHash, not through the row index.
            DeviceDataGridView.Rows(rowIndex).Tag = target.GetValueAsString("Key")
            index += 1
            m_DeviceListHash(target.GetValueAsString("Key")) = target
        Next
        'ステータス更新
        updateCountLabel()
    End Sub
    ''' <summary>
    ''' Turns a bean value into cell text. Nothing gives "". Any value whose text is "true" or
    ''' "false" in any letter case gives the localized yes or no label; for example, Boolean True
    ''' converts to "True", upper-cases to "TRUE", and shows the yes label. Anything else is shown
    ''' as Convert.ToString gives it.
    ''' </summary>
    Private Function valueToDisplayString(ByVal value As Object) As String
        If value Is Nothing Then
            Return ""
        End If

        Dim strValue As String = System.Convert.ToString(value)
        If "TRUE".Equals(strValue.ToUpper) Then
            Return My.Resources.ResourceManager.GetString("COMMON_LABEL_YES")
        End If
        If "FALSE".Equals(strValue.ToUpper) Then
            Return My.Resources.ResourceManager.GetString("COMMON_LABEL_NO")
        End If
        Return strValue
    End Function
    Private Sub updateCountLabel()
        ' Counts the registered list, not the grid rows, so callers must update m_DeviceList
        ' before calling this.
        lblCount.Text = String.Format(COUNT_LABEL, m_DeviceList.Count)
    End Sub
#End Region

#Region "編集"
    ''' <summary>
    ''' 編集
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        ' If the main form refuses any one selected device, the whole action is blocked and a
        ' warning is shown.
        If checkCanEdit() = False Then
            MessageBox.Show(My.Resources.DEVICELIST_WARNING_CANTEDIT, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' One selected row opens the full edit form. Several rows open the bulk password and
        ' group-name dialog. With no selection, only the button states are refreshed.
        If DeviceDataGridView.SelectedRows.Count = 1 Then
            EditDevice()
        ElseIf DeviceDataGridView.SelectedRows.Count > 1 Then
            EditAdminPassword()
        End If
        updateEnable()
    End Sub

    ''' <summary>
    ''' Asks the main form about each selected Key and stops at the first refusal. With no rows
    ''' selected the loop does not run, and the result is True.
    ''' </summary>
    Private Function checkCanEdit() As Boolean
        Dim deviceKey As String
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            deviceKey = System.Convert.ToString(row.Tag)
            If MyApp.GetMdiMainForm.DeviceCanEdit(String.Empty, deviceKey) = False Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' デバイス情報を編集
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EditDevice()
        'デバイス情報編集フォーム
        Dim form As EditDeviceForm = Nothing
        Try
            Dim deviceKey As String
            Dim rowIndex As Integer
            Dim target As Bean
            Try
                '選択行の情報を取得
                rowIndex = DeviceDataGridView.SelectedRows(0).Index
                deviceKey = System.Convert.ToString(DeviceDataGridView.SelectedRows(0).Tag)
                target = m_DeviceListHash(deviceKey)
                'デバイス情報フォームを表示
                form = New EditDeviceForm
                ' The form edits a copy, so Cancel leaves the stored bean unchanged. On OK the
                ' edited bean replaces it in the table, the grid and the list.
                form.TargetData = target.Copy
                form.StartPosition = FormStartPosition.Manual
                ' Places the dialog 15 pixels right of and below this form's top-left corner. The
                ' other dialogs here use the same offset.
                form.Location = New Point(Me.Left + 15, Me.Top + 15)
                If form.ShowDialog(Me) = DialogResult.OK Then
                    '更新されたデータをデータリストに入れる
                    m_DeviceListHash(DeviceDataGridView.SelectedRows(0).Tag) = form.TargetData
                    '更新データでリスト更新
                    target = form.TargetData
                    ' updateTarget rewrites the row cells and swaps the bean in m_DeviceList that
                    ' has the same Key.
                    updateTarget(rowIndex, target)
                End If
            Catch ex As Exception
            End Try
        Finally
            If form IsNot Nothing Then
                form.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Paper Deliveryを変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EditAdminPassword()
        ' Applies the settings from FAdminPasswordSetting to all selected devices at once. The
        ' beans in m_DeviceList are changed in place, so m_DeviceListHash, which refers to the
        ' same beans, sees the changes.
        Dim form As FAdminPasswordSetting = Nothing
        Dim selectedDeviceKeyList As New Specialized.StringCollection
        Dim adminPassword As String
        Dim groupName As String
        Try
            'パスワード、Paper Deliveryを設定するフォーム
            selectedDeviceKeyList = getSelectedDeviceKeyList()
            form = New FAdminPasswordSetting
            form.TargetDeviceKeyList = selectedDeviceKeyList
            form.DeviceList = m_DeviceList
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(Me.Left + 15, Me.Top + 15)
            ' Exit Try skips every change but still runs Finally, so the form is disposed.
            If form.ShowDialog(Me) = DialogResult.Cancel Then
                Exit Try
            End If
            Dim isAdminPasswordSaved As Boolean = form.IsAdminPasswordSaved
            Dim bSetPassword As Boolean = form.SetPassword
            adminPassword = form.AdministratorPassword
            Dim isGroupNameSaved As Boolean = form.IsGroupNameSaved
            groupName = form.GroupName

            'パスワード、Paper Deliveryを変更
            For Each deviceBean As Bean In m_DeviceList
                ' Only beans whose Key is in the selection are changed.
                If selectedDeviceKeyList.Contains(deviceBean.GetValueAsString("Key")) Then
                    ' The password and its saved flag are written only when the dialog asked to
                    ' set a password and the device is not under local file management. The group
                    ' name is applied on its own, whenever it was saved.
                    If bSetPassword = True Then
                        '2つMFPのadministrator passwordを一緒に設定する機能
                        If deviceBean.GetValueAsBoolean("IsLocalFileManagement") <> True Then
                            If deviceBean.GetValueAsBoolean("IsLocalFileManagement") <> True Then
                                deviceBean.SetValue("IsAdminPasswordSaved", isAdminPasswordSaved)
                                deviceBean.SetValue("AdministratorPassword", adminPassword)
                            End If
                        End If
                    End If
                    If isGroupNameSaved Then
                        deviceBean.SetValue("GroupName", groupName)
                    End If

                End If
            Next
            ' Rows are redrawn only when the group name changed. A password change updates the
            ' beans without refreshing any row.
            If isGroupNameSaved Then
                For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
                    Dim deviceKey As String = System.Convert.ToString(row.Tag)
                    Dim target As Bean = m_DeviceListHash(deviceKey)
                    updateTarget(row.Index, target)
                Next
            End If

        Catch ex As Exception
        Finally
            If form IsNot Nothing Then
                form.Dispose()
                form = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' デバイスリストの更新
    ''' </summary>
    ''' <param name="rowIndex"></param>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Private Sub updateTarget(ByVal rowIndex As Integer, ByVal target As Bean)
        ' Refreshes one grid row from the bean, writes its Key into the Tag and into the table,
        ' then replaces the first list entry with the same Key. If no list entry matches, the list
        ' is left as it was.
        Dim targetDeviceKey As String = target.GetValueAsString("Key")
        Dim isLocalFileManagement As Boolean = target.GetValueAsBoolean("IsLocalFileManagement")
        '更新データでDataGridView更新
        For i As Integer = 0 To m_ViewItemList.Count - 1
            DeviceDataGridView.Rows(rowIndex).Cells(i).Value = valueToDisplayString(target.GetValue(m_ViewItemList.Item(i)))
        Next
        DeviceDataGridView.Rows(rowIndex).Tag = target.GetValueAsString("Key")
        m_DeviceListHash(target.GetValueAsString("Key")) = target
        'データリストの該当デバイス情報更新
        Dim dev As Bean
        For i As Integer = 0 To m_DeviceList.Count - 1
            dev = m_DeviceList.Item(i)
            If targetDeviceKey.Equals(dev.GetValueAsString("Key")) Then
                m_DeviceList.Item(i) = target
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' デバイスリストの更新
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Private Sub updateTarget(ByVal target As Bean)
        ' Finds rows by their Tag rather than by index, and refreshes every row whose Tag equals
        ' the bean's Key.
        Dim targetDeviceKey As String = target.GetValueAsString("Key")
        Dim rowIndex As Integer

        For Each row As DataGridViewRow In DeviceDataGridView.Rows
            If targetDeviceKey.Equals(System.Convert.ToString(row.Tag)) Then
                rowIndex = row.Index
                updateTarget(rowIndex, target)
            End If
        Next
    End Sub
#End Region

#Region "追加"
    ''' <summary>
    ''' デバイスリストを更新
    ''' </summary>
    ''' <param name="info"></param>
    ''' <remarks></remarks>
    Private Function AddToDeviceList(ByVal info As Bean) As Integer
        ' Adds only the grid row and the table entry. Callers must add the bean to m_DeviceList
        ' themselves, or the count label and the list will not include it. Returns the index of
        ' the new row.
        Dim values(DeviceDataGridView.Columns.Count - 1) As Object
        Dim isLocalFileManagement As Boolean = info.GetValueAsBoolean("IsLocalFileManagement")
        Dim rowIndex As Integer
        Dim deviceKey As String = info.GetValueAsString("Key")
        'Loop through the collection and populate each cell
        For i As Integer = 0 To m_ViewItemList.Count - 1
            values(i) = valueToDisplayString(info.GetValue(m_ViewItemList.Item(i)))
        Next
        rowIndex = DeviceDataGridView.Rows.Add(values)
        DeviceDataGridView.Rows(rowIndex).Tag = info.GetValueAsString("Key")

        m_DeviceListHash(info.GetValueAsString("Key")) = info

        Return rowIndex
    End Function
    ''' <summary>
    ''' 新しいMFP追加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AppendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendButton.Click
        ' AppendDevice shows its dialogs modally and returns only after the device was added or
        ' the attempt ended, so the counts here are current.
        AppendDevice()
        'ステータス更新
        updateEnable()
        updateCountLabel()
    End Sub
#End Region

#Region "削除"
    ''' <summary>
    ''' 削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If checkCanEdit() = False Then
            MessageBox.Show(My.Resources.DEVICELIST_WARNING_CANTDELETE, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A No answer ends the action before any delete hook is asked.
        If MessageBox.Show(My.Resources.DEVICELIST_CONFIRM_DELETE, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' Two separate collections of the same selected Keys are built. The first goes to
        ' ConfirmDelete and the second to Deleted, so changes a hook makes to the first are not
        ' seen by Deleted.
        Dim selectedKeyList As Specialized.StringCollection = getSelectedDeviceKeyList()
        Dim selectedKeyList2 As Specialized.StringCollection = getSelectedDeviceKeyList()
        '選択MFP以外のMFPのBeanの一覧を作成
        Dim targetList As New List(Of Bean)
        For Each target As Bean In m_DeviceList
            targetList.Add(target.Copy)
        Next
        'AskToContinue
        '全てコールする必要があるため、FirstOrDefaultではダメ。
        'なので、いったんリストを取得してからループ
        Dim deleteHookList As List(Of IDeviceDeleteHook) = MyApp.DeviceDeleteHookList
        ' Each hook is initialised and then asked in turn. The first one that declines ends the
        ' deletion with nothing removed.
        For Each deleteHook As IDeviceDeleteHook In deleteHookList
            deleteHook.Init(MyApp.AppContext.Copy(), targetList)
            If deleteHook.ConfirmDelete(selectedKeyList) = False Then
                Return
            End If
        Next

        Dim rowIndex As Integer
        Dim deviceKey As String
        'まずデータリストから消す
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            rowIndex = row.Index
            deviceKey = System.Convert.ToString(row.Tag)
            Dim target As Bean = m_DeviceListHash(deviceKey)
            m_DeviceList.Remove(target)
        Next
        'データグリッドから消す
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            DeviceDataGridView.Rows.Remove(row)
        Next

        'Deleted
        For Each deleteHook As IDeviceDeleteHook In deleteHookList
            ' Every hook is told which Keys were deleted, after both the list and the grid have
            ' dropped them.
            deleteHook.Deleted(selectedKeyList2)
        Next

        'ボタンの利用可否を更新
        updateEnable()
        'ステータス更新
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' リストにある選択されたデバイスを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSelectedDeviceKeyList() As Specialized.StringCollection
        ' Keys come back in the order of the grid's SelectedRows collection.
        Dim deviceKeyList As New Specialized.StringCollection
        Dim deviceKey As String
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            deviceKey = System.Convert.ToString(row.Tag)
            deviceKeyList.Add(deviceKey)
        Next
        Return deviceKeyList
    End Function

    ''' <summary>
    ''' ダブルクリックされた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick
        ' A RowIndex of -1 is the header row. Routing through EditButton applies the same checks
        ' as a click. PerformClick does nothing while the button is disabled.
        If e.RowIndex >= 0 Then
            EditButton.PerformClick()
        End If
    End Sub
#End Region

#Region "MFP検索"
    ''' <summary>
    ''' 検索ボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim dialog As DeviceDiscover.DeviceDiscoverDialog = Nothing
        Try
            dialog = New DeviceDiscover.DeviceDiscoverDialog
            dialog.StartPosition = FormStartPosition.Manual
            dialog.Location = New Point(Me.Left + 15, Me.Top + 15)
            ' The dialog receives the registered list so it can compare found devices with what is
            ' already registered.
            dialog.RegisteredDeviceList = m_DeviceList
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Try
            End If
            Dim appendedDeviceList As List(Of Bean) = dialog.AppendedDeviceList
            Dim appendErrorDeviceKeyList As Specialized.StringCollection = dialog.AppendErrorDeviceKeyList
            Dim deviceKey As String
            For Each target As Bean In appendedDeviceList
                deviceKey = target.GetValueAsString("Key")
                ' Devices whose Keys the dialog reported as errors are skipped. All others are
                ' added to both the list and the grid.
                If appendErrorDeviceKeyList.Contains(deviceKey) Then
                    '追加結果画面で削除したMFPは除く
                    Continue For
                End If
                m_DeviceList.Add(target)
                AddToDeviceList(target)
            Next target
            'ボタンの利用可否を更新
            updateEnable()
            'ステータス更新
            updateCountLabel()
            '検索結果確認ダイアログ表示
            Dim dialogConfirmRegiste As New ConfirmRegistDialog()
            ' The confirmation dialog receives the full appended list together with the error
            ' Keys, so it can show both outcomes.
            dialogConfirmRegiste.AppendedDeviceList = appendedDeviceList '追加
            dialogConfirmRegiste.AppendErrorDeviceKeyList = appendErrorDeviceKeyList 'エラー
            dialogConfirmRegiste.ShowDialog(Me)
            dialogConfirmRegiste.Dispose()
        Catch ex As Exception
        Finally
            If dialog IsNot Nothing Then
                dialog.Dispose()
                dialog = Nothing
            End If
        End Try
    End Sub

#End Region

#Region "アクセス制限からのインポート"
    ''' <summary>
    ''' アクセス制限からインポート
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ImportFromAccessLimitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromAccessLimitButton.Click
        ' The wizard may change MyApp.DeviceList, so the grid is rebuilt from it afterward, not
        ' patched.
        Dim importWizard As New CImportWizard
        importWizard.Execute(Me)
        '更新されたかもしれないので行うこと
        updateDeviceList()
        'ボタンの利用可否を更新
        updateEnable()
        'ステータス更新
        updateCountLabel()
    End Sub

#End Region

#Region "データグリッドのマウスダウン"
    ''' <summary>
    ''' マウスカーソル下のセルを選択する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeviceDataGridView_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseDown
        ' Handles a right-click on a data cell.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim cell As DataGridViewCell = DeviceDataGridView.Item(e.ColumnIndex, e.RowIndex)
            Dim row As DataGridViewRow = DeviceDataGridView.Rows(e.RowIndex)

            DeviceDataGridView.SuspendLayout()

            ' A right-click inside the current selection keeps a multi-row selection, so the
            ' context menu acts on all of it. A click outside the selection clears it and selects
            ' only the clicked cell.
            If DeviceDataGridView.SelectedRows.Contains(row) Then
                'Ignore
            Else
                DeviceDataGridView.ClearSelection()
                cell.Selected = Not cell.Selected
            End If

            DeviceDataGridView.ResumeLayout()
        End If
    End Sub

#End Region

#Region "ボタンの利用可否"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateEnable()
        ' Edit and delete need at least one selected row. Updating host addresses needs at least
        ' one row in the grid. Import needs at least one entry in MyApp.ManifestList.
        Dim selectedCount As Integer = DeviceDataGridView.SelectedRows.Count
        Dim editEnable As Boolean = True
        Dim deleteEnable As Boolean = True
        Dim importFromAccessLimitEnable As Boolean = True
        Dim updateHostAddressEable As Boolean = True

        If selectedCount = 0 Then
            editEnable = False
            deleteEnable = False
        End If

        If DeviceDataGridView.Rows.Count = 0 Then
            updateHostAddressEable = False
        End If

        If MyApp.ManifestList.Count = 0 Then
            importFromAccessLimitEnable = False
        End If

        EditButton.Enabled = editEnable
        DeleteButton.Enabled = deleteEnable
        ImportFromAccessLimitButton.Enabled = importFromAccessLimitEnable
        UpdateHostAddressButton.Enabled = updateHostAddressEable
    End Sub

#End Region

#Region "コンテキストメニュー"
    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        ' The menu items copy the button states each time the menu opens, so their checks match
        ' the buttons.
        EditMenuItem.Enabled = EditButton.Enabled
        DeleteMenuItem.Enabled = DeleteButton.Enabled
    End Sub

    Private Sub EditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        EditButton.PerformClick()
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        DeleteButton.PerformClick()
    End Sub

#End Region

    Private Sub DeviceDataGridView_KeyUp(sender As Object, e As KeyEventArgs) Handles DeviceDataGridView.KeyUp
        ' Selection can change from the keyboard or the mouse, so button states are recomputed
        ' after either.
        updateEnable()
    End Sub


    Private Sub DeviceDataGridView_MouseUp(sender As Object, e As MouseEventArgs) Handles DeviceDataGridView.MouseUp
        updateEnable()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Try
            ' The form is disabled and shows a wait cursor while FormClosing hands the list back
            ' to MyApp.
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Me.Enabled = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Collects the address and SNMP credentials into fields that the worker thread reads, prepares
    ''' an empty device bean, and then runs the query. Finally disposes the dialog even when Cancel
    ''' returns early.
    ''' </summary>
    Private Sub AppendDevice()
        '入力ホスト名
        Dim hostAddressSetting As New FHostAddressSetting()
        Try
            If hostAddressSetting.ShowDialog(Me) = DialogResult.Cancel Then Return
            ''Nothing以外は必ずHostAddress
            m_InputAddress = hostAddressSetting.HostAddress
            ''Nothing以外は必ずCommunity
            m_Community = hostAddressSetting.Community
            ''Nothing以外は必ずV3User
            m_V3User = hostAddressSetting.V3User
            ''Nothing以外は必ずV3Context
            m_V3Context = hostAddressSetting.V3Context
            ''Port
            m_Port = hostAddressSetting.Port
            ''新しいデバイス
            m_NewDeviceInfo = MyApp.GetNewDevice()
            '情報取得
            GetDeviceInfomation()
        Catch ex As Exception
        Finally
            hostAddressSetting.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a modal progress form whose start procedure is getDeviceInfo. That form is closed by
    ''' TaskEnd from showAppendForm, from RunWorkerCompleted, or from getDeviceInfo after it gives
    ''' up.
    ''' </summary>
    Private Sub GetDeviceInfomation()
        Try
            Try
                'プログレスフォーム表示
                BackgroundWorker1.WorkerSupportsCancellation = True
                m_ProgressForm = New FCommonProgress
                '初期処理時間設定
                m_ProgressForm.SetInitializeProcessingTime(4)
                m_ProgressForm.SetStatusString(My.Resources.STATUS_PROCESSING_ACCESSTOMFP)
                m_ProgressForm.setStartProc(AddressOf getDeviceInfo)
                Application.DoEvents()
                Dim dialogResult As DialogResult = m_ProgressForm.ShowDialog(Me)
                ' On Cancel, the worker is asked to stop. The loop then polls IsBusy every 250 ms,
                ' for about 100 s at most. It pumps messages because a WinForms BackgroundWorker
                ' only clears IsBusy once its completion callback, posted to this UI thread, has
                ' run.
                If dialogResult = Windows.Forms.DialogResult.Cancel Then
                    If BackgroundWorker1 IsNot Nothing Then
                        BackgroundWorker1.CancelAsync()
                        For wait As Integer = 0 To 400 ' 250ms * 400 = 100s
                            Threading.Thread.Sleep(250)
                            If BackgroundWorker1.IsBusy = False Then
                                Exit For
                            End If
                            Application.DoEvents()
                        Next
                    End If
                    Threading.Thread.Sleep(500)
                End If

            Catch ex As Exception
            Finally
                If m_ProgressForm IsNot Nothing Then
                    m_ProgressForm.Dispose()
                End If
                m_ProgressForm = Nothing
            End Try
            'ループ注意
        Catch ex As Exception
        End Try
    End Sub

#Region " Delegate Functions"
    Private Delegate Sub showAppendFormDelegate(ByVal target As Object)
    ''' <summary>
    ''' Runs on the UI thread through Invoke. It closes the progress form first so the next dialogs
    ''' are not hidden behind it. Nothing means the query failed. A device already in m_DeviceList,
    ''' as judged by CDeviceUtility.IsDuplicate, is rejected before any edit form opens.
    ''' </summary>
    Private Sub showAppendForm(ByVal target As Object)
        'プログレスバーを閉じる
        If m_ProgressForm IsNot Nothing Then
            Try
                m_ProgressForm.TaskEnd()
            Catch ex As Exception
            End Try
        End If

        'targetがnull ならエラー
        If target Is Nothing Then
            'エラー表示
            MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '追加フォームを表示
        Dim newDevice As Bean = DirectCast(target, Bean)
        '重複かを判定 (シリアル必須)
        If CDeviceUtility.IsDuplicate(newDevice, m_DeviceList) Then
            '  重複、エラー
            MessageBox.Show(My.Resources.STATUS_ERROR_ALREADYREGISTEREDMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim editDeviceForm As EditDeviceForm = Nothing
        Try
            '  重複ではない
            editDeviceForm = New EditDeviceForm
            ' The user confirms or adjusts a copy. Only on OK is the edited bean added to the
            ' table, the list and the grid. The count label is refreshed later by
            ' AppendButton_Click.
            editDeviceForm.TargetData = newDevice.Copy
            editDeviceForm.StartPosition = FormStartPosition.Manual
            editDeviceForm.Location = New Point(Me.Left + 15, Me.Top + 15)
            If editDeviceForm.ShowDialog(Me) = DialogResult.OK Then
                '追加の場合 ここで追加
                newDevice = editDeviceForm.TargetData
                '更新されたデータをデータリストに入れる
                m_DeviceListHash(newDevice.GetValueAsString("Key")) = editDeviceForm.TargetData
                'データリスト更新
                m_DeviceList.Add(newDevice)
                'データグリッド更新
                AddToDeviceList(newDevice)
            End If
        Catch ex As Exception
        Finally
            If editDeviceForm IsNot Nothing Then
                editDeviceForm.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Parameterless delegate, used to marshal showConnectErrorMessage onto the UI thread.
    ''' </summary>
    Private Delegate Sub showMessage()

#End Region

#Region " Get Information"
    ''' <summary>
    ''' Makes up to 20 attempts, 500 ms apart, to start the worker. RunWorkerAsync throws while a
    ''' previous run is still busy, and tryToGetDeviceInfo turns that into False. Success here means
    ''' only that the worker started. After 20 failures the progress form is closed and the connect
    ''' error is shown through Invoke.
    ''' </summary>
    Private Sub getDeviceInfo()
        For retryCount As Integer = 1 To 20
            If tryToGetDeviceInfo() Then
                Exit Sub
            End If
            Threading.Thread.Sleep(500)
        Next retryCount
        '　失敗する場合
        If m_ProgressForm IsNot Nothing Then
            Try
                m_ProgressForm.TaskEnd()
            Catch ex As Exception
            End Try
        End If
        Me.Invoke(New showMessage(AddressOf showConnectErrorMessage))
    End Sub

    ''' <summary>
    ''' True means RunWorkerAsync accepted the request, not that the device answered.
    ''' </summary>
    Private Function tryToGetDeviceInfo() As Boolean
        Try
            If BackgroundWorker1 IsNot Nothing Then
                BackgroundWorker1.RunWorkerAsync()
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub showConnectErrorMessage()
        MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
#End Region

    ''' <summary>
    ''' Runs on the worker thread. It queries the entered address with the stored credentials and
    ''' port. Cancellation is checked after the SNMP query, after the OpenAPI version lookup, and at
    ''' the end; setting e.Cancel makes the completion handler return early. A reply counts only if
    ''' it has both a MAC address and a system description; otherwise the result is Nothing and the
    ''' connect error follows.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim device As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice = Nothing
        Dim getDeviceMibValueForRegistDevice As New DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.CGetDeviceMibValueForRegistDevice(m_InputAddress, m_Community, m_V3User, m_V3Context, m_Port)
        device = getDeviceMibValueForRegistDevice.GetSnmpDevice()
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
        If device IsNot Nothing AndAlso device.MacAddress IsNot Nothing AndAlso device.SysDescription IsNot Nothing Then
            CSnmpDeviceConverter.SnmpToBean(device, m_NewDeviceInfo)
            ''新しいデバイス情報にホスト名を入れる
            m_NewDeviceInfo.SetValue("HostAddress", m_InputAddress)
            ComControl.CGetOpenApiVersion.GetOpenApiVersion(m_NewDeviceInfo)
            If BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            ' The registration name is set last, once the SNMP fields and the OpenAPI version are
            ' in the bean.
            CSnmpDeviceConverter.UpdateRegistrationName(m_NewDeviceInfo)
            e.Result = m_NewDeviceInfo
        Else
            e.Result = Nothing
        End If

        'キャンセルされたとみなされる。なのでキャンセルされていない場合だけセットする。
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns early on cancellation, because the progress form was already closed by Cancel and
    ''' reading e.Result on a cancelled run throws.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If BackgroundWorker1.CancellationPending Then
            Exit Sub
        End If
        If e.Cancelled Then
            Exit Sub
        End If

        'ForceClose時にUIが開放されているにも関わらず呼ばれていることがある模様（原因調査中）
        Try
            ' If DoWork threw, Nothing is passed on, so showAppendForm shows the connect error.
            Invoke(New showAppendFormDelegate(AddressOf showAppendForm), New Object() {If(e.Error Is Nothing, e.Result, Nothing)})
        Catch ex As Exception
        Finally
            ' Calls TaskEnd again so the progress form closes even if Invoke failed before
            ' showAppendForm could call it.
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If
        End Try
    End Sub
#Region "Devcie"
    ''' <summary>
    ''' Update Host Address
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UpdateHostAddressButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateHostAddressButton.Click
        ' Loads the search ranges from the settings file, splits the address order on ';', and
        ' takes a template bean. It stops with a warning when no range is configured. The target
        ' definition is loaded before the user is asked to confirm the sweep.
        initSettingManager()
        m_AddressNameList = MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder").Split(";"c)
        m_TemporaryDeviceBean = MyApp.GetNewDevice
        If m_SnmpSettingManager.SettingList.Count = 0 Then
            'nothing message
            MessageBox.Show(My.Resources.MESSAGE_WARNING_SETDISCOVERYRANGE, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        initTargetDeviceDefine()
        Dim result As DialogResult = MessageBox.Show(My.Resources.MESSAGE_CONFIRM_STARTDISCOVERTARGET, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        startDiscover()
    End Sub
    ''' <summary>
    ''' Init System Setting Manager
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initSettingManager()
        m_SnmpSettingManager = New CSnmpSettingManager(m_SettingFileName)
        m_SnmpSettingManager.Init()
    End Sub
    ''' <summary>
    ''' start discover
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub startDiscover()
        ' Starts each sweep with an empty result list and table. The count label shows the
        ' registered count, not the discovered one.
        m_DiscoveredDeviceList = New List(Of Bean)
        m_DiscoveredDeviceListHash = New Hashtable()
        updateCountLabel()
        m_SettingList = m_SnmpSettingManager.SettingList
        Dim settingList As List(Of CSnmpSearchSetting) = CSnmpSearchSetting.ConvertSettingList(m_SettingList)
        m_DeviceDiscover = New CDeviceDiscover(settingList)
        m_DeviceDiscover.BroadcastTimeout = TIME_OUT
        RemoveHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        ' The handler receives every discovered device, and then a final event with DiscoverEnd
        ' set.
        AddHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        Try
            'プログレスフォーム表示
            m_ProgressForm = New FCommonProgress
            '初期処理時間設定
            m_ProgressForm.SetInitializeProcessingTime(m_DeviceDiscover.BroadcastTimeout * settingList.Count)
            m_ProgressForm.SetStatusString(My.Resources.STATUS_PROCESSING_DISCOVERY)
            ' The progress form runs discover, which blocks in Execute. It closes when
            ' onDeviceDiscovered sees DiscoverEnd and calls TaskEnd.
            m_ProgressForm.setStartProc(AddressOf discover)
            Application.DoEvents()
            Dim dialogResult As DialogResult = m_ProgressForm.ShowDialog(Me)
            ' On Cancel the search is stopped and no results are shown. Finally still disposes the
            ' progress form and refreshes the buttons.
            If dialogResult = Windows.Forms.DialogResult.Cancel Then
                If m_DeviceDiscover IsNot Nothing Then
                    m_DeviceDiscover.CancelSearch()
                End If
                Exit Sub
            End If
        Catch ex As Exception
        Finally
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing
            updateEnable()
        End Try
        ' An empty list means no registered device was found with changed addresses.
        If m_DiscoveredDeviceList.Count = 0 Then
            MessageBox.Show(My.Resources.MESSAGE_WARNING_UPDATETARGET, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        Dim updateHostAddressDialog As New UpdateHostAddressDialog
        updateHostAddressDialog.DeviceList = m_DiscoveredDeviceList
        updateHostAddressDialog.NewHostAddressTable = m_DiscoveredDeviceListHash
        Dim dresult As DialogResult = updateHostAddressDialog.ShowDialog(Me)
        ' Only a Yes answer applies changes, and only to the beans the dialog returns.
        If dresult = Windows.Forms.DialogResult.Yes Then
            Dim targetList As List(Of Bean) = updateHostAddressDialog.TargetDeviceList
            Dim newDevice As Bean
            DeviceDataGridView.SuspendLayout()
            For Each target As Bean In targetList
                ' Looks up, by the registered Key, the bean holding the discovered addresses. Its
                ' six address fields are copied onto the registered bean, and then every grid row
                ' with that Key is redrawn.
                newDevice = m_DiscoveredDeviceListHash(target.GetValueAsString("Key"))
                updateHostAddress(newDevice, target)
                updateTarget(target)
            Next
            DeviceDataGridView.ResumeLayout()
            MessageBox.Show(My.Resources.MESSAGE_UPDATEHOSTADDRESS_COMPLETED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        updateHostAddressDialog.Dispose()
        Try
        Catch ex As Exception
        Finally
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Runs as the progress form's start procedure and blocks until the sweep finishes or is
    ''' cancelled.
    ''' </summary>
    Private Sub discover()
        m_DeviceDiscover.Execute()
    End Sub
    Private Sub OnSearchEnd()
        If m_ProgressForm IsNot Nothing Then
            m_ProgressForm.TaskEnd()
        End If
    End Sub
    'SNMPについては処理を追加
    Private Sub onDeviceDiscovered(sender As Object, e As DeviceDiscoverEventArgs)

        ' The end event carries no device and only closes the progress form.
        If e.DiscoverEnd Then
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If
            Return
        End If
        Dim snmpDevice As CSnmpDevice = e.DiscoveredDevice
        Try
            ' Devices are ignored when their sysOID is not a target in the loaded definition, or
            ' when their system description is missing or empty.
            If m_TargetDeviceDefine.isTargetSysOid(snmpDevice.SysOID) = False Then
                Exit Sub
            End If
            If snmpDevice.SysDescription Is Nothing OrElse "".Equals(snmpDevice.SysDescription) Then
                Exit Sub
            End If
            Dim macAddress As String = snmpDevice.MacAddress
            ' A discovered device is matched to a registered one by exact, case-sensitive equality
            ' of the MAC address strings. Only the first registered match is handled.
            For Each target As Bean In m_DeviceList
                Dim beanMacAddress As String = target.GetValueAsString("MacAddress")
                If beanMacAddress.Equals(macAddress) Then
                    Dim newDevice As Bean = m_TemporaryDeviceBean.Copy
                    CSnmpDeviceConverter.SnmpToBean(snmpDevice, newDevice)
                    'HostAddress check
                    Dim hostAddress As String = Nothing
                    ' Tries the address items in the configured order. The first non-empty value
                    ' that CHostAddressCheck.UpdateHostAddress accepts ends the search.
                    For Each name As String In m_AddressNameList
                        hostAddress = newDevice.GetValueAsString(name)
                        If hostAddress IsNot Nothing AndAlso "".Equals(hostAddress) = False Then
                            'v4.1 Maintenance R5.1 #TT0038 adapt only new HostAddress
                            If ComControl.CHostAddressCheck.UpdateHostAddress(newDevice, hostAddress) Then
                                Exit For
                            End If
                            'v4.1 Maintenance R5.1 #TT0038 adapt only new HostAddress
                        End If
                    Next
                    ' A device is recorded only when at least one of its six address fields
                    ' differs. The new bean takes the registered Key so the two can be paired
                    ' later. Each Key is recorded once, even if the device is reported again.
                    If isSameAddress(target, newDevice) = False Then
                        Dim targetKey As String = target.GetValueAsString("Key")
                        newDevice.SetValue("Key", targetKey)
                        If m_DiscoveredDeviceListHash.Contains(targetKey) = False Then
                            m_DiscoveredDeviceList.Add(target)
                            m_DiscoveredDeviceListHash(targetKey) = newDevice
                        End If
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the target definition from NetworksetupTarget.xml in the application system folder.
    ''' LoadFromFile returns the populated object, which replaces the empty one, and Init runs on
    ''' the loaded instance.
    ''' </summary>
    Private Sub initTargetDeviceDefine()
        Dim filePath As String = MyApp.AppContext.GetValueAsString("AppSystemFolder") & "\NetworksetupTarget.xml"
        m_TargetDeviceDefine = New AppOption.TargetDevice.DataProxy.CTargetDeviceDefine()
        m_TargetDeviceDefine = CXmlUtil.LoadFromFile(filePath, m_TargetDeviceDefine)
        m_TargetDeviceDefine.Init()
    End Sub
#Region "IsSameDevices"

    ''' <summary>
    ''' Compares the six address fields in a fixed order and returns False at the first pair that
    ''' isSameValue rejects.
    ''' </summary>
    Private Shared Function isSameAddress(ByVal target1 As Bean, ByVal target2 As Bean) As Boolean
        Dim addressName() As String = New String() {"HostAddress", "IPv6Global", "IPv6Local", "IPv4", "DnsHostName", "SmbHostName"}
        Dim value1, value2, name As String
        'Address
        For Each name In addressName
            value1 = target1.GetValueAsString(name)
            value2 = target2.GetValueAsString(name)
            If isSameValue(value1, value2) = False Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' update HostAddress
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Private Shared Sub updateHostAddress(ByVal source As Bean, ByVal target As Bean)
        ' Overwrites all six address fields of the target with the source's values, including
        ' empty ones, so the registered bean takes the discovered addresses exactly.
        Dim addressName() As String = New String() {"HostAddress", "IPv6Global", "IPv6Local", "IPv4", "DnsHostName", "SmbHostName"}
        Dim name As String
        For Each name In addressName
            target.SetValue(name, source.GetValueAsString(name))
        Next
    End Sub
    ''' <summary>
    ''' A Nothing first value matches a second value that is Nothing or only whitespace. Otherwise
    ''' the two strings must be exactly equal. For example, (Nothing, "  ") gives True, ("a", "a")
    ''' gives True, and ("a", "A") gives False.
    ''' </summary>
    Private Shared Function isSameValue(ByVal target1 As String, ByVal target2 As String) As Boolean
        If target1 Is Nothing Then
            If target2 Is Nothing OrElse target2.Trim.Length = 0 Then
                Return True
            End If
            Return False
        End If
        Return target1.Equals(target2)
    End Function
    ''' <summary>
    ''' Compares a registered bean with an SNMP device. For a device found over IPv6, only the IPv6
    ''' global and local addresses are checked. Otherwise the bean's IPv4 must also equal the
    ''' address that was searched. SMB and DNS host names are compared in both cases, all by exact
    ''' string equality.
    ''' </summary>
    Private Shared Function isSameAddress(ByVal target1 As Bean, ByVal target2 As CSnmpDevice) As Boolean
        If target2.IsDiscoveredByIpV6 Then
            If target1.GetValueAsString("IPv6Global").Equals(target2.IPv6Global) = False Then
                Return False
            End If
            If target1.GetValueAsString("IPv6Local").Equals(target2.IPv6Local) = False Then
                Return False
            End If
        Else
            If target1.GetValueAsString("IPv4").Equals(target2.SearchedAddress) = False Then
                Return False
            End If
            If target1.GetValueAsString("IPv6Global").Equals(target2.IPv6Global) = False Then
                Return False
            End If
            If target1.GetValueAsString("IPv6Local").Equals(target2.IPv6Local) = False Then
                Return False
            End If
        End If
        If target1.GetValueAsString("SmbHostName").Equals(target2.SmbHostName) = False Then
            Return False
        End If
        If target1.GetValueAsString("DnsHostName").Equals(target2.DnsHostName) = False Then
            Return False
        End If
        Return True
    End Function
#End Region
#End Region

End Class
End Namespace
