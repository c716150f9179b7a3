' Holds a two-page wizard form for importing device records, a row-state holder for grid display,
' and a duplicate check between devices. On load the form builds parallel lists of pages, titles
' and help keywords. showPanel then swaps the page at m_CurrentPage into WizardPanel, first
' copying the outgoing page's ImportedDeviceList into the form. Next and Back move the index,
' relabel the Next button and redisplay; Next on the last page takes that page's list as the
' result and closes with OK. IsDuplicate treats two devices as the same when MacAddress,
' HostAddress or IPv4 match as non-empty strings.
Imports System.Collections.Generic

Imports System.Collections.Specialized

Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Imports System.Windows.Forms
Namespace UI.DeviceRegist.ImportFromPlugin

#Region "        -   【CRowStatus】   -        "
'------------------------------------------------------------------------------------'
'[Log]        2016.04.21    T.B.D                               ver 0.01
'               Import の際、[GridView]表示用のItemList に、tick の位置を示すフラグ
'               他を追加する
'------------------------------------------------------------------------------------'
Public Class CRowStatus
    Private m_IsSelected As Boolean
    Private m_IsRegistered As Boolean
    Private m_Device As Bean
    '-------------------------------------------------------------------------
    ' Deviceの読み込み結果
    '-------------------------------------------------------------------------
    Private m_LoadResult As Boolean

    ''' <summary>
    ''' LoadResult is not a constructor argument, so a new row starts with LoadResult False until
    ''' the property is set.
    ''' </summary>
    Public Sub New(ByVal _isSelected As Boolean, _IsRegistered As Boolean, ByVal _device As Bean)
        m_IsSelected = _isSelected
        m_IsRegistered = _IsRegistered
        m_Device = _device
    End Sub

    Public Property IsSelected() As Boolean
        Get
            Return m_IsSelected
        End Get
        Set(ByVal value As Boolean)
            m_IsSelected = value
        End Set
    End Property

    Public Property IsRegistered() As Boolean
        Get
            Return m_IsRegistered
        End Get
        Set(ByVal value As Boolean)
            m_IsRegistered = value
        End Set
    End Property

    Public Property Device() As Bean
        Get
            Return m_Device
        End Get
        Set(ByVal value As Bean)
            m_Device = value
        End Set
    End Property

    Public Property LoadResult() As Boolean
        Get
            Return m_LoadResult
        End Get
        Set(value As Boolean)
            m_LoadResult = value
        End Set
    End Property
End Class
#End Region

Public Class CUtility

    ''' <summary>
    ''' Stops at the first entry in sourceList that matches target on any key; an empty list gives
    ''' False.
    ''' </summary>
    Public Shared Function IsDuplicate(target As Bean, sourceList As List(Of Bean)) As Boolean
        For Each sourceData As Bean In sourceList
            If IsDuplicate(target, sourceData) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Keys are tried in order MacAddress, HostAddress, IPv4, and one matching key is enough.
    ''' Example: different MAC values but equal HostAddress values give True.
    ''' </summary>
    Public Shared Function IsDuplicate(source As Bean, dest As Bean) As Boolean

        If IsDuplicate(source, dest, "MacAddress") Then
            Return True
        End If

        If IsDuplicate(source, dest, "HostAddress") Then
            Return True
        End If

        If IsDuplicate(source, dest, "IPv4") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' A key counts only when both values are non-empty, so two blank or missing values never
    ''' match. String.Equals is exact and case-sensitive, so "ABC" and "abc" differ.
    ''' </summary>
    Private Shared Function IsDuplicate(source As Bean, dest As Bean, itemName As String) As Boolean
        Dim sValue As String = source.GetValueAsString(itemName)
        Dim dValue As String = dest.GetValueAsString(itemName)

        If sValue Is Nothing OrElse String.Empty.Equals(sValue) Then
            Return False
        End If

        If dValue Is Nothing OrElse String.Empty.Equals(dValue) Then
            Return False
        End If

        If sValue.Equals(dValue) Then
            Return True
        End If

        Return False
    End Function
End Class

''' <summary>
''' Implements IWizard. ImportedDeviceList holds the last page's list when the form closes with OK.
''' </summary>
Public Class ImportDeviceWizard
    Implements IWizard

    Private m_AppContext As Bean
    ''' <summary>
    ''' Backing field of OldAppDeviceList.
    ''' </summary>
    Private m_ImportTargetDeviceList As List(Of Bean)
    Private m_RegistedDeviceList As List(Of Bean)
    Private m_ImportedDeviceList As List(Of Bean)

    Private m_HelpKeywordList As StringCollection
    Private m_PanelList As List(Of  UserControl)
    Private m_TitleList As StringCollection
    ''' <summary>
    ''' Zero-based index into m_PanelList, m_TitleList and m_HelpKeywordList, which must keep the
    ''' same length and order.
    ''' </summary>
    Private m_CurrentPage As Integer

    Public Property AppContext As Bean Implements IWizard.AppContext
        Get
            Return m_AppContext
        End Get
        Set(ByVal value As Bean)
            m_AppContext = value
        End Set
    End Property

    Public Property ImportedDeviceList As List(Of Bean) Implements IWizard.ImportedDeviceList
        Get
            Return m_ImportedDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_ImportedDeviceList = value
        End Set
    End Property

    Public Property RegistedDeviceList As List(Of Bean) Implements IWizard.RegistedDeviceList
        Get
            Return m_RegistedDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_RegistedDeviceList = value
        End Set
    End Property

#Region "  Form Events  "
'------------------------------------------------------------------------------------'
'[Log]        2016.04.21    T.B.D                               ver 0.01
'               Form のColose 処理を追加
'------------------------------------------------------------------------------------'
Private Sub ImportDeviceWizard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    ' Wizard - Form の優先  動作中はClose は不許可
    If (btnCancel.Enabled = False) Then
        ' Closing is cancelled whenever btnCancel is disabled, whatever the route. This also
        ' applies to the Me.Close call in btnNext_Click.
        e.Cancel = True
    End If

End Sub

    Private Sub ImportDeviceWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-------------------------------------------------------------------------
        ' 共通UI
        '-------------------------------------------------------------------------
        CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' Page, title and help-keyword entries are matched by position, so adding a page needs an
        ' entry in all three lists.
        m_PanelList = New List(Of UserControl)
        m_PanelList.Add(New ImportDeviceWizardPanel1())
        m_PanelList.Add(New ImportDeviceWizardPanel2())

        ' Wizard Title List
        m_TitleList = New StringCollection
        m_TitleList.Add(My.Resources.IMPORTDEVICEWIZARD_TITLE1)
        m_TitleList.Add(My.Resources.IMPORTDEVICEWIZARD_TITLE2)

        ' Wizard Help List
        m_HelpKeywordList = New StringCollection
        m_HelpKeywordList.Add("/data/DM_OldImport.html#wiz1")
        m_HelpKeywordList.Add("/data/DM_OldImport.html#wiz2")

        m_CurrentPage = 0

        ' show first page
        showPanel()
    End Sub

    Private Sub showPanel()

        ' The label is one-based: index 0 of two pages shows "1 / 2".
        lblPage.Text = String.Format("{0} / {1}", m_CurrentPage + 1, m_PanelList.Count)

        lblTitle.Text = m_TitleList.Item(m_CurrentPage)

        ' load content panel
        Dim panel As UserControl = m_PanelList.Item(m_CurrentPage)

        ' The outgoing page's list is saved before the page is removed, so what one page produced
        ' is kept when moving either way. On the first call the container is empty and nothing is
        ' read. The control in the container must implement IWizardPanel.
        If WizardPanel.Controls.Count > 0 Then
            ' 戻る時　前のpaging　情報保留
            m_ImportedDeviceList = CType(WizardPanel.Controls(0), IWizardPanel).ImportedDeviceList

            WizardPanel.Controls.Clear()
        End If

        ' The F1 help keyword follows the page, using the entry at the same index.
        HelpProvider1.SetHelpKeyword(Me, m_HelpKeywordList.Item(m_CurrentPage))

        WizardPanel.Controls.Add(panel)

        ' Back is disabled only on the first page, which matches the guard in btnBack_Click.
        If m_CurrentPage = 0 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If

        'Call reflesh after UI initial
        CType(panel, IWizardPanel).Reflesh()
    End Sub
#End Region

    'Register import Device List
    Public Property OldAppDeviceList() As List(Of Bean) Implements IWizard.OldAppDeviceList
        Get
            Return m_ImportTargetDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_ImportTargetDeviceList = value
        End Set
    End Property

#Region "  Events Handler  "
    'Next Button Click Evnet  
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' With two pages, Next on index 0 advances to index 1, and Next on index 1 finishes the
        ' wizard.
        If m_CurrentPage + 1 < m_PanelList.Count Then
            m_CurrentPage = m_CurrentPage + 1
            updateButtonLabel()
            showPanel()
        Else
            ' showPanel is not called when finishing, so the last page's list is read here
            ' directly before DialogResult is set.
            m_ImportedDeviceList = CType(WizardPanel.Controls(0), IWizardPanel).ImportedDeviceList
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    'Back Button Click Evnet
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' This guard keeps the index from going below zero even though Back is already disabled on
        ' the first page.
        If m_CurrentPage > 0 Then
            m_CurrentPage = m_CurrentPage - 1
            updateButtonLabel()
            showPanel()
        End If
    End Sub
#End Region

#Region "  Private method  "

    ''' <summary>
    ''' Update Button Label
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateButtonLabel()
        ' Runs after m_CurrentPage changes and before showPanel. For example, index 1 of 2 is the
        ' last page, so Next shows the load label and its tooltip.
        If m_CurrentPage = m_PanelList.Count - 1 Then
            btnNext.Text = My.Resources.IMPORTDEVICEWIZARD_LOADBUTTON
            ToolTip1.SetToolTip(btnNext, My.Resources.IMPORTDEVICEWIZARD_TITLE2)
        Else
            btnNext.Text = My.Resources.COMMON_WIZARD_NEXT
            ToolTip1.SetToolTip(btnNext, My.Resources.UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext_ToolTip)
        End If
    End Sub
#End Region

End Class
End Namespace
