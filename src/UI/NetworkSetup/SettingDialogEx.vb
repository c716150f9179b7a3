' Hosts a settings dialog where the user edits a device's system name, location and IPv4/IPv6
' settings in panels chosen from a tree, then writes the changes to the device with a write
' community string. The caller must set DeviceManagementInfo before the dialog loads; that bean is
' edited in place by the panels, while a copy taken at the same moment is the baseline for change
' detection and the source of the device's address. Load builds the panels, Shown selects the
' first tree node, and each node change first validates the visible panel and writes its values
' back into the bean. Apply validates again, works out which setting groups changed, writes system
' name, then IPv6, then IPv4, asking for a new community string when a write fails, and finally
' either shows a registration message or updates the saved device list.
Imports System.Text
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Xml.XPath
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.DeviceManager.Device
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI

Namespace UI.NetworkSetup
Public Class SettingDialogEx

    ''' <summary>
    ''' Panels in tree-node order, so a node's Index picks the panel at the same position; each must
    ''' implement SettingDialogExPanelInterface, because the code casts them to it.
    ''' </summary>
    Private m_ChildSettingPanel As List(Of UserControl)
    Private Const DEFAULT_READ_COMMUNITY As String = "public"
    Private Const DEFAULT_WRITE_COMMUNITY As String = "private"
    ''' <summary>
    ''' Community used by every setter; it is replaced by whatever the user enters after a failed
    ''' write, so later writes in the same apply reuse the new value.
    ''' </summary>
    Private m_WriteCommunityName As String = DEFAULT_WRITE_COMMUNITY
    Private m_GetSysName As String = ""
    Private m_GetSysLocation As String = ""
    Private m_GetGateway As String = ""
    Private m_GetSubnet As String = ""

    Private m_GetBootProtocolAuto As Boolean
    ''' <summary>
    ''' Bean the panels edit directly; m_DeviceManagementInfoOriginal is the snapshot compared
    ''' against it and supplies the original IPv4 address and sysObjectID to the setters.
    ''' </summary>
    Private m_DeviceManagementInfo As Bean
    Private m_DeviceManagementInfoOriginal As Bean
    ''' <summary>
    ''' Set by checkModify just before apply and cleared again when the user declines the
    ''' confirmation.
    ''' </summary>
    Private m_ModifySysName As Boolean = False
    Private m_ModifyNetwork As Boolean = False
    Private m_ModifyNetworkV6 As Boolean = False
    Private m_SetSysName As String
    Private m_SetSysLocation As String
    Private m_SetIpv4Address As String
    Private m_SetIpv4Auto As Boolean
    ''' <summary>
    ''' Control to focus after a validation or apply failure; SettingTargetTree_Enter uses it once
    ''' and clears it.
    ''' </summary>
    Private m_NextFocusControl As Control

    ''' <summary>
    ''' Stays -1 until a panel has been shown; checkData skips validation while it is negative.
    ''' </summary>
    Private m_LastNodeIndex As Integer = -1

    ''' <summary>
    ''' Key of the entry in MyApp.DeviceList to refresh after a successful apply when
    ''' ShowRegistrationMessage is False.
    ''' </summary>
    Private m_RegisteredKey As String


    Public ShowRegistrationMessage As Boolean = True

    ''' <summary>
    ''' Item name reported by the last setter; getErrorMessage turns it into the detail line, and an
    ''' empty value gives the generic failure text.
    ''' </summary>
    Private m_LastSettingItem As String

    Public Property RegisteredKey() As String
        Get
            Return m_RegisteredKey
        End Get
        Set(ByVal value As String)
            m_RegisteredKey = value
        End Set
    End Property
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    ''' <summary>
    ''' Called from Load; panel order here must match the order of the tree nodes.
    ''' </summary>
    Private Sub init()
        Call UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        TreeHeaderLabel.Text = My.Resources.ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_SplitContainer1_SplitterPanel_Panel2_TreeHeaderLabel")
        m_ChildSettingPanel = New List(Of UserControl)
        m_ChildSettingPanel.Add(New SettingDialogExPanel1())
        m_ChildSettingPanel.Add(New SettingDialogExPanel2())
    End Sub

    ''' <summary>
    ''' The handler is detached while running because checkData, on failure, sets SelectedNode back
    ''' to the previous node, which would otherwise re-enter this method; Finally reattaches it.
    ''' Example: with panel 0 showing an invalid value, clicking node 1 leaves panel 0 displayed,
    ''' the tree back on node 0 and m_LastNodeIndex still 0.
    ''' </summary>
    Private Sub SettingTargetTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SettingTargetTree.AfterSelect
        Dim index As Integer = e.Node.Index
        Try
            RemoveHandler SettingTargetTree.AfterSelect, AddressOf SettingTargetTree_AfterSelect
            If checkData() Then
                Dim f As Control = Nothing

                ' Clearing keeps exactly one panel in Panel2, which checkData and the apply
                ' handler read as Controls(0); removed panels stay in m_ChildSettingPanel with
                ' their state.
                SplitContainer1.Panel2.Controls.Clear()
                m_ChildSettingPanel(index).Dock = DockStyle.Fill

                SplitContainer1.Panel2.Controls.Add(m_ChildSettingPanel(index))
                '設定画面にデータを表示する
                DirectCast(m_ChildSettingPanel(index), SettingDialogExPanelInterface).UpdateUI(m_DeviceManagementInfo)

                m_LastNodeIndex = e.Node.Index
            End If
        Catch ex As Exception

        Finally
            AddHandler SettingTargetTree.AfterSelect, AddressOf SettingTargetTree_AfterSelect
        End Try
    End Sub

    Private Sub SettingDialogEx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call init()
    End Sub

    ''' <summary>
    ''' Selecting node 0 raises AfterSelect; with m_LastNodeIndex at -1 validation passes and the
    ''' first panel is shown.
    ''' </summary>
    Private Sub SettingDialogEx_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SettingTargetTree.Nodes.Count > 0 Then
            SettingTargetTree.SelectedNode = SettingTargetTree.Nodes(0)
        End If
    End Sub

    Public ReadOnly Property ModifySysName() As Boolean
        Get
            Return m_ModifySysName
        End Get
    End Property
    Public ReadOnly Property ModifyNetwork() As Boolean
        Get
            Return m_ModifyNetwork
        End Get
    End Property
    Public Property GetSysName() As String
        Get
            Return m_GetSysName
        End Get
        Set(ByVal value As String)
            m_GetSysName = value
        End Set
    End Property
    Public Property GetSysLocation() As String
        Get
            Return m_GetSysLocation
        End Get
        Set(ByVal value As String)
            m_GetSysLocation = value
        End Set
    End Property
    Public Property GetGateway() As String
        Get
            Return m_GetGateway
        End Get
        Set(ByVal value As String)
            m_GetGateway = value
        End Set
    End Property
    Public Property GetSubnet() As String
        Get
            Return m_GetSubnet
        End Get
        Set(ByVal value As String)
            m_GetSubnet = value
        End Set
    End Property
    Public Property GetBootProtocolAuto() As Boolean
        Get
            Return m_GetBootProtocolAuto
        End Get
        Set(ByVal value As Boolean)
            m_GetBootProtocolAuto = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the reference for editing and stores a Copy as the unchanged baseline, so
    ''' later isModified checks compare edits against the values at the time this was set.
    ''' </summary>
    Public Property DeviceManagementInfo() As Bean
        Get
            Return m_DeviceManagementInfo
        End Get
        Set(ByVal value As Bean)
            m_DeviceManagementInfo = value
            m_DeviceManagementInfoOriginal = value.Copy()
        End Set
    End Property

    Public Property WriteCommunityName() As String
        Get
            Return m_WriteCommunityName
        End Get
        Set(ByVal value As String)
            m_WriteCommunityName = value
        End Set
    End Property

    ''' <summary>
    ''' Validation writes the current panel back into the bean first, so checkModify sees its latest
    ''' values.
    ''' </summary>
    Private Sub btnApplySetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySetting.Click
        Dim ret As Boolean

        If Not checkData() Then
            Return
        End If

        Call checkModify()

        ' Declining clears the flags so ModifySysName and ModifyNetwork report no change to the
        ' caller.
        If CMessageBox.ShowYesNoWarning(My.Resources.NETWORKSETTING_CONFIRM_UPDATE) = Windows.Forms.DialogResult.No Then
            m_ModifySysName = False
            m_ModifyNetwork = False
            m_ModifyNetworkV6 = False
            Return
        End If

        ' Each group below runs only while ret is still True, so a failed system-name write skips
        ' both network writes; all three setters address the device by the original IPv4 address.
        ret = True
        Try
            SplitContainer1.Enabled = False
            btnApplySetting.Enabled = False
            btnClose.Enabled = False
            m_LastSettingItem = ""
            If m_ModifySysName Then
                ret = setSysName()
            End If

            If ret AndAlso m_ModifyNetworkV6 Then
                ret = setNetworkV6()
            End If

            If ret AndAlso m_ModifyNetwork Then
                ret = setNetwork()
            End If
            If ret Then
                ' A network change adds the restart warning to the success message.
                If m_ModifyNetwork OrElse m_ModifyNetworkV6 Then
                    btnApplySetting.Enabled = False
                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_COMPLETE_WITHSUCCESS, My.Resources.NETWORKSETTING_WARNING_RESTART)
                Else
                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_COMPLETE_WITHSUCCESS)
                End If
                '機器登録メッセージを表示
                If Me.ShowRegistrationMessage Then
                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_WARNING_REGIST)
                Else
                    '登録済みキーが設定されている場合、
                    '機器一覧を更新
                    If Me.m_RegisteredKey IsNot Nothing AndAlso m_RegisteredKey.Length <> 0 Then
                        Try
                            Call updateDeviceList(Me.m_RegisteredKey)
                            CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_WARNING_UPDATE)
                        Catch ex As Exception
                            CMessageBox.ShowError(ex.Message)
                        End Try
                    End If
                End If
            Else
                ' On failure the error text comes from m_LastSettingItem, and the panel's control
                ' for that item becomes the one focused in Finally.
                m_ModifySysName = False
                m_ModifyNetwork = False
                Dim p As Control = SplitContainer1.Panel2.Controls(0)
                Dim q As SettingDialogExPanelInterface = CType(p, SettingDialogExPanelInterface)
                CMessageBox.ShowError(getErrorMessage())
                m_NextFocusControl = q.GetControl(m_LastSettingItem)
            End If
        Catch ex As Exception
            ' ret still True means the exception came before any failure message, so one is shown
            ' here; when ret is already False the message was shown above.
            If ret Then
                ret = False
                CMessageBox.ShowError(getErrorMessage())
            End If
        Finally
            ' Net effect of the next lines: after success Apply and the tree/panel area are
            ' disabled, leaving only Close; after failure both are enabled again.
            If ret AndAlso m_ModifyNetwork Then
                btnApplySetting.Enabled = False
            Else
                btnApplySetting.Enabled = True
            End If
            SplitContainer1.Enabled = Not ret '成功する場合に無効
            If ret Then
                btnApplySetting.Enabled = False
            End If
            btnClose.Enabled = True
            ' Focus is moved to the panel and then to the recorded control; any error while
            ' focusing is ignored.
            If Not ret Then
                Try
                    SplitContainer1.Panel2.Select()
                    SplitContainer1.Panel2.Focus()
                    SplitContainer1.Panel2.Controls(0).Focus()
                    SplitContainer1.Panel2.Controls(0).Select()
                    If m_NextFocusControl IsNot Nothing Then
                        m_NextFocusControl.Focus()
                        m_NextFocusControl.Select()
                    End If
                Catch ex As Exception
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Example: m_LastSettingItem "sysName" looks up "DISPLAY_ITEMNAME_sysName"; if found, the
    ''' result is the failure text, a line break, and the cleared name in parentheses; if the
    ''' resource is missing or empty, only the failure text is returned.
    ''' </summary>
    Private Function getErrorMessage() As String
        Dim errorMessage As String = My.Resources.NETWORKSETTING_FAILS
        Dim key As String
        Dim s As String

        If Me.m_LastSettingItem Is Nothing OrElse "".Equals(m_LastSettingItem) Then
            Return errorMessage
        End If

        s = ""
        key = "DISPLAY_ITEMNAME_" + m_LastSettingItem
        Try
            s = My.Resources.ResourceManager.GetString(key)
        Catch ex As Exception
            s = ""
        End Try
        If String.IsNullOrEmpty(s) Then
            errorMessage = My.Resources.NETWORKSETTING_FAILS
        Else
            errorMessage = String.Format("{0}{1}({2})", My.Resources.NETWORKSETTING_FAILS, vbCrLf, CV4Resource.ClearKey(s))
        End If
        Return errorMessage
    End Function

    ''' <summary>
    ''' DeviceListの登録済みキーに一致する機器を探し取出し
    ''' 機器一覧を更新する。
    ''' </summary>
    ''' <param name="key"></param>
    ''' <remarks></remarks>
    Private Sub updateDeviceList(ByVal key As String)
        ' IP fields are copied only for address families set to manual; name and location are
        ' always copied.
        Try
            Dim deviceBean As Bean
            ' Only the first entry whose Key matches is updated. The list is saved even when
            ' nothing matched, and any error is passed to the caller.
            For Each deviceBean In MyApp.DeviceList
                If deviceBean.GetValueAsString("Key").Equals(key) Then
                    If Not m_DeviceManagementInfo.GetValueAsBoolean("IPv4AutoConfig") Then
                        'IPv4    
                        deviceBean.SetValue("IPv4", m_DeviceManagementInfo.GetValueAsString("IPv4"))
                    End If
                    If Not m_DeviceManagementInfo.GetValueAsBoolean("IPv6AutoConfig") Then
                        'IPv6
                        deviceBean.SetValue("IPv6Global", m_DeviceManagementInfo.GetValueAsString("IPv6Global"))
                        deviceBean.SetValue("IPv6Local", m_DeviceManagementInfo.GetValueAsString("IPv6Local"))
                        deviceBean.SetValue("IPv6Router", m_DeviceManagementInfo.GetValueAsString("IPv6Router"))
                        deviceBean.SetValue("IPv6PrefixLength", m_DeviceManagementInfo.GetValueAsString("IPv6PrefixLength"))
                    End If
                    'ホスト名
                    deviceBean.SetValue("sysName", m_DeviceManagementInfo.GetValueAsString("sysName"))
                    'システムのロケーション情報のを設定
                    deviceBean.SetValue("sysLocation", m_DeviceManagementInfo.GetValueAsString("sysLocation"))

                    ' HostAddress is rewritten in the family it already uses: "fe80::1" is IPv6
                    ' starting with FE80 after upper-casing, so it takes IPv6Local, while
                    ' "2001:db8::5" takes IPv6Global; an address of neither form is left as is.
                    Dim ipAddress As String = deviceBean.GetValueAsString("HostAddress")

                    If CCheckUtil.IsIPV4(ipAddress) Then
                        'IPv4    
                        deviceBean.SetValue("HostAddress", m_DeviceManagementInfo.GetValueAsString("IPv4"))
                    ElseIf CCheckUtil.IsIPV6(ipAddress) Then
                        If ipAddress.ToUpper.StartsWith("FE80") Then
                            deviceBean.SetValue("HostAddress", m_DeviceManagementInfo.GetValueAsString("IPv6Local"))
                        Else
                            deviceBean.SetValue("HostAddress", m_DeviceManagementInfo.GetValueAsString("IPv6Global"))
                        End If
                    End If
                    Exit For
                End If
            Next
            '機器一覧を保存する
            MyApp.SaveDeviceList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Tries the current community first; on failure asks the user, and an empty result, which
    ''' inputCommunityName returns on cancel, ends with False without a second attempt.
    ''' </summary>
    Private Function setSysName() As Boolean
        Dim ret As Boolean = False
        '現在使っている文字列でのセットを試みる
        If setSysName(m_WriteCommunityName) Then
            ret = True
        Else '失敗したらユーザーに文字列を入力してもらい再度試す
            m_WriteCommunityName = inputCommunityName()
            If "".Equals(m_WriteCommunityName) Then
                Return False
            End If
            If setSysName(m_WriteCommunityName) Then
                ret = True
            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Writes the edited name and location to the device at its original IPv4 address and records
    ''' the setter's LastSettingItem after every attempt.
    ''' </summary>
    Private Function setSysName(ByVal communityName As String) As Boolean
        Dim ret As Boolean
        Dim setter As New CSysNameSet(m_DeviceManagementInfoOriginal.GetValueAsString("IPv4"), _
                                      communityName, m_DeviceManagementInfo.GetValueAsString("sysName"), _
                                      m_DeviceManagementInfo.GetValueAsString("sysLocation"))
        ret = setter.Execute()
        m_LastSettingItem = setter.LastSettingItem
        Return ret
    End Function
    ''' <summary>
    ''' Automatic mode sends only the boot-protocol flag; manual mode also sends address, subnet and
    ''' gateway. One retry is made with a user-entered community, and LastSettingItem is recorded
    ''' only after that retry fails.
    ''' </summary>
    Private Function setNetwork() As Boolean
        Dim setter As New CSetIpSetting(m_DeviceManagementInfoOriginal.GetValueAsString("IPv4"), _
                                        m_DeviceManagementInfoOriginal.GetValueAsString("sysObjectID"), m_WriteCommunityName)

        If m_DeviceManagementInfo.GetValueAsBoolean("IPv4AutoConfig") = True Then
            setter.NewBootProtocolAuto = True
        Else
            setter.NewBootProtocolAuto = False
            setter.NewIP = m_DeviceManagementInfo.GetValueAsString("IPv4")
            setter.NewSubnet = m_DeviceManagementInfo.GetValueAsString("IPv4Subnet")
            setter.NewGateway = m_DeviceManagementInfo.GetValueAsString("IPv4Gateway")
        End If
        If setter.Execute() Then
            Return True
        End If
        m_WriteCommunityName = inputCommunityName()
        If "".Equals(m_WriteCommunityName) Then
            Return False
        End If
        setter.WriteCommunityName = m_WriteCommunityName
        If setter.Execute() Then
            Return True
        End If
        m_LastSettingItem = setter.LastSettingItem
        Return False
    End Function


    ''' <summary>
    ''' Same retry pattern as setNetwork for IPv6; the prefix length is read from the bean as an
    ''' integer.
    ''' </summary>
    Private Function setNetworkV6() As Boolean
        Dim setter As New CSetIpv6Setting(m_DeviceManagementInfoOriginal.GetValueAsString("IPv4"), _
                                          m_DeviceManagementInfoOriginal.GetValueAsString("sysObjectID"), m_WriteCommunityName)

        If m_DeviceManagementInfo.GetValueAsBoolean("IPv6AutoConfig") Then
            setter.NewIPv6AutoConfig = True
        Else
            setter.NewIPv6AutoConfig = False
            setter.NewIPv6Global = m_DeviceManagementInfo.GetValueAsString("IPv6Global")
            setter.NewIPv6Local = m_DeviceManagementInfo.GetValueAsString("IPv6Local")
            setter.NewIPv6Router = m_DeviceManagementInfo.GetValueAsString("IPv6Router")
            setter.NewIPv6PrefixLength = m_DeviceManagementInfo.GetValueAsInteger("IPv6PrefixLength")
        End If
        If setter.Execute() Then
            Return True
        End If

        m_WriteCommunityName = inputCommunityName()
        If "".Equals(m_WriteCommunityName) Then
            Return False
        End If
        setter.WriteCommunityName = m_WriteCommunityName
        If setter.Execute() Then
            Return True
        End If
        m_LastSettingItem = setter.LastSettingItem
        Return False
    End Function

    ''' <summary>
    ''' Returns an empty string unless the user confirms with OK; callers treat empty as cancel. The
    ''' dialog is disposed after its value is read.
    ''' </summary>
    Private Function inputCommunityName() As String
        Dim d As FWriteCommunitySetting
        Dim ret As String = ""
        d = New FWriteCommunitySetting
        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ret = d.WriteCommunityName
        End If
        d.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Writes the visible panel's values into the bean through UpdateData; on failure it reselects
    ''' the last valid node, focuses the panel's error control and shows the message only when it is
    ''' not blank.
    ''' </summary>
    Private Function checkData() As Boolean
        If m_LastNodeIndex >= 0 Then
            Dim p As Control = SplitContainer1.Panel2.Controls(0)
            Dim q As SettingDialogExPanelInterface = CType(p, SettingDialogExPanelInterface)
            If Not q.UpdateData(m_DeviceManagementInfo) Then
                m_NextFocusControl = q.GetErrorControl()
                Dim msg As String = q.GetErrorMessage()

                SettingTargetTree.SelectedNode = SettingTargetTree.Nodes(m_LastNodeIndex)
                SplitContainer1.Panel2.Select()
                SplitContainer1.Panel2.Focus()
                SplitContainer1.Panel2.Select()
                p.Select()
                If m_NextFocusControl IsNot Nothing Then
                    m_NextFocusControl.Select()
                End If
                If msg IsNot Nothing AndAlso Not "".Equals(msg.Trim()) Then
                    MessageBox.Show(msg, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Return False
            End If
            Return True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each group is compared separately, so a change in one list triggers only that group's write;
    ''' booleans such as IPv4AutoConfig are compared by their string form.
    ''' </summary>
    Private Sub checkModify()
        Dim networkList As String() = New String() {"IPv4", "IPv4Gateway", "IPv4Subnet", "IPv4AutoConfig"}
        Dim networkV6List As String() = New String() {"IPv6AutoConfig", "IPv6Global", "IPv6Local", "IPv6Router", "IPv6PrefixLength"}
        Dim sysNameList As String() = New String() {"sysName", "sysLocation"}
        m_ModifySysName = Me.isModified(sysNameList)
        m_ModifyNetwork = Me.isModified(networkList)
        m_ModifyNetworkV6 = Me.isModified(networkV6List)
    End Sub

    ''' <summary>
    ''' Returns True at the first key whose string value differs from the snapshot, and False for an
    ''' empty list.
    ''' </summary>
    Private Function isModified(ByVal checkList As String()) As Boolean
        For Each key As String In checkList
            If (Not m_DeviceManagementInfo.GetValueAsString(key).Equals(m_DeviceManagementInfoOriginal.GetValueAsString(key))) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' One-shot: when the tree gains focus with a pending control, focus moves to that control and
    ''' the pending reference is cleared.
    ''' </summary>
    Private Sub SettingTargetTree_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingTargetTree.Enter
        If m_NextFocusControl IsNot Nothing Then
            SplitContainer1.Panel2.Focus()
            m_NextFocusControl.Focus()
            m_NextFocusControl = Nothing
        End If
    End Sub

End Class
End Namespace
