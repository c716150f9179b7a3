' Shows the devices chosen earlier in the import wizard in a grid and checks each one online over
' SNMP on a BackgroundWorker. Reflesh loads the list from the parent wizard, rebuilds the grid and
' starts the check straight away. The worker fills each device bean with SNMP results, and
' updateDeviceStatus marks the matching row on the UI thread. The row flags that
' updateDeviceStatus sets decide both the Next button state and which devices ImportedDeviceList
' hands back to the wizard.
Imports System.ComponentModel
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.Dialog
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.ComControl
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel.Constant
Imports DRADEVIO.bt.psda.Plugin.AppInterface
Namespace UI.DeviceRegist.ImportFromPlugin
Public Class ImportDeviceWizardPanel2
    Implements IWizardPanel

    Private m_AppContext As Bean
    Private m_ImportedList As List(Of Bean)
    Private m_LoadButton As Button
    Private m_BackButton As Button
    Private m_CancelButton As Button
    Private m_SnmpSettingManager As CSnmpSettingManager
    ''' <summary>
    ''' The path is built once, when the panel is constructed, from the application's document
    ''' folder plus a fixed file name; the SNMP setting manager is loaded from it on Load.
    ''' </summary>
    Private m_SettingFileName As String = MainModule.MyApp.AppContext.GetValueAsString("CoreDocumentFolder") + "\searchsetting.bin"
    ''' <summary>
    ''' Signature used with Invoke so the worker thread can update grid rows on the UI thread.
    ''' </summary>
    Private Delegate Sub updateDeviceStatusDelegate(info As Bean, isSuccess As Boolean)

    ''' <summary>
    ''' The parent form is cast to ImportDeviceWizard, so this panel must be hosted by that wizard;
    ''' the Next, Back and Cancel buttons belong to it and are only enabled or disabled here.
    ''' </summary>
    Private Sub ImportDeviceWizardPanel2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)


        Dim iWiz As IWizard = Me.ParentForm
        m_LoadButton = CType(Me.ParentForm, ImportDeviceWizard).btnNext
        m_BackButton = CType(Me.ParentForm, ImportDeviceWizard).btnBack
        m_CancelButton = CType(Me.ParentForm, ImportDeviceWizard).btnCancel
        m_AppContext = iWiz.AppContext

        InitGrid()

        'snmp設定を初期化
        Me.m_SnmpSettingManager = New CSnmpSettingManager(Me.m_SettingFileName)
        Me.m_SnmpSettingManager.Init()
    End Sub
    Private Sub updateCountLabel()
        Dim countLabelFormat As String = My.Resources.COMMON_COUNTLABEL
        Me.lblCount.Text = String.Format(countLabelFormat, Me.DeviceDataGridView.Rows.Count)
    End Sub
    Private Sub InitGrid()
        Me.DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_STATUS)
        Me.DeviceDataGridView.Columns.Add("GroupName", My.Resources.DEVICE_ITEMNAME_GROUPNAME)
        Me.DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
        Me.DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)
        Me.DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)

        ' Widths follow the order in which the five columns were added above: Status 60, GroupName
        ' 100 and so on. The array must keep the same length as the column count.
        Dim widthList As Integer() = New Integer() {60, 100, 100, 180, 180}
        Dim index As Integer
        For index = 0 To widthList.Length - 1
            Me.DeviceDataGridView.Columns(index).Width = widthList(index)
        Next
    End Sub
    Private Sub updateList()
        ' 一時変数定義
        Dim wiz As IWizard = Me.ParentForm
        Dim objArray As Object() = New Object(4) {}
        Dim tmpIndex As Integer
        Dim tmpBean As Bean

        Me.DeviceDataGridView.SuspendLayout()
        Me.DeviceDataGridView.Rows.Clear()

        ' 読込候補デバイスを追加
        For Each tmpBean In Me.m_ImportedList
            objArray(0) = My.Resources.STATUS_WAITCONFIRM
            objArray(1) = tmpBean.GetValue("GroupName")
            objArray(2) = tmpBean.GetValue("RegistrationName")
            objArray(3) = tmpBean.GetValue("HostAddress")
            objArray(4) = tmpBean.GetValue("ModelName")
            tmpIndex = Me.DeviceDataGridView.Rows.Add(objArray)
            ' The row keeps the same bean that was listed, so updateDeviceStatus and
            ' ImportedDeviceList read the device through the Tag rather than the cell text.
            Me.DeviceDataGridView.Rows(tmpIndex).Tag = New CRowStatus(True, False, tmpBean)
        Next
        Me.DeviceDataGridView.ResumeLayout()
    End Sub
    Private Sub updateButtonEnable()
        ' 一括読込は、1件でも読み込み済みの場合のみ有効
        Dim canLoad As Boolean = False
        Dim canBack As Boolean = True
        Dim canCancel As Boolean = True

        ' Load needs at least one row whose check succeeded. For example, three rows with only the
        ' second OK still enable it.
        For Each tmpRow As DataGridViewRow In Me.DeviceDataGridView.Rows
            Dim rowStatus As CRowStatus = tmpRow.Tag

            If rowStatus.LoadResult = True Then
                canLoad = True
                Exit For
            End If
        Next

        ' 実行中の場合、すべてのボタンをdisableとする
        If Me.OnlineCheckBackgroundWorker.IsBusy Then
            canLoad = False
            canBack = False
            canCancel = False
        End If

        ' ボタンの有効・無効を設定する
        Me.m_LoadButton.Enabled = canLoad
        Me.m_BackButton.Enabled = canBack
        Me.m_CancelButton.Enabled = canCancel

    End Sub

    Private Sub DeviceDataGridView_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseUp
        ' マウスクリックアップしたら、ボタンの無効化を更新する
        updateButtonEnable()
    End Sub
    Private Sub DeviceDataGridView_KeyUp(sender As Object, e As KeyEventArgs) Handles DeviceDataGridView.KeyUp
        ' キーアップしたら、ボタンの無効化を更新する
        updateButtonEnable()
    End Sub


    ''' <summary>
    ''' The getter returns copies of only the successfully checked rows' beans. These beans have
    ''' already been filled with SNMP data by the worker.
    ''' </summary>
    Public Property ImportedDeviceList() As List(Of Bean) Implements IWizardPanel.ImportedDeviceList
        Get
            ' アップデートされたデバイス情報を戻す(読込OKのみ)
            Dim ret As New List(Of Bean)
            For Each tmpRow As DataGridViewRow In Me.DeviceDataGridView.Rows
                Dim rowStatus As CRowStatus = tmpRow.Tag

                If rowStatus.LoadResult = True Then
                    ret.Add(rowStatus.Device.Copy)
                End If
            Next
            Return ret
        End Get
        Set(value As List(Of Bean))
            ' 読込候補デバイス
            Me.m_ImportedList = value
        End Set
    End Property

    Public Sub Reflesh() Implements IWizardPanel.Reflesh
        Dim iWiz As IWizard = Me.ParentForm
        ' 更新した情報をセットしてupdate
        'オリジナルのImportdeviceWizardListは1→2への処理では変更しないため
        Me.m_ImportedList = iWiz.ImportedDeviceList


        ' The grid is rebuilt before the count label so the count reflects the new rows.
        updateList()
        updateButtonEnable()
        updateCountLabel()
        '更新ボタン押下相当
        startConnectDevice()
    End Sub

    ''' <summary>
    ''' Every row's result is reset to not loaded before the run. This keeps Load disabled until a
    ''' fresh success comes in, even for rows that succeeded last time.
    ''' </summary>
    Private Sub startConnectDevice()
        '更新ボタン無効＆中止ボタン有効
        Me.btnReflesh.Enabled = False
        Me.btnAbort.Enabled = True
        '手動で他ボタンも無効
        Me.m_BackButton.Enabled = False
        Me.m_LoadButton.Enabled = False
        Me.m_CancelButton.Enabled = False
        '全てのデバイス状態をオンライン確認中に
        For Each tmpRow As DataGridViewRow In Me.DeviceDataGridView.Rows
            Dim rowStatus As CRowStatus = tmpRow.Tag
            rowStatus.LoadResult = False
            tmpRow.Cells(0).Value = My.Resources.STATUS_WAITCONFIRM
        Next

        'オンラインチェック実行
        Me.OnlineCheckBackgroundWorker.RunWorkerAsync(Me.m_ImportedList)
    End Sub

    Private Sub btnReflesh_Click(sender As Object, e As EventArgs) Handles btnReflesh.Click
        startConnectDevice()
    End Sub

    Private Sub btnAbort_Click(sender As Object, e As EventArgs) Handles btnAbort.Click
        If Me.OnlineCheckBackgroundWorker.IsBusy Then
            ' CancelAsync only raises CancellationPending. The worker sees it at the top of its
            ' next device, so the query in progress still finishes.
            Me.OnlineCheckBackgroundWorker.CancelAsync()
        End If

        Me.btnAbort.Enabled = False
        ' The worker may still be busy here, in which case the wizard buttons stay disabled until
        ' RunWorkerCompleted recomputes them.
        updateButtonEnable()
    End Sub

    Private Sub OnlineCheckBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles OnlineCheckBackgroundWorker.DoWork
        '関数冒頭で宣言を行うコーディング規則にのっとり、最初に宣言する
        Dim sdkDev As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice
        Dim sdkMib As New DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.CGetMibValueForImport
        Dim ImportedList As List(Of Bean)
        Dim idev As Bean
        sdkDev = Nothing
        Dim isSuccess As Boolean
        Try
            ' Saved search settings are converted once and shared by every device query in this
            ' run.
            sdkMib.SnmpSettingList = CSnmpDeviceConverter.DiscoverSettingListToSdkSettingList(m_SnmpSettingManager.SettingList)
            ImportedList = CType(e.Argument, List(Of Bean))
            For Each tmpBean As Bean In ImportedList
                ' SNMP設定取得
                idev = tmpBean.GetValueAsBean("SNMP").Copy
                If OnlineCheckBackgroundWorker.CancellationPending Then
                    ' キャンセル
                    e.Cancel = True
                    Exit Sub
                End If
                Dim sdkSet As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPSetting
                sdkSet = CSnmpDeviceConverter.SnmpBeanToSnmpSetting(idev)
                sdkMib.SnmpSetting = sdkSet
                sdkDev = sdkMib.GetSnmpDevice(Convert.ToString(tmpBean.GetValue("HostAddress")), False)
                ' A device counts as reachable only if a result came back and it reported a
                ' SysOID.
                If sdkDev Is Nothing OrElse sdkDev.SysOID Is Nothing Then
                    isSuccess = False
                Else
                    isSuccess = True
                    ' On success the SNMP data and the API version are written into the listed
                    ' bean itself, not into a copy.
                    CSnmpDeviceConverter.SnmpToBean(sdkDev, tmpBean)
                    CGetOpenApiVersion.GetOpenApiVersion(tmpBean)
                End If
                ' 同時にステータスの設定を行う
                If Me.Visible Then
                    ' Row updates happen only while the panel is visible. Any exception ends the
                    ' loop, and the remaining rows keep their waiting status.
                    Me.Invoke(New updateDeviceStatusDelegate(AddressOf Me.updateDeviceStatus), tmpBean, isSuccess)
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub updateDeviceStatus(info As Bean, isSuccess As Boolean)
        For Each tmpRow As DataGridViewRow In Me.DeviceDataGridView.Rows
            Dim rowStatus As CRowStatus = tmpRow.Tag
            Dim key1 As String = info.GetValueAsString("Key")
            Dim key2 As String = rowStatus.Device.GetValueAsString("Key")

            ' Rows are matched by their "Key" string, not by position. Every row carrying an equal
            ' key is updated.
            If key1.Equals(key2) Then
                If isSuccess Then
                    rowStatus.LoadResult = True
                    tmpRow.Cells(0).Value = My.Resources.STATUS_CONNECT_OK
                    ''モデル名更新
                    tmpRow.Cells(4).Value = info.GetValueAsString("ModelName")
                Else
                    rowStatus.LoadResult = False
                    tmpRow.Cells(0).Value = My.Resources.STATUS_CONNECT_ERROR
                End If
            End If
        Next
    End Sub
    Private Sub OnlineCheckBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles OnlineCheckBackgroundWorker.RunWorkerCompleted
        ' 更新ボタン再度有効
        Me.btnReflesh.Enabled = True

        ' 中止ボタン無効
        Me.btnAbort.Enabled = False
        ' This recomputes the wizard buttons now that the run has ended, enabling Next if any row
        ' succeeded.
        updateButtonEnable()
    End Sub
End Class
End Namespace
