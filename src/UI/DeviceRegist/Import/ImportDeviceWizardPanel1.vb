' A wizard panel that lists the devices from the wizard's old application device list in a grid
' and lets the user mark the unregistered ones for import. On Load it takes the app context and
' Next button from the parent wizard form and builds five columns; Reflesh, called through
' IWizardPanel, rebuilds the rows and then refreshes the button states and the count label. Each
' row's Tag holds a CRowStatus carrying the selected flag, the registered flag and the source
' bean, and every other method casts and reads that Tag, so a row added without one would fail.
' The Select and Unselect buttons change the status of highlighted unregistered rows, and
' ImportedDeviceList hands back the beans of the rows marked selected.
Namespace UI.DeviceRegist.Import
Public Class ImportDeviceWizardPanel1
    Implements IWizardPanel

    ''' <summary>
    ''' アプリケーション内保持情報
    ''' </summary>
    Private m_AppContext As DataContainer.BeanDefine.Bean

    ''' <summary>次へボタン</summary>
    Private m_NextButton As Button
    ''' <summary>
    ''' Text shown in the Status column for each of the three row states; updateList and
    ''' updateSelectedRowStatus write these into cell 0.
    ''' </summary>
    Private STATUS_SELECTED As String = My.Resources.STATUS_SELECT
    Private STATUS_UNSELECTED As String = My.Resources.STATUS_UNSELECT
    Private STATUS_REGISTERED As String = My.Resources.STATUS_REGISTERED


    ''' <summary>
    ''' Loadイベント
    ''' </summary>
    Private Sub ImportDeviceWizardPanel1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームの共通UI設定
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        'コントロールの共通UI設定
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {Me.lblDeviceList}, Nothing)

        ' The parent form must implement IWizard and be an ImportDeviceWizard when Load fires, or
        ' these casts throw InvalidCastException.
        m_AppContext = CType(Me.ParentForm, IWizard).AppContext
        m_NextButton = CType(Me.ParentForm, ImportDeviceWizard).btnNext

        InitGrid()
    End Sub

    Private Sub InitGrid()
        '選択
        Me.DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_SELECT)
        'グループ名
        Me.DeviceDataGridView.Columns.Add("GroupName", My.Resources.DEVICE_ITEMNAME_GROUPNAME)
        '登録名
        Me.DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
        'ホストアドレス
        Me.DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)
        '機種名
        Me.DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)

        ' Widths are applied by index in the order the columns were added, so Status gets 60 and
        ' ModelName gets 180; the array must keep one entry per column.
        Dim initWidth() As Integer = {60, 100, 100, 180, 180}
        For i = 0 To initWidth.Length - 1
            DeviceDataGridView.Columns(i).Width = initWidth(i)
        Next
    End Sub

    ''' <summary>
    ''' Counts rows whose tag is selected, then formats that count together with the total row
    ''' count, so 3 chosen out of 10 listed passes 3 and 10.
    ''' </summary>
    Private Sub updateCountLabel()
        Dim countFmt As String = My.Resources.COMMON_COUNTLABEL_2
        Dim cnt As Integer = 0
        For Each row As DataGridViewRow In DeviceDataGridView.Rows
            Dim status As CRowStatus = CType(row.Tag, CRowStatus)
            If status.IsSelected Then cnt += 1
        Next

        lblCount.Text = String.Format(countFmt, cnt, DeviceDataGridView.Rows.Count)
    End Sub

    ''' <summary>
    ''' リストの更新を行う
    ''' </summary>
    Private Sub updateList()
        Dim wizard As IWizard = DirectCast(Me.ParentForm, IWizard)
        ' One array is reused for every row, because Rows.Add copies its values into the new row's
        ' cells.
        Dim rowData As Object() = New Object(4) {}

        'ImportDeviceWizard に設定されている
        Dim old_AppDeviceList As List(Of DataContainer.BeanDefine.Bean) = wizard.OldAppDeviceList
        Dim registedDeviceList As List(Of DataContainer.BeanDefine.Bean) = wizard.RegistedDeviceList
        Dim importedDeviceList As List(Of DataContainer.BeanDefine.Bean) = wizard.ImportedDeviceList

        'Gridセルのサイズ変更の通知を止める
        DeviceDataGridView.SuspendLayout()
        DeviceDataGridView.Rows.Clear()
        For Each device As DataContainer.BeanDefine.Bean In old_AppDeviceList
            Dim isRegistered As Boolean = CUtility.IsDuplicate(device, registedDeviceList)
            ' Registration wins: a device found in registedDeviceList is shown as registered and
            ' never selected, even if its key appears in importedDeviceList; otherwise it starts
            ' selected only when its Key matches a device already in importedDeviceList.
            Dim selected As Boolean = Not isRegistered AndAlso isSelected(device, importedDeviceList)
            If isRegistered Then
                rowData(0) = STATUS_REGISTERED
            Else
                If selected Then
                    rowData(0) = STATUS_SELECTED
                Else
                    rowData(0) = STATUS_UNSELECTED
                End If
            End If

            rowData(1) = device.GetValue("GroupName")
            rowData(2) = device.GetValue("RegistrationName")
            rowData(3) = device.GetValue("HostAddress")
            rowData(4) = device.GetValue("ModelName")

            Dim rowIndex As Integer = DeviceDataGridView.Rows.Add(rowData)
            ' The tag links the row to its status and its bean; the button logic, the counts and
            ' ImportedDeviceList all read it back from here.
            DeviceDataGridView.Rows.Item(rowIndex).Tag = New CRowStatus(selected, isRegistered, device)
        Next
        'Gridセルのサイズ変更の通知を再開する
        DeviceDataGridView.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Matching is by the string value of each bean's Key field; a null or empty list gives False
    ''' without comparing anything.
    ''' </summary>
    Private Function isSelected(ByVal target As DataContainer.BeanDefine.Bean, ByVal _list As List(Of DataContainer.BeanDefine.Bean)) As Boolean
        If _list Is Nothing OrElse _list.Count = 0 Then
            Return False
        Else
            For Each dat As DataContainer.BeanDefine.Bean In _list
                If dat.GetValueAsString("Key").Equals(target.GetValueAsString("Key")) Then
                    Return True
                End If
            Next
            Return False
        End If
    End Function

    ''' <summary>
    ''' Registered rows are skipped, so Select is enabled only if the highlighted rows include an
    ''' unselected unregistered one, and Unselect only if they include a selected one; highlighting
    ''' two selected rows plus one registered row enables Unselect and disables Select.
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim blnSelect As Boolean = True
        Dim blnUnselect As Boolean = True

        Dim select_cnt As Integer = 0
        Dim unselect_cnt As Integer = 0
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            Dim status As CRowStatus = CType(row.Tag, CRowStatus)
            If status.IsRegistered Then
                '処理は何もしない
            Else
                ''未登録要素のみカウント
                If status.IsSelected Then
                    select_cnt += 1
                Else
                    unselect_cnt += 1
                End If
            End If
        Next

        If select_cnt = 0 Then blnUnselect = False
        If unselect_cnt = 0 Then blnSelect = False

        btnSelect.Enabled = blnSelect
        btnUnselect.Enabled = blnUnselect
        ' Next depends on the whole grid, not the highlight: it is enabled as long as any row is
        ' selected.
        m_NextButton.Enabled = isSelected()

    End Sub


    ''' <summary>
    ''' 行が選択されているかを返す
    ''' </summary>
    Private Function isSelected() As Boolean
        ' Returns at the first selected row; an empty grid returns False, which disables Next.
        For Each row As DataGridViewRow In DeviceDataGridView.Rows
            Dim status As CRowStatus = CType(row.Tag, CRowStatus)
            If status.IsSelected Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' 選択行を選択済み状態に設定
    ''' </summary>
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' The tags are changed first, because the button update and the count both read them.
        updateSelectedRowStatus(True)

        'ボタンを有効・無効 設定
        updateButtonEnable()
        'カウントを更新
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' 選択行を未選択状態に設定
    ''' </summary>
    Private Sub btnUnselect_Click(sender As System.Object, e As System.EventArgs) Handles btnUnselect.Click
        updateSelectedRowStatus(False)

        'ボタンを有効・無効 設定
        updateButtonEnable()
        'カウントを更新
        updateCountLabel()
    End Sub


    ''' <summary>
    ''' 選択行の登録状態を更新する
    ''' </summary>
    ''' <param name="newSelected">設定したい状態</param>
    Private Sub updateSelectedRowStatus(ByVal newSelected As Boolean)
        Dim status As CRowStatus


        ' Only the tag's selected flag and the Status cell text change; the tag is the same object
        ' ImportedDeviceList later reads.
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            status = CType(row.Tag, CRowStatus)
            If status.IsRegistered Then Continue For    '登録済みは対象外
            status.IsSelected = newSelected
            If status.IsSelected Then
                row.Cells(0).Value = STATUS_SELECTED
            Else
                row.Cells(0).Value = STATUS_UNSELECTED
            End If

        Next
    End Sub

    ''' <summary>選択行が変更された際に更新する</summary>
    Private Sub DeviceDataGridView_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseUp
        ' Mouse-up and key-up cover highlight changes made by clicking and by keyboard navigation.
        updateButtonEnable()
    End Sub

    ''' <summary>選択行が変更された際に更新する</summary>
    Private Sub DeviceDataGridView_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        updateButtonEnable()
	End Sub

	Private Sub ImportDeviceWizardPanel1_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
	End Sub

	''' <summary>インポートパネルで選択されているデバイスリスト</summary>
    ''' <value>選択デバイスリスト</value>
    ''' <returns>選択されているゼバイスリスト</returns>
    Public Property ImportedDeviceList() As List(Of DataContainer.BeanDefine.Bean) Implements IWizardPanel.ImportedDeviceList
        Get
            ' A new list is built from the current tags on each read, in grid row order; the
            ' setter discards whatever is assigned.
            Dim result As New List(Of DataContainer.BeanDefine.Bean)
            For Each row As DataGridViewRow In DeviceDataGridView.Rows
                Dim status As CRowStatus = CType(row.Tag, CRowStatus)
                ''選択さているもの
                If status.IsSelected Then result.Add(status.Device)
            Next
            Return result
        End Get
        Set(ByVal value As List(Of DataContainer.BeanDefine.Bean))
            '無視
        End Set
    End Property

    ''' <summary>
    ''' updateList runs first because it replaces every row and tag, which the button and count
    ''' updates then read.
    ''' </summary>
    Public Sub Reflesh() Implements IWizardPanel.Reflesh
        updateList()

        'ボタンを有効・無効 設定
        updateButtonEnable()
        updateCountLabel()
    End Sub

End Class
End Namespace
