' Shows a list of devices with their current and new host addresses in a grid and lets the user
' choose which devices stay selected. The caller sets DeviceList and NewHostAddressTable before
' the form loads, because the Load handler builds the grid from both. The key collection
' m_SelectedDeviceKeyList is the shared state: updateDeviceList puts every device key into it, and
' the Select and Unselect buttons add or remove the keys of highlighted rows. TargetDeviceList
' reads the same collection to return the chosen devices, and updateEnableButton recomputes the
' button states after each change.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.UpdateHostAddress
Public Class UpdateHostAddressDialog

#Region "Member"
    ''' <summary>
    '''  デバイスリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DeviceList As List(Of Bean)

    ''' <summary>
    '''  新旧ホストアドレスを格納するべき表
    ''' </summary>
    ''' <remarks></remarks>
    Private m_NewHostAddressTable As Hashtable

    ''' <summary>
    '''  選択キーリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SelectedDeviceKeyList As New Collections.Specialized.StringCollection
#End Region

#Region "Public Property"
    ''' <summary>
    '''  対象デバイスリストを取得または設定する。
    ''' </summary>
    ''' <value>  デバイスリスト</value>
    ''' <returns>デバイスリスト</returns>
    ''' <remarks></remarks>
    Public Property DeviceList() As List(Of Bean)
        Set(ByVal value As List(Of Bean))
            ' Must be assigned before Load, since updateDeviceList and TargetDeviceList iterate it
            ' directly.
            m_DeviceList = value
        End Set
        Get
            Return m_DeviceList
        End Get
    End Property

    ''' <summary>
    '''  新旧ホストアドレスを格納するべき表を取得または設定する。
    ''' </summary>
    ''' <value>  新旧ホストアドレスを格納するべき表</value>
    ''' <returns>  新旧ホストアドレスを格納するべき表</returns>
    ''' <remarks></remarks>
    Public Property NewHostAddressTable() As Hashtable
        Set(ByVal value As Hashtable)
            ' Each device's "Key" string is looked up here, and the result is cast to a Bean whose
            ' "HostAddress" fills the after column, so the table needs an entry for every device
            ' key in DeviceList.
            m_NewHostAddressTable = value
        End Set
        Get
            Return m_NewHostAddressTable
        End Get
    End Property


    ''' <summary>
    '''  選択された対象デバイスリストを取得する。
    ''' </summary>
    ''' <value>  なし</value>
    ''' <returns>  選択された対象デバイスリスト</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TargetDeviceList() As List(Of Bean)
        Get
            Dim list As New List(Of Bean)

            ' A new list is built on each read, in DeviceList order rather than the order of
            ' selection; it is empty when no key remains selected.
            For Each deviceBean As Bean In m_DeviceList
                If m_SelectedDeviceKeyList.Contains(deviceBean.GetValueAsString("Key")) Then
                    list.Add(deviceBean)
                End If
            Next

            Return list
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Form Load時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UpdateHostAddressDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 初期化
        Call InitFormCommonUi(Me, ToolTip1)
        Call InitLabel(New Control() {lblDeviceList}, Nothing)

        ' Order matters: the columns must exist before updateDeviceList sizes its row array from
        ' Columns.Count, and the selection keys are filled there before the button and count
        ' updates read them.
        Call initDeviceListColumn()
        Call updateDeviceList()
        Call updateEnableButton()
        Call updateCountLabel()
    End Sub

    ''' <summary>
    '''  デバイスリストの列を初期化する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDeviceListColumn()
        Me.DeviceDataGridView.Columns.Add("Select", My.Resources.DEVICE_ITEMNAME_SELECT)
        Me.DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
        Me.DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS_BEFORE)
        Me.DeviceDataGridView.Columns.Add("HostAddressAfter", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS_AFTER)

        ' Widths are applied by column index, so they follow the four columns added above, Select
        ' first.
        Dim colWidth() As Integer = {60, 100, 140, 140}
        For i As Integer = 0 To colWidth.Length - 1
            Me.DeviceDataGridView.Columns(i).Width = colWidth(i)
        Next

    End Sub

    ''' <summary>
    '''  デバイスの数を更新する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateCountLabel()
        ' Counts grid rows, which is every listed device, whether selected or not.
        lblCount.Text = String.Format(My.Resources.COMMON_COUNTLABEL, Me.DeviceDataGridView.Rows.Count)
    End Sub

    ''' <summary>
    '''  デバイスリストの内容を更新する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateDeviceList()
        ' One array is reused for every row, because Rows.Add takes its values into the new row's
        ' cells.
        Dim rowValue(Me.DeviceDataGridView.Columns.Count - 1) As Object

        Me.DeviceDataGridView.Rows.Clear()

        For Each deviceBean As Bean In m_DeviceList
            Dim index As Integer
            Dim key As String = deviceBean.GetValueAsString("Key")

            ' Every device starts out selected, which matches the STATUS_SELECT text put in column
            ' 0.
            m_SelectedDeviceKeyList.Add(key)

            rowValue(0) = My.Resources.STATUS_SELECT
            rowValue(1) = deviceBean.GetValue("RegistrationName")
            rowValue(2) = deviceBean.GetValue("HostAddress")
            rowValue(3) = CType(m_NewHostAddressTable.Item(key), Bean).GetValueAsString("HostAddress")

            index = Me.DeviceDataGridView.Rows.Add(rowValue)
            ' The row Tag holds the device key, which is how the button handlers and
            ' updateEnableButton map highlighted rows back to m_SelectedDeviceKeyList.
            Me.DeviceDataGridView.Rows(index).Tag = key
        Next
    End Sub

    ''' <summary>
    '''  ボタンの活性/非活性の設定を更新する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateEnableButton()
        Dim selectedCount As Integer
        Dim unselectedCount As Integer

        Dim isEnabledDecision As Boolean = True
        Dim isEnabledSelect As Boolean = True
        Dim isEnabledUnselect As Boolean = True

        ' Walks the rows highlighted in the grid, which is separate from the device selection kept
        ' in m_SelectedDeviceKeyList.
        For Each row As DataGridViewRow In Me.DeviceDataGridView.SelectedRows
            Dim key As String

            key = Convert.ToString(row.Tag)

            If m_SelectedDeviceKeyList.Contains(key) = True Then
                selectedCount += 1
            Else
                unselectedCount += 1
            End If

            ' Stops early once both counts are nonzero because the outcome can no longer change,
            ' so the counts are only lower bounds.
            If selectedCount > 0 AndAlso unselectedCount > 0 Then
                Exit For
            End If
        Next

        ' Example: three highlighted rows, two selected and one not, enable both Select and
        ' Unselect. btnYes depends only on whether any device is still selected, whatever is
        ' highlighted.
        If m_SelectedDeviceKeyList.Count = 0 Then
            isEnabledDecision = False
        End If

        If selectedCount = 0 Then
            isEnabledUnselect = False
        End If

        If unselectedCount = 0 Then
            isEnabledSelect = False
        End If

        Me.btnSelect.Enabled = isEnabledSelect
        Me.btnUnselect.Enabled = isEnabledUnselect
        Me.btnYes.Enabled = isEnabledDecision
    End Sub

    ''' <summary>
    '''   選択ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Me.DeviceDataGridView.SuspendLayout()

        For Each row As DataGridViewRow In Me.DeviceDataGridView.SelectedRows
            Dim key As String
            key = Convert.ToString(row.Tag)

            ' The Contains check keeps a key from being added twice when an already selected row
            ' is highlighted.
            If m_SelectedDeviceKeyList.Contains(key) Then
                ' 選択済みなら何もしない。
            Else
                row.Cells(0).Value = My.Resources.STATUS_SELECT
                m_SelectedDeviceKeyList.Add(key)
            End If
        Next

        Me.DeviceDataGridView.ResumeLayout()

        ' The highlighted rows now all match the pressed button, so that button becomes disabled.
        Call updateEnableButton()
    End Sub

    ''' <summary>
    '''   未選択ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselect.Click
        Me.DeviceDataGridView.SuspendLayout()

        For Each row As DataGridViewRow In Me.DeviceDataGridView.SelectedRows
            Dim key As String = Convert.ToString(row.Tag)

            ' Only keys that are present are removed, so rows that are already unselected are left
            ' unchanged.
            If m_SelectedDeviceKeyList.Contains(key) Then
                m_SelectedDeviceKeyList.Remove(key)
                row.Cells(0).Value = My.Resources.STATUS_UNSELECT
            End If
        Next

        Me.DeviceDataGridView.ResumeLayout()

        Call updateEnableButton()
    End Sub

    ''' <summary>
    ''' デバイス一覧のキーアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeviceDataGridView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
        ' Keyboard changes to the highlighted rows bypass the buttons, so the button states are
        ' refreshed on key release.
        Call updateEnableButton()
    End Sub

    ''' <summary>
    ''' デバイス一覧のマウスアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DeviceDataGridView_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp
        ' The same refresh runs for highlight changes made with the mouse.
        Call updateEnableButton()
    End Sub
End Class
End Namespace
