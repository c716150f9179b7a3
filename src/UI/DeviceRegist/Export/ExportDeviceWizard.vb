' Runs a two-page export wizard inside a form. On load it builds parallel lists of pages, titles
' and help keywords, and then moves between pages only through showPanel. Each move saves the
' filename, selected keys and password from the page being left into this form's fields. It then
' pushes those values and the registered device list into the next page before hosting that page
' in WizardPanel. Moving past the last page sets DialogResult to OK and closes the form, so the
' public properties then hold the values from the final page.
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.Export
Public Class ExportDeviceWizard

    ''' <summary>
    ''' 現在のデバイスリスト情報
    ''' </summary>
    Private m_RegisteredDeviceList As List(Of Bean) = New List(Of Bean)

    ''' <summary>
    ''' 現在のデバイスリスト情報
    ''' </summary>
    Public Property RegisteredDeviceList() As List(Of Bean)
        Get
            Return m_RegisteredDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_RegisteredDeviceList = value
        End Set
    End Property

    ''' <summary>
    ''' インポートファイル作成に際し選択された各機器において選択された項目一覧
    ''' </summary>
    Private m_SelectedDeviceList As StringCollection = New StringCollection

    ''' <summary>
    ''' インポートファイルのフルパス
    ''' </summary>
    Private m_Filename As String

    ''' <summary>
    ''' インポートファイルのフルパス
    ''' </summary>
    Public Property Filename() As String
        Get
            Return m_Filename
        End Get
        Set(ByVal value As String)
            m_Filename = value
        End Set
    End Property

    ''' <summary>
    ''' インポートファイル作成に際し選択された各機器において選択された項目一覧
    ''' </summary>
    Public Property SelectedDeviceList() As StringCollection
        Get
            Return m_SelectedDeviceList
        End Get
        Set(ByVal value As StringCollection)
            m_SelectedDeviceList = value
        End Set
    End Property

    ''' <summary>
    ''' インポートファイル書き込み用パスワード
    ''' </summary>
    Private m_Password As String

    ''' <summary>
    ''' インポートファイル書き込み用パスワード
    ''' </summary>
    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property


    ''' <summary>
    ''' 現在表示しているWizardのPage数
    ''' </summary>
    Private m_CurrentPage As Integer

    ''' <summary>
    ''' WizardのPage全てのリスト
    ''' </summary>
    Private m_PanelList As List(Of UserControl)


    ''' <summary>
    ''' Wizard全てのTitleリスト
    ''' </summary>
    Private m_TitleList As StringCollection

    ''' <summary>
    ''' Help keywords, one per page, read with the same index as m_PanelList and m_TitleList.
    ''' </summary>
    Private m_HelpLinkList As StringCollection
#Region "initialize"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The three lists must stay equal in length and order because showPanel indexes all of them
    ''' with m_CurrentPage, so a new page also needs its own title and help entry.
    ''' </summary>
    Private Sub initPanel()

        ' Panelの初期化
        m_PanelList = New List(Of UserControl)
        m_PanelList.Add(New ExportDeviceWizardPanel1())
        m_PanelList.Add(New ExportDeviceWizardPanel2())

        ' Titleの初期化
        m_TitleList = New StringCollection()
        m_TitleList.Add(My.Resources.EXPORTDEVICEWIZARD_TITLE1)
        m_TitleList.Add(My.Resources.EXPORTDEVICEWIZARD_TITLE2)

        ' HelpLinkの初期化
        m_HelpLinkList = New StringCollection()
        m_HelpLinkList.Add("/data/DM_Export.html#Ex1")
        m_HelpLinkList.Add("/data/DM_Export.html#Ex2")

        ' 現在ページの初期化
        m_CurrentPage = 0
    End Sub

    ''' <summary>
    ''' 機能：表示するpageを設定する
    ''' 
    ''' 備考：0以上の数値が引数として渡ってきたらNext動作とする
    '''            -1が渡ってきたらBack動作とする。
    ''' </summary>
    ''' <param name="pageChange"></param>
    ''' <remarks></remarks>
    Private Sub showPanel(ByVal pageChange As Integer)
        ' 次へボタンを押された場合は入力チェック
        If (WizardPanel.Controls.Count > 0) Then
            ' Only forward moves validate, so Back (-1) and the first display (0) never block, and
            ' the page's values are still saved when leaving it by Back.
            If (pageChange > 0) Then
                If (CType(WizardPanel.Controls(0), IWizardPanel).Validate() = False) Then
                    Return
                End If
            End If
            '現在のパネル状況を保存
            m_Filename = (CType(WizardPanel.Controls(0), IWizardPanel).Filename)
            ' These fields become the shared state handed to whichever page is shown next.
            m_SelectedDeviceList = (CType(WizardPanel.Controls(0), IWizardPanel).SelectedDeviceKeyList)
            m_Password = (CType(WizardPanel.Controls(0), IWizardPanel).Password)
            'パネルからコントロールを削除
            WizardPanel.Controls.Clear()
        End If
        'pageのカウントを変更する
        m_CurrentPage += pageChange
        '次のpageがない場合は、wizardを終了する。
        If (m_CurrentPage = m_PanelList.Count) Then
            ' With two pages, pressing Next on index 1 makes m_CurrentPage 2, which equals the
            ' count, so no page is shown and the wizard ends with OK.
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Return
        End If
        'ボタンの色・有効・無効を設定する
        ' 最後のpageの場合
        If (m_CurrentPage = m_PanelList.Count - 1) Then
            ' With two pages, index 1 takes this branch and index 0 takes the Else branch, so Back
            ' is enabled only on the second page.
            btnBack.Enabled = True
            btnNext.Text = My.Resources.COMMON_WIZARD_COMPLETE
            ToolTip1.SetToolTip(btnNext, My.Resources.EXPORTDEVICEWIZARD_TITLE2)
        Else
            btnBack.Enabled = False
            btnNext.Text = My.Resources.COMMON_WIZARD_NEXT
            ToolTip1.SetToolTip(btnNext, My.Resources.UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext_ToolTip)
        End If
        'page数の変更
        lblPage.Text = String.Format("{0} / {1}", m_CurrentPage + 1, m_PanelList.Count)
        'タイトルの変更
        lblTitle.Text = m_TitleList(m_CurrentPage)
        'パネル情報の取得
        Dim nextPanel As UserControl = m_PanelList(m_CurrentPage)

        'pane設定項目の設定
        CType(nextPanel, IWizardPanel).RegisteredDeviceList() = m_RegisteredDeviceList
        ' Loading the saved state into the page means values entered earlier reappear when the
        ' user returns to a page.
        CType(nextPanel, IWizardPanel).SelectedDeviceKeyList() = m_SelectedDeviceList
        CType(nextPanel, IWizardPanel).Filename() = m_Filename
        CType(nextPanel, IWizardPanel).Password() = m_Password
        ' F1 help follows the current page.
        HelpProvider1.SetHelpKeyword(Me, m_HelpLinkList(m_CurrentPage))
        'パネルにコントロールを追加
        WizardPanel.Controls.Add(nextPanel)

    End Sub
#End Region

#Region "イベントハンドラ"

    ''' <summary>
    ''' 機能：初回ロード動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExportDeviceWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Common form setup runs before the pages are built.
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' Panelの初期化処理
        initPanel()

        ' WizardPanel is still empty here, so nothing is validated or saved, and page 0 appears
        ' labelled "1 / 2".
        showPanel(0)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        showPanel(1)

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' This guard keeps m_CurrentPage from going below zero even if Back is somehow enabled on
        ' the first page.
        If m_CurrentPage > 0 Then
            '最初のpage以外
            showPanel(-1)
        End If

    End Sub

    Private Sub ExportDeviceWizard_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Pages removed from WizardPanel are not disposed with the form, so release them all here.
        If m_PanelList IsNot Nothing Then
            ' The list is Nothing if Load never ran initPanel, and the loop also covers the page
            ' still hosted in WizardPanel.
            For Each panel As UserControl In m_PanelList
                panel.Dispose()
            Next
        End If
    End Sub


#End Region

    ''' <summary>
    ''' 機能： ボタンの状態を変更する
    ''' </summary>
    ''' <param name="nextButton">Nextボタンの状態</param>
    ''' <param name="backButton">Backボタンの状態</param>
    ''' <remarks></remarks>
    Public Sub UpdateWizardButtonEnable(ByVal nextButton As Boolean, ByVal backButton As Boolean)

        ' showPanel resets Back on every page change but never sets Next's Enabled, so a Next
        ' disabled here stays disabled across pages until it is enabled again.
        Me.btnNext.Enabled = CBool(nextButton)
        Me.btnBack.Enabled = CBool(backButton)

    End Sub

End Class
End Namespace
