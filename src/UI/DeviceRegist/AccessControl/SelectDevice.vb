' A device-picking dialog. On load it fills a grid from the application's device list, skipping
' devices that have local file management or access limits enabled. Each row is marked registered,
' selected or unselected by checking its key against two key collections. The select and unselect
' buttons add or remove the highlighted rows' keys in the new-selection collection, rewrite their
' status cells, then refresh the count label and button states. Row statuses are worked out once
' during Load, so callers must set both key properties before showing the form and read
' NewSelectedDeviceList afterwards.
Imports System.Collections.Specialized

Imports DRADEVIO.bt.psda.Core.DeviceManager.MainModule
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist.AccessControl
''' <summary>
''' デバイス一覧画面
''' </summary>
Public Class SelectDevice

    Private m_DeviceList As New List(Of Bean)
    ''' <summary>
    ''' Keys treated as already registered: their rows show the registered status, and neither
    ''' button adds or removes them.
    ''' </summary>
    Private m_OldSelectedKeyList As New StringCollection
    ''' <summary>
    ''' Keys picked in this dialog. The select handler refuses keys already in either collection, so
    ''' it never adds duplicates or registered keys.
    ''' </summary>
    Private m_NewSelectedKeyList As New StringCollection

    ''' <summary>
    ''' Used as a format string, with the new-selection count and the grid row count as its two
    ''' arguments.
    ''' </summary>
    Dim COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL_2
    ''' <summary>
    ''' The status texts are both displayed in column 0 and compared again by updateEnable, so the
    ''' cell text is the only record of each row's state in the grid.
    ''' </summary>
    Dim STATUS_SELECTED As String = My.Resources.STATUS_SELECT
    Dim STATUS_UNSELECTED As String = My.Resources.STATUS_UNSELECT
    Dim STATUS_REGISTERED As String = My.Resources.STATUS_REGISTERED


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    Private Sub SelectDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        Dim controls() As Control

        Dim ctl1 As Control = lblDeviceList_Acs
        controls = New Control() {ctl1}
        CCommonUI.InitLabel(controls, New Control() {})

        m_DeviceList = MyApp.DeviceListCopy
        ' Columns must exist before updateDeviceList adds rows, and updateEnable needs the filled
        ' rows to work out button states.
        initDeviceListColumn()
        updateDeviceList()
        updateEnable()

    End Sub

    ''' <summary>
    ''' 変更前のデバイスリスト
    ''' </summary>
    Public Property OldSelectedDeviceList() As StringCollection
        Get
            Return m_OldSelectedKeyList
        End Get
        Set(ByVal value As StringCollection)
            m_OldSelectedKeyList = value
        End Set
    End Property

    ''' <summary>
    ''' 変更後のデバイスリスト
    ''' </summary>
    Public Property NewSelectedDeviceList() As StringCollection
        Get
            Return m_NewSelectedKeyList
        End Get
        Set(ByVal value As StringCollection)
            m_NewSelectedKeyList = value
        End Set
    End Property

    ''' <summary>
    ''' デバイス一覧のカラムを設定する
    ''' </summary>
    Private Sub initDeviceListColumn()

        DeviceDataGridView.Columns.Add("Select", My.Resources.DEVICE_ITEMNAME_SELECT)
        DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
        DeviceDataGridView.Columns.Add("GroupName", My.Resources.DEVICE_ITEMNAME_GROUPNAME)
        DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)
        DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)

        ' Widths are applied by index to the five columns just added, in the same order.
        Dim columnWidth() As Integer = {60, 100, 100, 180, 180}

        Dim i As Integer
        For i = 0 To columnWidth.Length - 1
            DeviceDataGridView.Columns(i).Width = columnWidth(i)
        Next i

    End Sub

    ''' <summary>
    ''' データグリッドにデバイス一覧を設定する
    ''' </summary>
    Private Sub updateDeviceList()

        m_DeviceList = MyApp.DeviceList
        Dim isLocalFileManage As Boolean = False
        Dim isAccessLimit As Boolean = False

        ' Indices 0 to 4 match the five columns. The same array is refilled for every device
        ' before each Rows.Add.
        Dim row(4) As Object
        For Each deviceBean As Bean In m_DeviceList
            Dim key As String = deviceBean.GetValueAsString("Key")
            isLocalFileManage = deviceBean.GetValueAsBoolean("IsLocalFileManagement")
            isAccessLimit = deviceBean.GetValueAsBoolean("IsAccessLimitEnable")
            ' Devices with either flag set get no row, so they are excluded from the row count and
            ' cannot be selected here.
            If isLocalFileManage = False AndAlso isAccessLimit = False Then

                ' Registered status takes precedence: a key in both collections shows as
                ' registered.
                If m_OldSelectedKeyList.Contains(key) Then
                    row(0) = STATUS_REGISTERED
                ElseIf m_NewSelectedKeyList.Contains(key) Then
                    row(0) = STATUS_SELECTED
                Else
                    row(0) = STATUS_UNSELECTED
                End If

                row(1) = deviceBean.GetValue("RegistrationName")
                row(2) = deviceBean.GetValue("GroupName")
                row(3) = deviceBean.GetValue("ModelName")
                row(4) = deviceBean.GetValue("HostAddress")

                Dim rowIndex As Integer = DeviceDataGridView.Rows.Add(row)
                ' The key is kept in Tag so the button handlers can map a grid row back to the key
                ' collections.
                DeviceDataGridView.Rows(rowIndex).Tag = key
            End If

        Next

        updateCountLabel()

    End Sub


    ''' <summary>
    ''' 選択デバイス数を更新する
    ''' </summary>
    Private Sub updateCountLabel()

        ' The first number counts every key in the new collection, including any supplied key
        ' whose device was filtered out of the grid.
        lblCount.Text = String.Format(COUNT_LABEL, m_NewSelectedKeyList.Count, DeviceDataGridView.RowCount)

    End Sub

    ''' <summary>
    ''' デバイスを選択する
    ''' </summary>
    Private Sub btnSelectDevice_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDevice_Acs.Click

        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            Dim key As String = Convert.ToString(row.Tag)
            ' Registered rows and rows that are already selected are skipped, so repeated clicks
            ' change nothing.
            If (m_OldSelectedKeyList.Contains(key) = False) AndAlso (m_NewSelectedKeyList.Contains(key) = False) Then
                m_NewSelectedKeyList.Add(key)
                row.Cells(0).Value = STATUS_SELECTED
            End If
        Next

        updateCountLabel()
        updateEnable()

    End Sub

    ''' <summary>
    ''' デバイスを非選択にする
    ''' </summary>
    Private Sub btnUnselect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselect_Acs.Click

        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            Dim key As String = Convert.ToString(row.Tag)
            ' Only keys in the new collection are removed, so registered rows keep their status.
            If (m_NewSelectedKeyList.Contains(key)) Then
                m_NewSelectedKeyList.Remove(key)
                row.Cells(0).Value = STATUS_UNSELECTED
            End If
        Next

        updateCountLabel()
        updateEnable()

    End Sub

    ''' <summary>
    ''' ボタンと右クリックメニューの有効無効を設定する
    ''' </summary>
    Private Sub updateEnable()

        Dim selectedCount As Integer = 0
        Dim registeredCount As Integer = 0
        Dim selectCount As Integer = 0
        Dim unselectCount As Integer = 0
        Dim rowCount As Integer = 0
        Dim itemStatus As String

        rowCount = DeviceDataGridView.SelectedRows.Count
        ' Status counts come from the highlighted rows, while selectCount counts selected rows
        ' across the whole grid.
        For Each item As DataGridViewRow In DeviceDataGridView.Rows
            itemStatus = Convert.ToString(item.Cells(0).Value)
            If item.Selected Then
                Select Case itemStatus
                    Case STATUS_SELECTED
                        selectedCount += 1
                    Case STATUS_REGISTERED
                        registeredCount += 1
                End Select
            End If
            If STATUS_SELECTED.Equals(itemStatus) Then
                selectCount += 1
            End If
        Next
        ' Registered rows count as unselected here, but the registered check below still disables
        ' both buttons. For example, with three highlighted rows (one selected, one registered,
        ' one unselected), the result is 1 selected, 1 registered and 2 unselected, so both
        ' buttons are off.
        unselectCount = rowCount - selectedCount

        Dim enableSelect As Boolean = True
        Dim enableUnselect As Boolean = True
        Dim enableOK As Boolean = True

        ' OK stays disabled until at least one row anywhere has the selected status.
        If selectCount = 0 Then
            enableOK = False
        End If

        If registeredCount > 0 Then
            enableSelect = False
            enableUnselect = False
        End If

        ' With two highlighted unselected rows: unselectCount is 2 and selectedCount is 0, so
        ' Select is on and Unselect is off.
        If unselectCount = 0 Then
            enableSelect = False
        End If
        If selectedCount = 0 Then
            enableUnselect = False
        End If

        btnSelectDevice_Acs.Enabled = enableSelect
        btnUnselect_Acs.Enabled = enableUnselect
        btnOK.Enabled = enableOK

    End Sub

#Region " 画面操作 "

    ''' <summary>
    ''' キーが押されたとき
    ''' </summary>
    Private Sub DeviceDataGridView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        ' Keyboard selection changes do not touch the buttons by themselves, so the button states
        ' are recomputed here.
        updateEnable()
    End Sub

    ''' <summary>
    ''' マウスが押されたとき
    ''' </summary>
    Private Sub DeviceDataGridView_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp
        ' Mouse selection changes likewise need the button states recomputed.
        updateEnable()
    End Sub

    ''' <summary>
    ''' ダブルクリックしたとき
    ''' </summary>
    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick

        ' A row index of -1 means the header was double-clicked, which is ignored. Otherwise the
        ' row toggles: select wins when it is enabled, and unselect runs only when select is off.
        If e.RowIndex >= 0 Then
            If btnSelectDevice_Acs.Enabled Then
                btnSelectDevice_Acs.PerformClick()
            ElseIf btnUnselect_Acs.Enabled Then
                btnUnselect_Acs.PerformClick()
            End If
        End If

    End Sub


#End Region

End Class
End Namespace
