' Runs an SNMP search from the saved search settings, shows the devices found in a grid, lets the
' user mark rows, and on OK prepares the marked devices for the caller. Discovery runs inside a
' progress form, and its events marshal each found device back to the UI thread through Invoke.
' Devices are tracked by their "Key" string, which is stored in each row's Tag and in
' m_SelectedDeviceKeyList, m_DuplecateDeviceKeyList and m_DiscoveredDeviceListHash. Registration
' asks for an administrator password, then a BackgroundWorker resolves addresses and queries each
' marked device. The caller must set RegisteredDeviceList before the dialog loads, and reads
' AppendedDeviceList and AppendErrorDeviceKeyList after it closes with OK.
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.UI
Imports DRADEVIO.bt.psda.Core.DataContainer
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.ComControl
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace DeviceDiscover
''' <summary>
''' Discovery starts automatically in Shown when settings exist. The dialog returns OK only from
''' RunWorkerCompleted, after a finished registration pass.
''' </summary>
Public Class DeviceDiscoverDialog

    ''' <summary>
    ''' SNMPによるデバイス検索オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DeviceDiscover As CDeviceDiscover

    ''' <summary>
    ''' SNMP検索設定管理：設定の保存などを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SnmpSettingManager As CSnmpSettingManager

    ''' <summary>
    ''' 検索設定リスト（Hashtable）
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SettingList As List(Of Hashtable)

    ''' <summary>
    ''' 検索設定ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SettingFileName As String = MyApp.AppContext.GetValueAsString("CoreDocumentFolder") & "\searchsetting.bin"

    ''' <summary>
    ''' デバイスリストで選択されているデバイスキーのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SelectedDeviceKeyList As New Specialized.StringCollection()

    ''' <summary>
    ''' Keys of discovered devices that matched a device in m_RegisteredDeviceList. Those rows
    ''' cannot be selected and are skipped when button states are computed.
    ''' </summary>
    Private m_DuplecateDeviceKeyList As New Specialized.StringCollection()

    ''' <summary>
    ''' Supplied by the caller. addDevice loops over it for every accepted device, so it must be set
    ''' before discovery starts.
    ''' </summary>
    Private m_RegisteredDeviceList As List(Of Bean)

    ''' <summary>
    ''' Rebuilt by doRegist from the marked keys in marking order. The worker walks it, and the
    ''' caller reads it after OK.
    ''' </summary>
    Private m_AppendedDeviceList As List(Of Bean)
    ''' <summary>
    ''' Replaced with a new collection at the start of each DoWork. It holds the key of each device
    ''' whose GetOpenApiVersion call returned False; those devices still remain in
    ''' m_AppendedDeviceList.
    ''' </summary>
    Private m_AppendErrorDeviceKeyList As Specialized.StringCollection

    ''' <summary>
    ''' 発見されたデバイスを管理するためのハッシュ
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DiscoveredDeviceListHash As Hashtable


    ''' <summary>
    ''' 発見されたデバイスを管理するためのリスト 
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DiscoveredDeviceList As List(Of Bean)

    ''' <summary>
    ''' 対象デバイスに含まれるか否かを判別するためのクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private m_TargetDeviceDefine As DRADEVIO.bt.psda.Core.DeviceManager.AppOption.TargetDevice.DataProxy.CTargetDeviceDefine

    ''' <summary>
    ''' プログレスダイアログ表示用文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private message_STATUS_PROCESSING_DISCOVERY As String

    ''' <summary>
    ''' 処理中のプログレスフォーム
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ProgressForm As FCommonProgress
    

    ''' <summary>
    ''' IPレンジで省略している場合に必要なタイムアウト（送信用）
    ''' </summary>
    ''' <remarks>デフォルトは10[s]</remarks>
    Private m_Timeout As Integer = 10

    ''' <summary>
    ''' 登録時にアドレス情報を設定する順番を定義する
    ''' </summary>
    ''' <remarks></remarks>
    Private m_AddressNameList As String()

    ''' <summary>
    ''' Opens the setting list offset 15 pixels right and down from this dialog, pointing at the
    ''' same file. On OK the manager re-reads the file, so the refresh button follows the new
    ''' setting count.
    ''' </summary>
    Private Sub btnSearchSetting_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchSetting.Click
        Dim dlg As New SettingList()
        dlg.StartPosition = FormStartPosition.Manual
        dlg.Location = New System.Drawing.Point(Me.Left + 15, Me.Top + 15)
        dlg.SettingFileName = m_SettingFileName
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_SnmpSettingManager.Init()
            updateButtonEnable()
        End If
    End Sub


    ''' <summary>
    ''' With no settings there is nothing to search. Otherwise the user must confirm, because a new
    ''' search discards the current rows and marks.
    ''' </summary>
    Private Sub btnReflesh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReflesh.Click

        If m_SnmpSettingManager.SettingList.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show(My.Resources.Resources.MESSAGE_CONFIRM_STARTDISCOVERY, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        doDiscover()
    End Sub

    ''' <summary>
    ''' Each search starts from empty state: marks, found devices, the key hash and grid rows are
    ''' all reset, so row tags never refer to beans from an earlier search.
    ''' </summary>
    Private Sub doDiscover()
        
        m_SelectedDeviceKeyList.Clear()
        m_DiscoveredDeviceList = New List(Of Bean)()
        m_DiscoveredDeviceListHash = New Hashtable()

        DeviceDataGridView.Rows.Clear()
        updateCountLabel()

        ' Re-reading the settings here picks up any changes saved since load, before they are
        ' converted for the discoverer.
        m_SnmpSettingManager.Init()

        m_SettingList = m_SnmpSettingManager.SettingList

        Dim snmpSettingList As List(Of CSnmpSearchSetting) = CSnmpSearchSetting.ConvertSettingList(m_SettingList)

        ' A new discoverer is created for every search, so cancellation and the running state of a
        ' previous search do not carry over.
        m_DeviceDiscover = New CDeviceDiscover(snmpSettingList)
        ' The list is a DropDownList of numeric strings, so the text parses as whole seconds; with
        ' no item selected the Timeout property value is used.
        Dim broadcastTimeout As Integer
        If Not Integer.TryParse(cmbTimeout.Text, broadcastTimeout) Then
            broadcastTimeout = m_Timeout
        End If
        m_DeviceDiscover.BroadcastTimeout = broadcastTimeout

        ' Removing before adding keeps each handler attached once to this instance.
        RemoveHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        AddHandler m_DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        RemoveHandler m_DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate
        AddHandler m_DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate

        Dim cancel As Boolean = False

        Try

            m_ProgressForm = New FCommonProgress()
            ' The estimated time is the per-search timeout times the number of settings; for
            ' example, 10 s and 3 settings gives 30.
            m_ProgressForm.SetInitializeProcessingTime(m_DeviceDiscover.BroadcastTimeout * snmpSettingList.Count)
            m_ProgressForm.SetStatusString(message_STATUS_PROCESSING_DISCOVERY)
            ' The progress form calls discover as its start procedure. The form is ended through
            ' TaskEnd when the final DiscoverEnd event arrives in onDeviceDiscovered.
            m_ProgressForm.setStartProc(AddressOf discover)

            Application.DoEvents()

            ' The dialog stays disabled until the Finally block, so grid and button events cannot
            ' run while a search is active.
            Me.Enabled = False

            ' On cancel, the search is told to stop, then IsRunning is polled every 300 ms for at
            ' most 101 rounds (about 30 s). DoEvents between polls lets pending Invoke calls to
            ' addDevice complete, since those calls wait for the UI thread.
            If m_ProgressForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                cancel = True
                If m_DeviceDiscover IsNot Nothing Then
                    m_DeviceDiscover.CancelSearch()
                    ' キャンセル処理中（SNMP検索が完了するまで待つ）
                    For i As Integer = 0 To 100
                        System.Threading.Thread.Sleep(300)

                        If m_DeviceDiscover.IsRunning = False Then
                            Exit For
                        End If
                        Application.DoEvents()
                    Next
                End If
            End If

        
        Catch ex As Exception
        Finally
            ' The count covers only devices that passed addDevice's filters. A search that found
            ' only non-target or duplicate devices still shows the zero-result warning, but a
            ' cancelled search never does.
            If m_DiscoveredDeviceList.Count = 0 AndAlso cancel = False Then
                MessageBox.Show(My.Resources.Resources.ResourceManager.GetString("MESSAGE_WARNING_SEARCHRESULTZERO"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            Me.Enabled = True

            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing

            ' Marks were cleared at the start, so OK, Select and Unselect are recomputed here.
            updateButtonEnable()

            Try
                DeviceDataGridView.PerformLayout()
            Catch ex As Exception

            End Try
           
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole search; found devices come back through the OnDeviceDiscover event rather
    ''' than a return value.
    ''' </summary>
    Private Sub discover()
        m_DeviceDiscover.Execute()
    End Sub

    ''' <summary>
    ''' Non-final events carry one device, which is added on the UI thread through Invoke. The final
    ''' event carries no device and only ends the progress form.
    ''' </summary>
    Private Sub onDeviceDiscovered(ByVal sender As Object, ByVal e As DeviceDiscoverEventArgs)
        If e.DiscoverEnd = False Then
            Me.Invoke(New updateDeviceDataGridViewDelegate(AddressOf addDevice), e.DiscoveredDevice)
        Else
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fixed discovery message with the discoverer's current status text appended in
    ''' parentheses.
    ''' </summary>
    Private Sub onStatusUpdate(ByVal sender As Object, ByVal e As StatusUpdateEventArgs)
        If m_ProgressForm IsNot Nothing Then
            m_ProgressForm.SetStatusString(message_STATUS_PROCESSING_DISCOVERY & "(" & e.StatusString & ")")
        End If
    End Sub

    ''' <summary>
    ''' Read by updateTimeout at Load to preselect the combo, so it must be set before the dialog
    ''' loads. It is also the fallback timeout when the combo text does not parse.
    ''' </summary>
    Public Property Timeout() As Integer
        Get
            Return m_Timeout
        End Get
        Set(ByVal value As Integer)
            m_Timeout = value
        End Set
    End Property

    ''' <summary>
    ''' タイムアウトの表示を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateTimeout()
        ' The items are added on each call; updateTimeout runs only from Load.
        cmbTimeout.Items.AddRange(New Object() {"5", "10", "15", "30", "60"})
        Dim dispTimeout As Integer = m_Timeout
     
        ' Both 0 and Integer.MinValue are treated as unset and shown as 10. A value outside the
        ' list, such as 20, selects no item, and doDiscover then falls back to the property value.
        If dispTimeout = 0 OrElse dispTimeout = Integer.MinValue Then
            dispTimeout = 10
        End If

        Dim tmp As Integer
        For i As Integer = 0 To cmbTimeout.Items.Count - 1
            tmp = Convert.ToInt32(cmbTimeout.Items(i))
            If tmp = dispTimeout Then
                cmbTimeout.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Accepts a found device only if its sysOID is a target and it has a non-empty description and
    ''' model name. It then converts the device to a Bean, drops duplicates within this search,
    ''' records the bean, and adds one grid row.
    ''' </summary>
    Private Sub addDevice(ByVal deviceData As CSnmpDevice)
        '対象デバイスでない場合は表示に追加しない
        If m_TargetDeviceDefine.isTargetSysOid(deviceData.SysOID) = False Then
            Exit Sub
        End If

        'SysDescriptionが取得できない場合は追加を行わない
        If deviceData.SysDescription Is Nothing OrElse "".Equals(deviceData.SysDescription) Then
            Exit Sub
        End If

        'モデル名が取得できない場合は追加を行わない
        If deviceData.ModelName Is Nothing OrElse "".Equals(deviceData.ModelName) Then
            Exit Sub
        End If

        ' Sized from the column count, which initDeviceListColumn sets to six, so indexes 0 to 5
        ' match the columns in order.
        Dim rowData(DeviceDataGridView.ColumnCount - 1) As Object
        Dim deviceBean As Bean

        deviceBean = MyApp.GetNewDevice()
        CSnmpDeviceConverter.SnmpToBean(deviceData, deviceBean)

        '重複チェック
        If CDeviceUtility.IsDuplicate(deviceBean, m_DiscoveredDeviceList) Then
            Exit Sub
        End If

        Dim deviceKey As String = deviceBean.GetValueAsString("Key")

        m_DiscoveredDeviceList.Add(deviceBean)
        ' The hash lets doRegist turn a marked row's key back into its bean. A repeated key
        ' overwrites the earlier entry.
        m_DiscoveredDeviceListHash.Item(deviceKey) = deviceBean

        '状態確認
        rowData(0) = ""
        ' The first registered device that matches marks the row as registered and puts its key in
        ' m_DuplecateDeviceKeyList, which excludes it from selection. Otherwise column 0 stays
        ' empty.
        For Each regDev As Bean In m_RegisteredDeviceList
            If CDeviceUtility.IsDuplicate(regDev, deviceBean) Then
                m_DuplecateDeviceKeyList.Add(deviceKey)
                rowData(0) = My.Resources.Resources.STATUS_REGISTERED
                Exit For
            End If

        Next

        'IPアドレス
        rowData(1) = deviceData.SearchedAddress

        'モデル名
        rowData(2) = deviceData.ModelName

        'SysName
        rowData(3) = deviceData.SysName

        'SMBホスト名
        rowData(4) = deviceData.SmbHostName

        'DNSホスト名
        rowData(5) = deviceData.DnsHostName

        Dim newRowIndex As Integer = DeviceDataGridView.Rows.Add(rowData)
        ' The key in Tag is the only link from a row back to its bean. btnSelect_Click,
        ' btnUnselect_Click and updateButtonEnable read it with Convert.ToString.
        DeviceDataGridView.Rows(newRowIndex).Tag = deviceKey

        updateCountLabel()
    End Sub

    Private Sub updateCountLabel()
        ' Counts grid rows, which equals the accepted devices because addDevice adds exactly one
        ' row per accepted bean.
        lblCount.Text = String.Format(My.Resources.Resources.COMMON_COUNTLABEL, DeviceDataGridView.Rows.Count)
    End Sub

    Private Sub initDeviceListColumn()
        DeviceDataGridView.Columns.Add("Select", My.Resources.Resources.DEVICE_ITEMNAME_SELECT)
        DeviceDataGridView.Columns.Add("IPADDRESS", My.Resources.Resources.DEVICE_ITEMNAME_IP)
        DeviceDataGridView.Columns.Add("ModelName", My.Resources.Resources.DEVICE_ITEMNAME_MODELNAME)
        DeviceDataGridView.Columns.Add("sysName", My.Resources.Resources.DEVICE_ITEMNAME_SYSNAME)
        DeviceDataGridView.Columns.Add("SmbHostName", My.Resources.Resources.DEVICE_ITEMNAME_SMBHOSTNAME)
        DeviceDataGridView.Columns.Add("DnsHostName", My.Resources.Resources.DEVICE_ITEMNAME_DNSHOSTNAME)

        ' Widths in pixels, applied by index to the six columns added above; both lists must stay
        ' the same length and order.
        Dim columnWidth As Integer() = New Integer() {80, 80, 160, 120, 100, 100}

        For i As Integer = 0 To columnWidth.Length - 1
            DeviceDataGridView.Columns(i).Width = columnWidth(i)
        Next
    End Sub

    ''' <summary>
    ''' Set by the caller before showing the dialog; addDevice compares each found device against
    ''' it.
    ''' </summary>
    Public Property RegisteredDeviceList() As List(Of Bean)
        Get
            Return m_RegisteredDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_RegisteredDeviceList = value
        End Set
    End Property

    ''' <summary>
    ''' Output for the caller: the beans that were marked when registration ran, each carrying the
    ''' entered password values.
    ''' </summary>
    Public Property AppendedDeviceList() As List(Of Bean)
        Get
            Return m_AppendedDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_AppendedDeviceList = value
        End Set
    End Property

    ''' <summary>
    ''' Output for the caller: keys whose OpenAPI version query failed during the last registration
    ''' pass.
    ''' </summary>
    Public Property AppendErrorDeviceKeyList() As Specialized.StringCollection
        Get
            Return m_AppendErrorDeviceKeyList
        End Get
        Set(ByVal value As Specialized.StringCollection)
            m_AppendErrorDeviceKeyList = value
        End Set
    End Property


    ''' <summary>
    ''' The order matters: columns exist before the count label, and the settings manager is created
    ''' before updateButtonEnable reads SettingList. The target definition only needs to be in place
    ''' before Shown, where discovery first starts.
    ''' </summary>
    Private Sub DeviceDiscoverDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '共通デザイン
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        'ラベル
        CCommonUI.InitLabel(New Control() {lblDeviceList, lblTimeout}, New Control() {})

        'ボタンのメニュー化
        SelectMenuItem.Text = btnSelect.Text
        ' The context menu items take the button captions, so the menu mirrors the buttons.
        UnselectMenuItem.Text = btnUnselect.Text

        message_STATUS_PROCESSING_DISCOVERY = My.Resources.Resources.ResourceManager.GetString("STATUS_PROCESSING_DISCOVERY")

        initDeviceListColumn()
        updateCountLabel()
        updateTimeout()

        initSettingManager()

        updateButtonEnable()

        m_TargetDeviceDefine = MyApp.TargetDeviceDefine
    End Sub

    Private Sub initSettingManager()
        m_SnmpSettingManager = New CSnmpSettingManager(m_SettingFileName)
        m_SnmpSettingManager.Init()
    End Sub

    ''' <summary>
    ''' OK needs at least one marked key. Among highlighted rows, registered ones are ignored;
    ''' Unselect needs a marked row and Select needs an unmarked one. For example, highlighting one
    ''' registered row and one marked row enables only Unselect. With no highlighted rows, both are
    ''' off.
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim OkEnable As Boolean = True
        Dim selectEnable As Boolean = True
        Dim unselectEnable As Boolean = True
        Dim refleshEnable As Boolean = True

        'refleshEnable
        refleshEnable = True
        'OkEnable
        If m_SelectedDeviceKeyList.Count = 0 Then
            OkEnable = False
        End If

        Dim selectCount As Integer = 0
        Dim unselectCount As Integer = 0

        Dim deviceKey As String
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            deviceKey = Convert.ToString(row.Tag)

            If m_DuplecateDeviceKeyList.Contains(deviceKey) Then
                Continue For
            End If

            If m_SelectedDeviceKeyList.Contains(deviceKey) Then
                selectCount += 1
                Continue For
            End If
            unselectCount += 1

        Next

        ' Refreshing needs at least one saved setting.
        If m_SnmpSettingManager.SettingList.Count = 0 Then
            refleshEnable = False
        End If

        If selectCount = 0 Then
            unselectEnable = False
        End If

        If unselectCount = 0 Then
            selectEnable = False
        End If

        If DeviceDataGridView.SelectedRows.Count = 0 Then
            selectEnable = False
            unselectEnable = False
        End If

        'select/unselectEnable
        btnOK.Enabled = OkEnable
        btnSelect.Enabled = selectEnable
        btnUnselect.Enabled = unselectEnable
        'refleshEnable
        btnReflesh.Enabled = refleshEnable

    End Sub

    ''' <summary>
    ''' A row index below 0 is the header row. On a data row, Select is tried first, so a mixed
    ''' selection is marked rather than unmarked.
    ''' </summary>
    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick

        If e.RowIndex < 0 Then
            Return
        End If


        '選択ボタン・選択解除ボタンの順に試行し、クリック可能ならクリックする
        If btnSelect.Enabled Then
            btnSelect.PerformClick()
        Else
            If btnUnselect.Enabled Then
                btnUnselect.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only right-clicks on a data cell change the selection, so the context menu's enabled items
    ''' match the rows it will act on.
    ''' </summary>
    Private Sub DeviceDataGridView_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseDown

        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        If Not (e.ColumnIndex >= 0 And e.RowIndex >= 0) Then
            Exit Sub
        End If

        Dim cell As DataGridViewCell = DeviceDataGridView(e.ColumnIndex, e.RowIndex)
        Dim row As DataGridViewRow = DeviceDataGridView.Rows(e.RowIndex)

        DeviceDataGridView.SuspendLayout()

        If DeviceDataGridView.SelectedRows.Contains(row) Then
            '無効行（選択済みなど）の上で右クリックされた場合、選択状況を
            '変更しないことで複数選択状態を保つ
        Else
            '選択外の行で右クリックされた場合は選択外にしてから右クリックされた
            'セルが付近すると選択状態になるようにする
            DeviceDataGridView.ClearSelection()
            ' After ClearSelection the cell is unselected, so this always selects the clicked
            ' cell.
            cell.Selected = Not cell.Selected
        End If

        DeviceDataGridView.ResumeLayout()

        '選択状態を更新
        updateButtonEnable()

    End Sub

    ''' <summary>
    ''' Keyboard navigation can change the highlighted rows, so button states are recomputed.
    ''' </summary>
    Private Sub DeviceDataGridView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' Mouse selection can change the highlighted rows, so button states are recomputed.
    ''' </summary>
    Private Sub DeviceDataGridView_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp
        updateButtonEnable()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        doRegist()
    End Sub

    ''' <summary>
    ''' Marks each highlighted row that is neither marked nor registered, writing the select status
    ''' into column 0.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim deviceKey As String
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            deviceKey = Convert.ToString(row.Tag)

            If (m_SelectedDeviceKeyList.Contains(deviceKey) OrElse m_DuplecateDeviceKeyList.Contains(deviceKey)) Then
                Continue For
            End If

            m_SelectedDeviceKeyList.Add(deviceKey)
            row.Cells(0).Value = My.Resources.Resources.STATUS_SELECT

        Next

        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' Unmarks highlighted rows that are marked and clears their status cell; registered rows keep
    ''' their status.
    ''' </summary>
    Private Sub btnUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselect.Click
        Dim deviceKey As String
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            deviceKey = Convert.ToString(row.Tag)

            If m_SelectedDeviceKeyList.Contains(deviceKey) Then
                m_SelectedDeviceKeyList.Remove(deviceKey)
                row.Cells(0).Value = ""
            End If
        Next

        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' Starts the first search automatically once the dialog is visible, but only when at least one
    ''' setting is saved.
    ''' </summary>
    Private Sub DeviceDiscoverDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If m_SnmpSettingManager.SettingList.Count = 0 Then
            Exit Sub
        End If

        doDiscover()
    End Sub

    ''' <summary>
    ''' The menu items are enabled exactly when the matching buttons are.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        SelectMenuItem.Enabled = btnSelect.Enabled
        UnselectMenuItem.Enabled = btnUnselect.Enabled
    End Sub


    Private Sub SelectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMenuItem.Click
        btnSelect.PerformClick()
    End Sub

    Private Sub UnselectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnselectMenuItem.Click
        btnUnselect.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the option dialog modally; its result is not used here.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDetail.Click


        Dim dlg As New DeviceDiscoverOption
        Try

            dlg.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub doRegist()
 
        ' Keeps the dialog open while registration runs; only RunWorkerCompleted sets OK.
        Me.DialogResult = Windows.Forms.DialogResult.None

        If m_SelectedDeviceKeyList.Count = 0 Then
            Exit Sub
        End If

        ' Address field names come from the application context separated by semicolons; for "A;B"
        ' the worker tries field A first, then B.
        m_AddressNameList = (MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder")).Split(";"c)

        ' OpenAPIのアカウント名・管理者パスワードを設定する。
        ' これ以降の処理全てでOpenAPIによる通信を行なっているため、ここで全デバイスに設定する。
        Dim objFrmAdminPasswordSetting As UI.CommonUI.FAdminPasswordSetting = Nothing
        Dim IsAdminPasswordSaved As Boolean = False
        Dim AdministratorPassword As String = ""

        Try
            objFrmAdminPasswordSetting = New UI.CommonUI.FAdminPasswordSetting()

            ' Cancelling the password dialog returns before any bean is changed or the worker
            ' started.
            If objFrmAdminPasswordSetting.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            IsAdminPasswordSaved = objFrmAdminPasswordSetting.IsAdminPasswordSaved
            AdministratorPassword = objFrmAdminPasswordSetting.AdministratorPassword

        Catch ex As Exception

        Finally
            If objFrmAdminPasswordSetting IsNot Nothing Then
                objFrmAdminPasswordSetting.Dispose()
                objFrmAdminPasswordSetting = Nothing
            End If
        End Try

        Dim device As Bean
        m_AppendedDeviceList = New List(Of Bean)()

        ' Every marked device receives the same password values; each key is looked up in the hash
        ' filled by addDevice.
        For Each deviceKey As String In m_SelectedDeviceKeyList
            device = CType(m_DiscoveredDeviceListHash(deviceKey), Bean)
            device.SetValue("IsAdminPasswordSaved", IsAdminPasswordSaved)
            device.SetValue("AdministratorPassword", AdministratorPassword)

            m_AppendedDeviceList.Add(device)
        Next

        Try

            m_ProgressForm = New FCommonProgress()
            ' The estimated time allows 3 units per device; for example, 4 devices gives 12.
            m_ProgressForm.SetInitializeProcessingTime(3 * m_AppendedDeviceList.Count)
            m_ProgressForm.SetStatusString(My.Resources.Resources.STATUS_PROCESSING_REGISTER)
            m_ProgressForm.setStartProc(AddressOf startRegist)

            Application.DoEvents()

            Me.Enabled = False

            ' On cancel the worker is asked to stop, then IsBusy is polled every 250 ms for at
            ' most 401 rounds (about 100 s). DoEvents lets the worker's completion be processed on
            ' this thread.
            If m_ProgressForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then

                If BackgroundWorker1 IsNot Nothing AndAlso BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.CancelAsync()
                End If

                ' キャンセル処理中（バックグラウンド処理が完了するまで待つ）
                For i As Integer = 0 To 400
                    System.Threading.Thread.Sleep(250)

                    If BackgroundWorker1.IsBusy = False Then
                        Exit For
                    End If
                    Application.DoEvents()
                Next

            End If

        Catch ex As Exception

        Finally

            Me.Enabled = True
            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.Dispose()
            End If
            m_ProgressForm = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Only starts the worker. Cancellation support must be on for CancelAsync in doRegist to be
    ''' allowed.
    ''' </summary>
    Private Sub startRegist()
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. For each device, the configured address fields are tried in order,
    ''' skipping empty ones, until UpdateHostAddress returns True. The OpenAPI version is then
    ''' queried and the registration name updated. Failures are recorded by key rather than stopping
    ''' the loop.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        m_AppendErrorDeviceKeyList = New Specialized.StringCollection()

        Dim address As String
        Dim deviceKey As String

        For Each device As Bean In m_AppendedDeviceList

            ' Cancellation is checked before each device and before each address attempt, so it
            ' takes effect between network calls.
            If BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            deviceKey = device.GetValueAsString("Key")

            For Each addressName As String In m_AddressNameList
                If BackgroundWorker1.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                address = device.GetValueAsString(addressName)
                If address IsNot Nothing AndAlso (Not "".Equals(address)) Then
                    If CHostAddressCheck.UpdateHostAddress(device, address) Then
                        Exit For
                    End If
                End If

            Next

            If CGetOpenApiVersion.GetOpenApiVersion(device) = False Then
                m_AppendErrorDeviceKeyList.Add(deviceKey)
            End If

            CSnmpDeviceConverter.UpdateRegistrationName(device)

        Next


    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    ''' <summary>
    ''' TaskEnd runs first so the progress form's ShowDialog in doRegist can return. A cancelled or
    ''' failed pass leaves DialogResult as None, and an error message is shown for failures.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Do While BackgroundWorker1.IsBusy
        Loop

        Try

            If m_ProgressForm IsNot Nothing Then
                m_ProgressForm.TaskEnd()
            End If

            If e.Cancelled Then
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            If e.Error IsNot Nothing Then
                Me.DialogResult = Windows.Forms.DialogResult.None
                MessageBox.Show(e.Error.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The dialog reports OK only after the background pass ends without cancellation or
            ' error; cancelling or an error leaves it open with DialogResult.None.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' The close is marshalled through Invoke and skipped when the dialog is not visible.
            If Me.Visible Then
                Me.Invoke(New closeDelegate(AddressOf InvokeClose))
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Target of closeDelegate, called through Invoke from RunWorkerCompleted.
    ''' </summary>
    Private Sub InvokeClose()
        Me.Close()
    End Sub

    Public Delegate Sub closeDelegate()
    ''' <summary>
    ''' Signature used by onDeviceDiscovered to invoke addDevice on the UI thread.
    ''' </summary>
    Public Delegate Sub updateDeviceDataGridViewDelegate(ByVal deviceData As CSnmpDevice)

End Class
End Namespace
