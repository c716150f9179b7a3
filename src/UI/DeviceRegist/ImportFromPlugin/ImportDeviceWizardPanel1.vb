' Shows the wizard's devices in a grid so the user can pick which ones to import, and returns the
' picked ones through ImportedDeviceList. Reflesh rebuilds the rows from the parent wizard's
' lists. A device found in the registered list is shown as registered, and a device whose Key
' appears in the imported list starts out selected. Each row's Tag holds a CRowStatus that the
' buttons, the count label and ImportedDeviceList all read, so rows are expected to come only from
' updateList. Load has to run before Reflesh, because it fetches the Next button that
' updateButtonEnable sets.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist.ImportFromPlugin
Public Class ImportDeviceWizardPanel1
    Implements IWizardPanel
    ''' <summary>
    ''' アプリケーション対処情報
    ''' </summary>
    Private m_AppContext As Bean
    ''' <summary>
    ''' Nextボタン
    ''' </summary>
    Private m_NextButton As Button

    ''' <summary>
    ''' 「選択済」を定義する変数
    ''' </summary>
    Private STATUS_SELECTED As String = My.Resources.STATUS_SELECT

    ''' <summary>
    ''' 「未選択」を定義する変数
    ''' </summary>
    Private STATUS_UNSELECTED As String = My.Resources.STATUS_UNSELECT

    ''' <summary>
    ''' 「登録済」を定義する変数
    ''' </summary>
    Private STATUS_REGISTERED As String = My.Resources.STATUS_REGISTERED

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    Private Sub ImportDeviceWizardPanel1_Load(sender As Object, e As EventArgs) Handles Me.Load
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        CCommonUI.InitLabel(New Control() {lblDeviceList}, Nothing)
        ' The parent form is cast both to IWizard and to ImportDeviceWizard, so this panel only
        ' works when hosted by that wizard; any other parent makes the cast throw.
        m_AppContext = CType(Me.ParentForm, IWizard).AppContext
        m_NextButton = CType(Me.ParentForm, ImportDeviceWizard).btnNext
        InitGrid()
    End Sub

    ''' <summary>
    ''' Gridの初期化を行う
    ''' </summary>
    Private Sub InitGrid()
        'カラム追加
        DeviceDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_SELECT)
        DeviceDataGridView.Columns.Add("GroupName", My.Resources.DEVICE_ITEMNAME_GROUPNAME)
        DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
        DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)
        DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)
        'カラム幅調整
        Dim colWids() As Integer = New Integer() {
            60, 100, 100, 180, 180
        }
        ' Widths are applied by position to the five columns added above (Status 60, GroupName
        ' 100, RegistName 100, HostAddress 180, ModelName 180), so this array must not be longer
        ' than the column list.
        For i = 0 To colWids.Length - 1
            DeviceDataGridView.Columns(i).Width = colWids(i)
        Next
    End Sub

    ''' <summary>
    ''' 選択中の件数と全体件数を更新する
    ''' </summary>
    Private Sub updateCountLabel()
        ' The format gets the selected count first and the total row count second; for example, 3
        ' selected rows out of 10 are formatted as (fmt, 3, 10).
        Dim fmt = My.Resources.COMMON_COUNTLABEL_2
        Dim seleted As Integer = 0
        For Each row As DataGridViewRow In DeviceDataGridView.Rows
            ' Every row is assumed to carry a CRowStatus in its Tag, as set by updateList.
            Dim status As CRowStatus = row.Tag
            If status.IsSelected Then
                seleted += 1
            End If
        Next
        lblCount.Text = String.Format(fmt, seleted, DeviceDataGridView.Rows.Count)
    End Sub

    ''' <summary>
    ''' リストを更新する
    ''' </summary>
    Private Sub updateList()

        Dim myContext As IWizard = CType(Me.ParentForm, IWizard)
        ' Five slots, one per grid column in the same order, reused for every device row.
        Dim rowValues As Object() = New Object(4) {}
        Dim oldAppDeviceList As List(Of Bean) = myContext.OldAppDeviceList
        Dim registedDeviceList As List(Of Bean) = myContext.RegistedDeviceList
        Dim importDeviceList As List(Of Bean) = myContext.ImportedDeviceList

        Dim isSelected As Boolean
        DeviceDataGridView.SuspendLayout()
        ' Clearing first lets repeated Reflesh calls rebuild the grid without duplicate rows; the
        ' earlier picks come back through the wizard's ImportedDeviceList.
        DeviceDataGridView.Rows.Clear()
        For Each device As Bean In oldAppDeviceList
            Dim isDuplicated = CUtility.IsDuplicate(device, registedDeviceList)
            ' The local Boolean named isSelected hides the function here, so the Me. prefix is
            ' what reaches the Key-matching overload.
            isSelected = Me.isSelected(device, importDeviceList)

            ' The registered text takes priority over selection for display, but the tag still
            ' stores isSelected from the import list, so a registered device found there counts as
            ' selected.
            If isDuplicated Then
                rowValues(0) = STATUS_REGISTERED
            Else
                If isSelected Then
                    rowValues(0) = STATUS_SELECTED
                Else
                    rowValues(0) = STATUS_UNSELECTED
                End If
            End If

            rowValues(1) = device.GetValue("GroupName")
            rowValues(2) = device.GetValue("RegistrationName")
            rowValues(3) = device.GetValue("HostAddress")
            rowValues(4) = device.GetValue("ModelName")
            Dim rowIndex = DeviceDataGridView.Rows.Add(rowValues)
            ' The tag keeps the source Bean, which lets ImportedDeviceList return the original
            ' device objects instead of reading cell text.
            DeviceDataGridView.Rows.Item(rowIndex).Tag = New CRowStatus(isSelected, isDuplicated, device)
        Next
        DeviceDataGridView.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Beanがリストに登録されているか？
    ''' </summary>
    Private Function isSelected(ByVal target As Bean, _list As List(Of Bean)) As Boolean
        ' Returns False for a missing or empty list, so on the first visit no device starts
        ' selected.
        If _list Is Nothing OrElse _list.Count = 0 Then
            Return False
        End If
        For Each device As Bean In _list
            ' Devices are matched only by their "Key" string, not by reference or by other fields.
            If device.GetValueAsString("Key").Equals(target.GetValueAsString("Key")) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 選択されている行の状態をもとにボタンの状態を更新する
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim setBtn As Boolean
        Dim unsetBtn As Boolean
        Dim selectedSets As Integer = 0
        Dim notSelectedSets As Integer = 0
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            Dim status As CRowStatus = row.Tag
            ' Registered rows are counted in neither total, so highlighting only registered rows
            ' disables both buttons.
            If status.IsRegistered Then
            ElseIf status.IsSelected Then
                selectedSets += 1
            Else
                notSelectedSets += 1
            End If
        Next
        setBtn = True
        unsetBtn = True
        ' Example: with two unselected rows and one registered row highlighted, notSelectedSets is
        ' 2 and selectedSets is 0, so Select is enabled and Unselect is disabled.
        If selectedSets = 0 Then
            unsetBtn = False
        End If
        If notSelectedSets = 0 Then
            setBtn = False
        End If
        btnSelect.Enabled = setBtn
        btnUnselect.Enabled = unsetBtn
        ' Next depends on the whole grid, not on the highlighted rows, so it stays enabled while
        ' any row is selected.
        m_NextButton.Enabled = isSelected()
    End Sub

    ''' <summary>
    ''' Overload with no arguments: returns True as soon as any row's tag is selected, and False for
    ''' an empty grid.
    ''' </summary>
    Private Function isSelected() As Boolean
        For Each row As DataGridViewRow In DeviceDataGridView.Rows
            Dim status As CRowStatus = row.Tag
            If status.IsSelected Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 選択ボタンが押された：選択された行を選択状態にする
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        updateSelectedRowStatus(True)
        updateButtonEnable()
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' 解除ボタンが押された：選択された行の選択を解除する
    ''' </summary>
    Private Sub btnUnselect_Click(sender As Object, e As EventArgs) Handles btnUnselect.Click
        updateSelectedRowStatus(False)
        updateButtonEnable()
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' 選択された行の選択状態を変更する
    ''' </summary>
    ''' <param name="newSelected">新しい選択状態</param>
    Private Sub updateSelectedRowStatus(newSelected As Boolean)
        Dim status As CRowStatus
        For Each row As DataGridViewRow In DeviceDataGridView.SelectedRows
            status = row.Tag
            ' Registered rows are skipped, so their status text and selection flag never change
            ' here.
            If status.IsRegistered Then
            Else
                status.IsSelected = newSelected
                If status.IsSelected Then
                    row.Cells(0).Value = STATUS_SELECTED
                Else
                    row.Cells(0).Value = STATUS_UNSELECTED
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' 選択行が変更されたときの処理
    ''' </summary>
    Private Sub DeviceDataGridView_CellMouseUp(sender As Object, _
                                               e As DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseUp
        ' Highlighted rows can change by mouse or by keyboard, so both handlers recompute the
        ' button states.
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' 選択行が変更されたときの処理
    ''' </summary>
    Private Sub DeviceDataGridView_KeyUp(sender As Object, e As KeyEventArgs) Handles DeviceDataGridView.KeyUp
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' Visible変更時
    ''' </summary>
    Private Sub ImportDeviceWizardPanel1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
    End Sub

    ''' <summary>
    ''' 選択された機器の一覧を返す
    ''' </summary>
    Public Property ImportedDeviceList As List(Of Bean) Implements IWizardPanel.ImportedDeviceList
        Get
            ' Built fresh from the row tags on each read, so it reflects the latest Select and
            ' Unselect clicks.
            Dim result As New List(Of Bean)
            Dim status As CRowStatus
            For Each row As DataGridViewRow In DeviceDataGridView.Rows
                status = row.Tag
                If status.IsSelected Then
                    result.Add(status.Device)
                End If
            Next
            Return result
        End Get
        Set(value As List(Of Bean))
            'nop
        End Set
    End Property

    ''' <summary>
    ''' 表示を最新の状態に更新する
    ''' </summary>
    Public Sub Reflesh() Implements IWizardPanel.Reflesh
        ' The rows must be rebuilt first, because the button and count updates read the new row
        ' tags.
        updateList()
        updateButtonEnable()
        updateCountLabel()
    End Sub

End Class
End Namespace
