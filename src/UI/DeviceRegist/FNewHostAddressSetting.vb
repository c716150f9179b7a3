' A dialog for entering a host address and the SNMP connection values used to register a device.
' The caller assigns DeviceInfo before showing the form. On Load, the form fills its text boxes
' from that bean's host address and from its SNMP sub-bean. The OK handler checks the inputs in
' order and sets DialogResult only when all of them pass. The caller can then read HostAddress or
' build a one-entry SNMP setting collection with GetSnmpSettingList.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp

Namespace UI.DeviceRegist
Public Class FNewHostAddressSetting
    '-----------------------------------------------------------------------------------------
    ' Property
    '-----------------------------------------------------------------------------------------
    Public Property HostAddress As String
        Get
            ' The value is read from the text box each time, with no backing field, so it reflects
            ' any edits the user has made.
            HostAddress = txtHostAddress.Text
        End Get
        Set(value As String)
            txtHostAddress.Text = value
        End Set
    End Property

    Private m_DeviceInfo As Bean
    Public Property DeviceInfo As Bean
        Get
            Return m_DeviceInfo
        End Get
        Set(value As Bean)
            ' The incoming value must not be Nothing, because Copy is called on it.
            m_DeviceInfo = value.Copy
        End Set
    End Property

    '-----------------------------------------------------------------------------------------
    ' GetSnmpSettingList
    '-----------------------------------------------------------------------------------------
    Public Function GetSnmpSettingList() As CSnmpSettingCollection
        ' The result always holds exactly one setting, built from the current text box values.
        Dim snmp_setting_list As New CSnmpSettingCollection()

        Dim snmp_setting As New CSnmpSetting()
        snmp_setting.CommunityName = txtCommunity.Text
        snmp_setting.ContextName = txtContextName.Text
        snmp_setting.EnableV1 = True
        snmp_setting.EnableV3 = True
        snmp_setting.IPAddress = txtHostAddress.Text
        ' An all-ones mask limits the entry to the single host address rather than a subnet range.
        snmp_setting.SubnetAddress = "255.255.255.255"
        snmp_setting.UserName = txtDiscoveryUsername.Text
        snmp_setting.SearchAutpIp = False
        ' Convert.ToInt32 throws on text that is not an integer, so this should only be called
        ' after the OK handler has accepted the port.
        snmp_setting.Port = Convert.ToInt32(txtPort.Text)
        snmp_setting.GetConfiguration = False

        snmp_setting_list.Add(snmp_setting)
        GetSnmpSettingList = snmp_setting_list
    End Function

    '-----------------------------------------------------------------------------------------
    ' private Event
    '-----------------------------------------------------------------------------------------
    Private Sub FNewHostAddressSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'CommonUIの設定
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        'ラベルの幅を調整
        CCommonUI.InitLabel(New Control() {lblHostAddress, lblCommunity, lblUser, lblContext, lblPort}, _
                            New Control() {lblHostAddress, lblPort})

        ' updateToGui reads m_DeviceInfo, so DeviceInfo must be assigned before the form is shown,
        ' or this load fails on a null reference.
        updateToGui()
    End Sub


    '-----------------------------------------------------------------------------------------
    ' updateToGui
    '-----------------------------------------------------------------------------------------
    Private Sub updateToGui()
        txtHostAddress.Text = m_DeviceInfo.GetValueAsString("HostAddress")
        ' Community, discovery user, context and port come from the nested SNMP bean, not from the
        ' top-level device bean.
        Dim snmp_setting As Bean = m_DeviceInfo.GetValueAsBean("SNMP")
        txtCommunity.Text = snmp_setting.GetValueAsString("SnmpReadCommunityName")
        txtDiscoveryUsername.Text = snmp_setting.GetValueAsString("SnmpV3DiscoveryUserName")
        txtContextName.Text = snmp_setting.GetValueAsString("SnmpV3ContextName")
        txtPort.Text = snmp_setting.GetValueAsString("SnmpUdpPort")
    End Sub


    '-----------------------------------------------------------------------------------------
    ' [OK]押下の場合、ホストアドレスを返す
    '-----------------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '入力チェック
        If txtHostAddress.Text Is Nothing OrElse _
           "".Equals(txtHostAddress.Text.Trim) Then
            ' Focus moves to the offending box before the message appears, so the user lands on
            ' the field to correct.
            txtHostAddress.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Community, discovery user name and context are checked only for ASCII content, one after
        ' another, and the first failure ends validation.
        If txtCommunity.Text IsNot Nothing AndAlso _
            Not CCheckUtil.IsAscii(txtCommunity.Text) Then
            txtCommunity.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If txtDiscoveryUsername.Text IsNot Nothing AndAlso _
            Not CCheckUtil.IsAscii(txtDiscoveryUsername.Text) Then
            txtDiscoveryUsername.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If txtContextName.Text IsNot Nothing AndAlso _
            Not CCheckUtil.IsAscii(txtContextName.Text) Then
            txtContextName.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' IsPortNo returns a code: 1 gets the required-input message, 2 and 3 get the general
        ' input error, and any other value passes.
        Select Case CCheckUtil.IsPortNo(txtPort.Text)
            Case 1
                txtPort.Focus()
                MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            Case 2, 3
                txtPort.Focus()
                MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
        End Select

        ' This is reached only after every check above has passed; setting DialogResult closes the
        ' form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
