' Shows access history records in a grid. On load it builds the grid columns, caches the device
' and function name tables from the application, then fills the rows with either the latest
' entries or those within a start/end date range. The name tables must be loaded before
' updateToUi, because each row's device and function cells are looked up in them. The grid
' refreshes on the update button and when the latest radio button toggles, while date picker
' changes only tighten each picker's bounds against the other.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI
Imports PlugInCommon.ActionDefine

Namespace UI.AccessHistory
Public Class AccessHistoryWindow

	' アクセス履歴情報
	Private m_AccessHistory As List(Of Bean)
	' 装置名称テーブル
	Private m_MfpNameTalbe As Hashtable
	' 機能名称テーブル
	Private m_ActionLabelList As Hashtable

	''' <summary>
	''' Upper bound passed to GetAccessHistory in both the latest and the date range modes.
	''' </summary>
	Private Const MAX_COUNT As Integer = 1000

	Private Sub AccessHistoryWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'共通部品
		InitFormCommonUi(Me, ToolTip1)
		InitLabel(New Control() {lblStart, lblEnd})

		initHeader()
		updateFunctionNameTalbe()
		updateNameTable()

		updateToUi()

		updateDatetimeRangeMinMax()

		' Handlers are attached only after the first fill and the bounds update, so values set
		' during loading do not reach these handlers.
		AddHandler rdoLatest.CheckedChanged, AddressOf rdoLatest_CheckedChanged
		AddHandler startDateTime.ValueChanged, AddressOf startDateTime_ValueChanged
		' Both pickers share one handler, because a change to either one must re-derive both
		' bounds.
		AddHandler endDateTime.ValueChanged, AddressOf startDateTime_ValueChanged
	End Sub

	''' <summary>
	''' ランチャーに登録されている名称テーブルを更新します。
	''' </summary>
	Private Sub updateNameTable()
		Dim registedDeviceList As List(Of Bean) = MainModule.MyApp.DeviceList
		m_MfpNameTalbe = New Hashtable()
		For Each bean As Bean In registedDeviceList
			' The indexer assignment lets a duplicate Key overwrite the earlier name instead of
			' raising an error.
			m_MfpNameTalbe.Item(bean.GetValueAsString("Key")) = bean.GetValueAsString("RegistrationName")
		Next
	End Sub

	''' <summary>
	''' 機能名称テーブルを取得します。
	''' </summary>
	Private Sub updateFunctionNameTalbe()
		m_ActionLabelList = MainModule.MyApp.ActionLabelList
	End Sub

	''' <summary>
	''' データグリッドのヘッダを更新します。
	''' </summary>
	Private Sub initHeader()
		HistoryDataGridView.Columns.Add(New DataGridViewImageColumn())
		HistoryDataGridView.Columns(0).HeaderText = My.Resources.DEVICE_ITEMNAME_STATUS
		HistoryDataGridView.Columns.Add("Status", My.Resources.DEVICE_ITEMNAME_STATUS2)
		HistoryDataGridView.Columns.Add("Sequence", My.Resources.DEVICE_ITEMNAME_NUMBER)
		HistoryDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
		HistoryDataGridView.Columns.Add("Function", My.Resources.DEVICE_ITEMNAME_FUNCTION)
		HistoryDataGridView.Columns.Add("StartDatetime", My.Resources.DEVICE_ITEMNAME_START)
		HistoryDataGridView.Columns.Add("EndDatetime", My.Resources.DEVICE_ITEMNAME_END)
		' Widths are applied by index to the seven columns added above, so this array's order must
		' match the order the columns are added in.
		Dim colWidths() As Integer = {40, 100, 80, 100, 180, 180, 180}
		For i As Integer = 0 To colWidths.Length - 1
			HistoryDataGridView.Columns(i).Width = colWidths(i)
		Next i
	End Sub

	''' <summary>
	''' データグリッドを更新します。
	''' </summary>
	Private Sub updateToUi()
		' アクセス履歴情報取得
		grpRangeSetting.Enabled = rdoSetRange.Checked
		If rdoLatest.Checked Then
			m_AccessHistory = MainModule.MyApp.GetAccessHistory(MAX_COUNT)
		Else
			m_AccessHistory = MainModule.MyApp.GetAccessHistory(MAX_COUNT, startDateTime.Value, endDateTime.Value)
		End If
		' When no history is returned, the grid keeps its previous rows.
		If m_AccessHistory Is Nothing Then Return

		HistoryDataGridView.SuspendLayout()
		HistoryDataGridView.Rows.Clear()

		' Indices 0 to 6 map one to one onto the seven grid columns.
		Dim row(6) As Object
		Dim count As Integer = 0
		For Each bean As Bean In m_AccessHistory
			Dim status As Integer = bean.GetValueAsInteger("Status")
			Dim mfpKey As String = bean.GetValueAsString("Key")
			Dim isRunning As Boolean = bean.GetValueAsBoolean("IsRunning")

			Dim pluginId = bean.GetValueAsString("pluginid")
			Dim extensionId = bean.GetValueAsString("extensionid")
			Dim actionId = bean.GetValueAsString("actionid")
			' For plugin "p", extension "e" and action "a" the key is "p.e.a". If the function
			' label table has no entry for it, the raw key is shown.
			Dim functionName As String = String.Format("{0}.{1}.{2}", pluginId, extensionId, actionId)

			' A running record shows the processing icon even when its status is nonzero.
			' Otherwise a status of 0 means normal end, and any other value, such as 3, gives
			' error text formatted with 3.
			If (isRunning) Then
				row(0) = ImageList2.Images(2)
				row(1) = My.Resources.STATUS_PROCESSING
			ElseIf (status = 0) Then
				row(0) = ImageList2.Images(0)
				row(1) = My.Resources.STATUS_NORMALTERMINATE
			Else
				row(0) = ImageList2.Images(1)
				row(1) = String.Format(My.Resources.STATUS_ERROR_ARG0, status)
			End If
			row(2) = bean.GetValueAsString("Number")
			'MFP名称
			If m_MfpNameTalbe.ContainsKey(mfpKey) Then
				row(3) = m_MfpNameTalbe.Item(mfpKey)
			Else
				row(3) = bean.GetValueAsString("RegistrationName")
			End If
			'機能
			If (m_ActionLabelList.ContainsKey(functionName)) Then
				row(4) = m_ActionLabelList.Item(functionName)
			Else
				row(4) = functionName
			End If

			row(5) = bean.GetValueAsDateTime("StartDatetime")

			' A running record has no end time, so a dash is shown instead.
			If (isRunning) Then
				row(6) = "-"
			Else
				row(6) = bean.GetValueAsDateTime("EndDatetime")
			End If

			HistoryDataGridView.Rows.Add(row)
			count += 1
		Next

		HistoryDataGridView.ResumeLayout()
	End Sub

	Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
		updateToUi()
	End Sub

	Private Sub rdoLatest_CheckedChanged(sender As Object, e As EventArgs)
		updateToUi()
	End Sub

	Private Sub startDateTime_ValueChanged(sender As Object, e As EventArgs)
		updateDatetimeRangeMinMax()
	End Sub

	Private Sub updateDatetimeRangeMinMax()
		' Each picker bounds the other, so the start cannot be set later than the end.
		startDateTime.MaxDate = endDateTime.Value
		endDateTime.MinDate = startDateTime.Value
	End Sub

End Class
End Namespace
