' A form lists each loaded plugin's name, version and path in a grid, and its Detail button runs
' the version-info action of the selected plugin. On load it first maps version-info actions by
' plugin id, then fills the grid and puts each row's matching action in its Tag, then sets the
' button state. The order matters because updateVersion reads that map. Releasing a key or mouse
' button on the grid refreshes the button, which is enabled only when the first selected row
' carries an action. A click gathers the keys of the devices the action targets and asks the
' plugin's factory for the action to execute.
Option Strict On
Option Explicit On

Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin

Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace Version
Public NotInheritable Class PluginVersion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Version-info actions keyed by plugin id, filled before the grid so each row can find its
    ''' action.
    ''' </summary>
    Private m_VersionActionList As New Hashtable

#Region "Method"
    Private Sub VersionInfomation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)

        ' Only the list header label gets the common label setup.
        Dim targetCtrls(0) As Control
        targetCtrls(0) = Me.lblVersionListHeader
        CCommonUI.InitLabel(targetCtrls, Nothing)

        '' アクションリストを初期化する
        initOptionSettingActionMenu()

        '' バージョン情報を更新する
        updateVersion()

        '' ボタンの状態を更新する
        updateEnableButton()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    '' バージョン情報を更新する
    Private Sub updateVersion()
        '' DataGridViewに項目を追加する
        Me.VersionDataGrid.Columns.Add("Name", My.Resources.Resources.COMMON_PLUGIN_NAME)
        Me.VersionDataGrid.Columns.Add("Version", My.Resources.Resources.COMMON_PLUGIN_VERSION)
        Me.VersionDataGrid.Columns.Add("Path", My.Resources.Resources.COMMON_PLUGIN_PATH)

        ' Fixed pixel widths: 200 each for name and version, and 400 for the path.
        Me.VersionDataGrid.Columns(0).Width = 200
        Me.VersionDataGrid.Columns(1).Width = 200
        Me.VersionDataGrid.Columns(2).Width = 400

        '' すべてのバージョン情報をリストに追加する
        Dim manifestList As List(Of CPluginManifest) = MainModule.MyApp.ManifestList
        Dim manifest As CPluginManifest
        ' One array is reused for every manifest, and each Rows.Add builds a new row from its
        ' current values.
        Dim row(2) As Object
        Dim nIndex As Integer

        For Each manifest In manifestList
            row(0) = manifest.name
            row(1) = manifest.version
            row(2) = manifest.FullPath

            ' Add returns the new row's index, which is used to set that row's Tag.
            nIndex = Me.VersionDataGrid.Rows.Add(row)

            '' 事前に指定されたアクションがある場合にはセットする
            If Me.m_VersionActionList.ContainsKey(manifest.id) Then
                Me.VersionDataGrid.Rows(nIndex).Tag = Me.m_VersionActionList(manifest.id)
            End If
        Next
    End Sub

    Private Sub updateEnableButton()
        Dim enableButton As Boolean = True

        '' 選択アイテムがないか、アイテムのアクションが登録されていない場合には無効にする
        If Me.VersionDataGrid.SelectedRows.Count() = 0 Then
            enableButton = False
        ElseIf Me.VersionDataGrid.SelectedRows(0).Tag Is Nothing Then
            enableButton = False
        End If

        '' ボタンの状態を変更する
        Me.btnDetail.Enabled = enableButton
    End Sub

    '' オプション設定のアクションマニュフェストを初期化する
    Private Sub initOptionSettingActionMenu()
        Dim versionAction As CAction
        Dim versionActions As List(Of CAction) = MainModule.MyApp.VersionInfoActionManifest

        For Each versionAction In versionActions
            ' Assigning through the indexer means a later action with the same plugin id replaces
            ' an earlier one instead of throwing.
            Me.m_VersionActionList(versionAction.pluginid) = versionAction
        Next
    End Sub
#End Region

#Region "Event"
    Private Sub VersionDataGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VersionDataGrid.KeyUp
        updateEnableButton()
    End Sub

    Private Sub VersionDataGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VersionDataGrid.MouseUp
        updateEnableButton()
    End Sub

    ''' <summary>
    ''' The action to run is taken from the first selected row's Tag.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        '' 選択したアクションがない場合には何もしない
        If Me.VersionDataGrid.SelectedRows.Count() = 0 Then Return

        '' 選択したアクションを指定する
        Dim action As CAction = _
            CType(Me.VersionDataGrid.SelectedRows(0).Tag, CAction)

        '' オプション設定アクション
        Dim pluginFactory As CPluginFactory = _
            MainModule.MyApp.GetPluginFactory(action.pluginid)

        '' デバイス一覧を取得する
        Dim deviceList As List(Of Bean) = MainModule.MyApp.DeviceList

        '' 対象デバイスをアクションに指定する
        Dim targetKeyList As New Specialized.StringCollection
        ' Each device is tested alone, wrapped in a one-element list, so IsTarget decides per
        ' device. For example, with three devices where only the second is accepted, targetKeyList
        ' holds just that device's Key, while the full device list is still passed to the factory.
        For Each targetObj As Bean In deviceList
            '' 対象デバイス一覧から１件のみ取得する
            Dim singleTargetList As New List(Of Bean)
            singleTargetList.Add(targetObj)

            '' アクションの対象となっている場合にはデバイスを追加する
            If action.IsTarget(singleTargetList) Then
                targetKeyList.Add(targetObj.GetValueAsString("Key"))
            End If
        Next

        '' アクションを取得する
        Dim targetAction As IAction = _
            pluginFactory.GetOptionSettingAction(action.extensionid, action.id, _
            MainModule.MyApp.DeviceList, targetKeyList)

        ' The factory returns Nothing when it can't resolve the manifest or class, so a message is
        ' shown and nothing runs.
        If targetAction Is Nothing Then
            '' 対象のマニフェストかクラスが見つからない場合にはエラーを表示する
            MessageBox.Show("Not found the target manifest or target class!")
            Return
        End If

        '' アクションを実行する
        If False = targetAction.Execute(Me) Then
            ' Execute's result is checked, but both outcomes end the handler.
            Return
        End If
    End Sub
#End Region

End Class
End Namespace
