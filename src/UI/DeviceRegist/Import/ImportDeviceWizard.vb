' Runs a two-step device-import wizard dialog that shows one user-control page at a time inside
' WizardPanel. Load builds the page, title and help-keyword lists, which are read in step by the
' same index, and then shows page 0. Next and Back move m_CurrentPage, relabel the Next button,
' then call showPanel to swap pages. The imported device list moves from page to page through
' m_ImportedDeviceList. On the last page, Next takes the final list from the page and closes the
' dialog with OK.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Namespace UI.DeviceRegist.Import
    Public Class ImportDeviceWizard : Implements IWizard

        'フィールド
        '現在のページ
        Private m_CurrentPage As Integer
        Private m_AppContext As Bean
        ''' <summary>
        ''' Holds the value of OldAppDeviceList, the devices offered for import.
        ''' </summary>
        Private m_ImportTargetDeviceList As List(Of Bean)
        Private m_RegistedDeviceList As List(Of Bean)

        'インポート時ユーザー設定デバイス一覧
        Private m_ImportedDeviceList As List(Of Bean)

        '各画面ヘルプツールキーワード一覧
        Private m_HelpKeywordList As System.Collections.Specialized.StringCollection
        ''' <summary>
        ''' m_PanelList, m_TitleList and m_HelpKeywordList are all read at m_CurrentPage, so each
        ''' needs an entry for every page, or showPanel throws for that page.
        ''' </summary>
        Private m_PanelList As List(Of UserControl)
        Private m_TitleList As System.Collections.Specialized.StringCollection
        Public Sub New()

            ' この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

#Region "プロパティ"
        '機能：AppContext
        Public Property AppContext() As Bean Implements IWizard.AppContext
            Get
                Return m_AppContext
            End Get
            Set(ByVal value As Bean)
                m_AppContext = value
            End Set
        End Property

        '機能：インポート時ユーザー設定デバイス一覧
        Public Property ImportedDeviceList() As List(Of Bean) Implements IWizard.ImportedDeviceList
            Get
                Return m_ImportedDeviceList
            End Get
            Set(ByVal value As List(Of Bean))
                m_ImportedDeviceList = value
            End Set
        End Property

        '機能：登録確認時ユーザー設定デバイス一覧(2012/03/19 追加)
        Public Property RegistedDeviceList() As List(Of Bean) Implements IWizard.RegistedDeviceList
            Get
                Return m_RegistedDeviceList
            End Get
            Set(ByVal value As List(Of Bean))
                m_RegistedDeviceList = value
            End Set
        End Property
#End Region
        'ウィザードキャンセル時操作
        Private Sub ImportDeviceWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
            ' Any close request is refused while btnCancel is disabled, including the Close()
            ' issued by btnNext on the last page.
            If Not btnCancel.Enabled Then
                e.Cancel = True
            End If
        End Sub

        '初期処理
        Private Sub ImportDeviceWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
            ' Each page is created once per load, so going Back and then Next shows the same
            ' instance with its controls as the user left them.
            m_PanelList = New List(Of UserControl)

            'ウィザードの操作パネル数分作成
            m_PanelList.Add(New ImportDeviceWizardPanel1)
            m_PanelList.Add(New ImportDeviceWizardPanel2)


            'ウィザードのタイトル数分作成
            m_TitleList = New System.Collections.Specialized.StringCollection

            m_TitleList.Add(My.Resources.IMPORTDEVICEWIZARD_TITLE1)
            m_TitleList.Add(My.Resources.IMPORTDEVICEWIZARD_TITLE2)
            m_HelpKeywordList = New System.Collections.Specialized.StringCollection

            '各有画面ヘルプツールのキーワードを作成
            m_HelpKeywordList.Add("/data/DM_Import.html#in4")
            m_HelpKeywordList.Add("/data/DM_Import.html#in5")

            '現在のページを０として設定
            m_CurrentPage = 0

            ' updateButtonLabel is not called here, so btnNext keeps its designer text until the
            ' first page change.
            showPanel()
        End Sub

        '機能：画面（PANEL)の切替。作成したPANELを操作画面に追加しPANELの表示を行う
        '引数：なし
        '戻値：なし
        Private Sub showPanel()
            ' Shows the page as 1-based, e.g. index 1 of two panels gives "2 / 2".
            lblPage.Text = String.Format("{0} / {1}", m_CurrentPage + 1, m_PanelList.Count)
            lblTitle.Text = m_TitleList.Item(m_CurrentPage)

            '表示するパネルを格納
            Dim targetPanel = m_PanelList.Item(m_CurrentPage)
            '操作画面にパネルがある時にインポートデバイスの情報を引き継ぎクリアする
            '※Class変数に保持は行っているが、パネル単位でのインスタンス化と操作の為、
            'ラジオボタン操作時等の操作で必要な処理なので削除しない
            If WizardPanel.Controls.Count > 0 Then
                ' WizardPanel only ever holds the current page as its first control. Its device
                ' list is saved here before Clear, so the user's choices survive the page change.
                m_ImportedDeviceList = CType(WizardPanel.Controls.Item(0), IWizardPanel).ImportedDeviceList
                WizardPanel.Controls.Clear()
            End If
            ' Points F1 help for the form at the keyword of the page being shown.
            HelpProvider1.SetHelpKeyword(Me, m_HelpKeywordList.Item(m_CurrentPage))
            WizardPanel.Controls.Add(targetPanel)

            ' Back is disabled only on the first page. btnBack_Click also checks the index.
            If m_CurrentPage = 0 Then
                btnBack.Enabled = False
            Else
                btnBack.Enabled = True
            End If

            'パネルに引き継いだインポートデバイスの更新と処理、母体から削除して表示する。
            CType(targetPanel, IWizardPanel).Reflesh()
        End Sub

        '機能：インポート対象デバイス一覧
        Public Property OldAppDeviceList() As List(Of Bean) Implements IWizard.OldAppDeviceList
            Get
                Return m_ImportTargetDeviceList
            End Get
            Set(ByVal value As List(Of Bean))
                m_ImportTargetDeviceList = value
            End Set
        End Property

        '機能：「次へ」ボタンクリック時処理
        Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
            '現在のページ+1<パネル数は次ページへ遷移
            If m_CurrentPage + 1 < m_PanelList.Count Then
                m_CurrentPage += 1

                'ボタン表示切り替え
                updateButtonLabel()

                'パネル切り替え
                showPanel()
            Else
                ' showPanel saves the list only when leaving a page, so the last page's list must
                ' be read here before closing.
                m_ImportedDeviceList = CType(WizardPanel.Controls.Item(0), IWizardPanel).ImportedDeviceList
                DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            End If
        End Sub

        '機能：「戻る」ボタンクリック時処理
        Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
            '現在のページ>0は前ページへ遷移
            If m_CurrentPage > 0 Then
                m_CurrentPage -= 1

                updateButtonLabel()

                showPanel()
            End If
        End Sub

        '機能：ボタンスイッチ時処理
        Private Sub updateButtonLabel()
            ' On the last page Next becomes the load button, and its tooltip reuses the second
            ' page title. Every other page gets the shared Next text.
            If m_CurrentPage = m_PanelList.Count - 1 Then
                btnNext.Text = My.Resources.IMPORTDEVICEWIZARD_LOADBUTTON
                ToolTip1.SetToolTip(btnNext, My.Resources.IMPORTDEVICEWIZARD_TITLE2)
            Else
                btnNext.Text = My.Resources.COMMON_WIZARD_NEXT
                ToolTip1.SetToolTip(btnNext, My.Resources.UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext_ToolTip)
            End If
        End Sub

    End Class
End Namespace
