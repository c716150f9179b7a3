' Shows one of four settings pages in the right pane of a split container, chosen by the tree node
' the user selects. On load it snapshots the application context and the two "onlinecheck"
' registry values. Before each page switch, checkData asks the visible page to write its values
' into the shared working context, and it refuses the switch if that fails. OK writes every page,
' then saves the context and the auto-protect setting; Cancel saves the snapshot, reloads the
' auto-protect setting and writes the saved registry values back. Tree node index, panel list
' position and help keyword position all refer to the same page, so the three orders must stay
' aligned.
Namespace UI.AppOptionUI
Public Class GeneralOptionDialog


    ''' <summary>各ノードの詳細設定パネル</summary>
    ''' <remarks></remarks>
    Private m_ChildSettingPanel As List(Of UserControl)
    ''' <summary>アプリケーションデータコンテナ</summary>
    ''' <remarks></remarks>
    Private m_AppContext As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean

    ''' <summary>
    ''' Copy taken at load and saved by Cancel, so values that pages wrote into m_AppContext during
    ''' page switches are discarded.
    ''' </summary>
    Private m_AppContextOriginal As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean

    ''' <summary>
    ''' The online-check registry values at load. The general page writes them on every page switch
    ''' too, so Cancel writes these back.
    ''' </summary>
    Private m_OnlineCheckOriginal As New Dictionary(Of String, Object)

    ''' <summary>各画面のヘルプキーワードリスト</summary>
    ''' <remarks></remarks>
    Private m_HelpKeywordList As System.Collections.Specialized.StringCollection

    ''' <summary>
    ''' Control reported by a panel whose UpdateData failed; checkData selects it so the user lands
    ''' on the bad input.
    ''' </summary>
    Private m_NextFocusControl As Control

    ' ノードの選択変更を行う直前に選択ノードの内容をチェックするために前回選択したノードを保持する
    Private m_LastNodeIndex As Integer = -1

    Private Sub GeneralOptionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Localize control text
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {TreeHeaderLabel})

        ' 初期データ保存
        m_AppContext = MyApp.AppContext
        ' The copy is taken before any page writes into m_AppContext, which the pages edit in
        ' place.
        m_AppContextOriginal = m_AppContext.Copy()
        ' Only "docheck" and "interval" are saved, the two values GeneralOptionDialogPanel1 writes
        ' straight to the registry.
        Dim onlineCheck As New Utility.CRegistry("onlinecheck")
        For Each name As String In {"docheck", "interval"}
            m_OnlineCheckOriginal(name) = onlineCheck.GetValue(name)
        Next

        ' 各ページ初期化
        ' 一般タブ
        m_ChildSettingPanel = New List(Of UserControl)
        ' List position is the page index: node 0 shows optionPanel1, node 3 shows optionPanel4.
        Dim optionPanel1 As New GeneralOptionDialogPanel1
        Dim optionPanel2 As New GeneralOptionDialogPanel2
        Dim optionPanel3 As New GeneralOptionDialogPanel3
        Dim optionPanel4 As New GeneralOptionDialogPanel4

        ' ページのリストへの追加
        m_ChildSettingPanel.Add(optionPanel1)
        m_ChildSettingPanel.Add(optionPanel2)
        m_ChildSettingPanel.Add(optionPanel3)
        m_ChildSettingPanel.Add(optionPanel4)

        ' ヘルプキーワードリスト
        m_HelpKeywordList = New System.Collections.Specialized.StringCollection
        ' Keyword order matches the panel order, so index 2 gives the display page's help.
        m_HelpKeywordList.Add("/data/DM_OptionGeneral.html")
        m_HelpKeywordList.Add("/data/DM_PasswordLock.html")
        m_HelpKeywordList.Add("/data/DM_DisplayOption.html")
        m_HelpKeywordList.Add("/data/DM_FuncList.html")

        ' Assumes the designer created at least four tree nodes.
        SettingTargetTree.Nodes(0).Text = My.Resources.COMMON_OPTIONTITLE_1
        SettingTargetTree.Nodes(1).Text = My.Resources.COMMON_OPTIONTITLE_2
        SettingTargetTree.Nodes(2).Text = My.Resources.COMMON_OPTIONTITLE_3
        SettingTargetTree.Nodes(3).Text = My.Resources.COMMON_OPTIONTITLE_4

    End Sub

    Private Sub SettingTargetTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SettingTargetTree.AfterSelect
        Dim index As Integer = e.Node.Index
        Try
            ' The handler is detached so that checkData's reselection of the previous node does
            ' not re-enter this method; Finally reattaches it on every path. For example, if page
            ' 1 fails validation when node 3 is clicked, node 1 is selected again and page 1 stays
            ' visible.
            RemoveHandler SettingTargetTree.AfterSelect, AddressOf SettingTargetTree_AfterSelect

            ' チェック処理失敗の場合には再描画しない
            If checkData() = False Then
                ' The old panel is left in place and m_LastNodeIndex is unchanged.
                Return
            End If

            Dim focusControl As Control = Nothing

            ' 新しいパネルに入れ替え
            SplitContainer1.Panel2.Controls.Clear()
            m_ChildSettingPanel(index).Dock = DockStyle.Fill
            SplitContainer1.Panel2.Controls.Add(m_ChildSettingPanel(index))

            ' UI値更新
            CType(m_ChildSettingPanel(index), IOptionPanel).UpdateUI(m_AppContext)
            ' The next checkData validates this page.
            m_LastNodeIndex = e.Node.Index

            HelpProvider1.SetHelpKeyword(Me, m_HelpKeywordList(index))

        Catch exp As Exception
            Dim ex As Exception = exp
        Finally
            AddHandler SettingTargetTree.AfterSelect, AddressOf SettingTargetTree_AfterSelect
        End Try
    End Sub

    Private Sub GeneralOptionDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' メニュー選択
        If SettingTargetTree.Nodes.Count > 0 Then
            ' Raises AfterSelect while m_LastNodeIndex is still -1, so checkData passes and the
            ' first page is shown.
            SettingTargetTree.SelectedNode = SettingTargetTree.Nodes(0)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The visible page is validated first so its error can be focused and shown. DialogResult
        ' None keeps the dialog open.
        If (checkData() = False) Then
            Me.DialogResult = DialogResult.None
            Return
        End If

        ' Every page then writes into the context, including pages never opened, which decide for
        ' themselves whether to write.
        For Each child As UserControl In m_ChildSettingPanel
            Dim oChildPanel As IOptionPanel = CType(child, IOptionPanel)
            If (oChildPanel.UpdateData(m_AppContext) = False) Then
                Me.DialogResult = DialogResult.None
                Return
            End If
        Next
        ' 設定ファイルに書き込み
        MyApp.SaveAppContext(m_AppContext)
        MyApp.AutoProtectSetting.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Restores all three stores: the auto-protect setting, the context snapshot and the
        ' registry values that page switches may already have written.
        MyApp.ReloadAutoProtectSetting()
        MyApp.SaveAppContext(m_AppContextOriginal)
        Dim onlineCheck As New Utility.CRegistry("onlinecheck")
        For Each name As String In m_OnlineCheckOriginal.Keys
            onlineCheck.SetValue(name, m_OnlineCheckOriginal(name))
        Next
    End Sub


    ''' <summary>
    ''' Returns True when no page has been shown yet (index -1). Otherwise it makes the visible
    ''' panel, the only control in Panel2, write into m_AppContext. If that fails, it focuses the
    ''' reported control, shows any non-blank message, reselects the last node and returns False.
    ''' </summary>
    Private Function checkData() As Boolean
        If (m_LastNodeIndex >= 0) Then
            Dim control As Control = SplitContainer1.Panel2.Controls(0)
            Dim oChildPanel As IOptionPanel = CType(control, IOptionPanel)
            If (oChildPanel.UpdateData(m_AppContext) = False) Then
                m_NextFocusControl = oChildPanel.GetErrorControl()
                Dim errorMsg As String = oChildPanel.GetErrorMessage()
                If m_NextFocusControl IsNot Nothing Then
                    m_NextFocusControl.Select()
                End If

                If (errorMsg IsNot Nothing AndAlso "".Equals(errorMsg.Trim()) = False) Then
                    MessageBox.Show(errorMsg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                SettingTargetTree.SelectedNode = SettingTargetTree.Nodes(m_LastNodeIndex)
                control.Select()

                SplitContainer1.Panel2.Select()
                SplitContainer1.Panel2.Focus()
                SplitContainer1.Panel2.Select()
                Return False
            End If
        End If
        Return True
    End Function
End Class
End Namespace
