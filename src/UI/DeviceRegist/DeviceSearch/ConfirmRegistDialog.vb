' Shows the devices submitted for registration in a grid, marking each one as succeeded or failed.
' The caller assigns AppendedDeviceList and AppendErrorDeviceKeyList before the form loads. The
' Load handler then builds four columns, fills one row per device and updates the count label. A
' device is marked as failed when its "Key" value appears in the error key list.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.DeviceSearch
''' <summary>
''' 「確認ダイアログの制御クラス
''' </summary>
''' <remarks></remarks>
Public Class ConfirmRegistDialog

#Region "変数"
    ''' <summary>
    ''' デバイスリストの列の件数ラベルの表示メッセージを定義
    ''' </summary>
    Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL

    ''' <summary>
    ''' 登録対象として指定に問題があった(追加に失敗した)デバイスのキーリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_AppendErrorDeviceKeyList As System.Collections.Specialized.StringCollection

    ''' <summary>
    ''' 登録対象デバイスとして指定された正常なデバイスのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_AppendedDeviceList As New System.Collections.Generic.List(Of Bean)

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 登録対象デバイスとして指定された正常なデバイスのリストを取得する。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AppendedDeviceList() As System.Collections.Generic.List(Of Bean)
        Get
            Return Me.m_AppendedDeviceList
        End Get
        Set(ByVal value As Generic.List(Of Bean))
            ' The grid is filled only in the Load handler, so replacing the list after loading
            ' does not change the rows already shown.
            Me.m_AppendedDeviceList = value
        End Set
    End Property

    ''' <summary>
    ''' Each device's "Key" string is looked up here. No instance is created by this class, so it
    ''' must be assigned before Load.
    ''' </summary>
    Public Property AppendErrorDeviceKeyList() As System.Collections.Specialized.StringCollection
        Get
            Return Me.m_AppendErrorDeviceKeyList
        End Get
        Set(ByVal value As System.Collections.Specialized.StringCollection)
            Me.m_AppendErrorDeviceKeyList = value
        End Set
    End Property
#End Region

#Region "メソッド"
    ''' <summary>
    ''' デバイス一覧の列見出しの初期化を行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDeviceListColumn()
        ' The column order is fixed: updateDeviceList fills the row values by index 0 to 3 in this
        ' same order.
        DeviceDataGridView.Columns.Add(New DataGridViewImageColumn)
        DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_STATUS)
        DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)
        DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)

        '初期列幅を決定する
        Dim colWidth() As Integer = {40, 80, 180, 180}
        ' The widths are applied by position, so colWidth must have exactly one entry per column
        ' added above.
        For ii As Integer = 0 To colWidth.Length - 1
            DeviceDataGridView.Columns.Item(ii).Width = colWidth(ii)
        Next
    End Sub

    ''' <summary>
    ''' デバイスの一覧表示を更新する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateDeviceList()
        ' One array of values is reused for every device, and all four slots are overwritten on
        ' each pass.
        Dim row(DeviceDataGridView.Columns.Count - 1) As Object
        Dim it As Integer
        DeviceDataGridView.Rows.Clear()
        For Each device As DataContainer.BeanDefine.Bean In Me.m_AppendedDeviceList
            '追加に失敗した旨を表示することになる
            Dim devicekey As String = device.GetValueAsString("Key")
            ' For example, a device whose Key is in the error list gets image 1 and the error
            ' text; any other device gets image 0 and the success text.
            If Me.m_AppendErrorDeviceKeyList.Contains(devicekey) Then
                row(0) = DeviceStatusImageList.Images(1)
                row(1) = My.Resources.STATUS_ERROR
            Else
                row(0) = DeviceStatusImageList.Images(0)
                row(1) = My.Resources.STATUS_SUCCESS
            End If
            row(2) = device.GetValue("HostAddress")
            row(3) = device.GetValue("ModelName")
            it = DeviceDataGridView.Rows.Add(row)
            ' The Tag keeps the device Key so a row can be traced back to its device.
            DeviceDataGridView.Rows(it).Tag = device.GetValueAsString("Key")
        Next
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' 件数表示ラベルを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateCountLabel()
        ' COUNT_LABEL is a format string; with three devices listed, the row count 3 is inserted
        ' into it.
        Me.lblCount.Text = String.Format(COUNT_LABEL, DeviceDataGridView.Rows.Count)
    End Sub

#End Region

#Region "イベントハンドラ"
    ''' <summary>
    ''' 確認画面を開く前に呼び出された場合に表示する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ConfirmRegistDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '共通クラスに移植
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblDeviceList}, New Control() {})
        ' The columns must exist first, because updateDeviceList sizes its row array from the
        ' column count.
        initDeviceListColumn()
        updateDeviceList()
    End Sub

#End Region

End Class
End Namespace
