' Loads a device's network settings from a Bean into the panel's controls, validates what the user
' edits, and writes the values back into a Bean. UpdateUI must run before UpdateData, because
' UpdateData writes into the working copy that UpdateUI stores in m_DeviceManagementInfo. When
' UpdateData returns False, the caller reads GetErrorControl and GetErrorMessage, which hold the
' first failing check found by checkInputData. GetControl maps setting item names to the matching
' input control.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer
Namespace UI.NetworkSetup
Public Class SettingDialogExPanel1
    Implements SettingDialogExPanelInterface

    ''' <summary>
    ''' Working copy of the device bean, taken in UpdateUI and filled in by UpdateData.
    ''' </summary>
    Private m_DeviceManagementInfo As Bean
    ''' <summary>
    ''' Error message from the last checkInputData run; it is reset to an empty string on each run.
    ''' </summary>
    Private m_LasgErrorMessage As String
    ''' <summary>
    ''' Control that failed the last checkInputData run, or Nothing when every check passed.
    ''' </summary>
    Private m_LastErrorControl As Control

    Public Function UpdateData(ByRef deviceBean As Bean) As Boolean Implements SettingDialogExPanelInterface.UpdateData

        ' On a failed check the bean is left untouched and deviceBean is not reassigned.
        If (Not checkInputData()) Then
            Return False
        End If

        '値取得
        m_DeviceManagementInfo.SetValue("IPv4", txtIpAddress_Setting.Text)
        m_DeviceManagementInfo.SetValue("sysName", txtsysName.Text)
        m_DeviceManagementInfo.SetValue("sysLocation", txtsysLocation.Text)
        m_DeviceManagementInfo.SetValue("IPv4Gateway", txtDefaultGateway.Text)
        m_DeviceManagementInfo.SetValue("IPv4Subnet", txtSubnetMask.Text)
        ' The address, gateway and subnet text is stored even when auto configuration is selected;
        ' those fields are only checked in manual mode.
        m_DeviceManagementInfo.SetValue("IPv4AutoConfig", rdoIpAddress_Auto.Checked)

        '更新の為Bean設定
        deviceBean = m_DeviceManagementInfo

        Return True
    End Function

    Public Sub UpdateUI(ByVal deviceBean As Bean) Implements SettingDialogExPanelInterface.UpdateUI
        ' Edits go to this copy rather than to the bean that was passed in.
        m_DeviceManagementInfo = deviceBean.Copy

        '値入力
        txtModelName.Text = m_DeviceManagementInfo.GetValueAsString("ModelName")
        ' The same IPv4 value fills both boxes: txtIpAddress shows the current address and
        ' txtIpAddress_Setting holds the value the user may edit.
        txtIpAddress.Text = m_DeviceManagementInfo.GetValueAsString("IPv4")
        txtIpAddress_Setting.Text = m_DeviceManagementInfo.GetValueAsString("IPv4")
        txtMacAddress.Text = m_DeviceManagementInfo.GetValueAsString("MacAddress")
        txtsysName.Text = m_DeviceManagementInfo.GetValueAsString("sysName")
        txtsysLocation.Text = m_DeviceManagementInfo.GetValueAsString("sysLocation")
        txtDefaultGateway.Text = m_DeviceManagementInfo.GetValueAsString("IPv4Gateway")
        txtSubnetMask.Text = m_DeviceManagementInfo.GetValueAsString("IPv4Subnet")
        ' Exactly one radio button is set here, so the Auto CheckedChanged handler runs only if
        ' Auto's state actually changes.
        If m_DeviceManagementInfo.GetValueAsBoolean("IPv4AutoConfig") Then
            rdoIpAddress_Auto.Checked = True
        Else
            rdoIpAddress_Manual.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' 項目のEnable判定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateEnable()
        ' Manual entry fields are enabled unless Auto is checked.
        Dim cEnable As Boolean = True
        If rdoIpAddress_Auto.Checked Then
            cEnable = False
        End If
        txtIpAddress_Setting.Enabled = cEnable
        txtDefaultGateway.Enabled = cEnable
        txtSubnetMask.Enabled = cEnable

    End Sub

    ''' <summary>
    ''' ラジオボタン状態更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoIpAddress_Auto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoIpAddress_Auto.CheckedChanged
        ' Only Auto's CheckedChanged event is handled, which is enough when the two radio buttons
        ' toggle together.
        updateEnable()
    End Sub

    ''' <summary>
    ''' 入力情報チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkInputData() As Boolean
        ' Clear the previous result so that a passing run leaves no stale error behind.
        m_LasgErrorMessage = ""
        m_LastErrorControl = Nothing

        'SysName Ascii Check
        If Not CCheckUtil.IsAscii(txtsysName.Text) Then
            m_LastErrorControl = txtsysName
            m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_NOTASCII
            Return False
        End If

        'SysLocation Ascii Check
        If Not CCheckUtil.IsAscii(txtsysLocation.Text) Then
            m_LastErrorControl = txtsysLocation
            m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_NOTASCII
            Return False
        End If

        ' In manual mode the fields are checked as IP, then subnet, then gateway. For example, an
        ' empty subnet together with a bad gateway reports only COMMON_INPUTERROR_REQUIRED on
        ' txtSubnetMask.
        If rdoIpAddress_Manual.Checked Then
            ' An empty field gets the "required" message; a non-empty field that fails checkIp
            ' gets the IP address message.
            If txtIpAddress_Setting.Text Is Nothing OrElse txtIpAddress_Setting.Text.Equals("") Then
                m_LastErrorControl = txtIpAddress_Setting
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            ElseIf Not checkIp(txtIpAddress_Setting.Text) Then
                m_LastErrorControl = txtIpAddress_Setting
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_IPADDRESS
                Return False
            End If

            If txtSubnetMask.Text Is Nothing OrElse txtSubnetMask.Text.Equals("") Then
                m_LastErrorControl = txtSubnetMask
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            ElseIf Not checkIp(txtSubnetMask.Text) Then
                m_LastErrorControl = txtSubnetMask
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_IPADDRESS
                Return False
            End If

            If txtDefaultGateway.Text Is Nothing OrElse txtDefaultGateway.Text.Equals("") Then
                m_LastErrorControl = txtDefaultGateway
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            ElseIf Not checkIp(txtDefaultGateway.Text) Then
                m_LastErrorControl = txtDefaultGateway
                m_LasgErrorMessage = My.Resources.Resources.COMMON_INPUTERROR_IPADDRESS
                Return False
            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' IPチェック
    ''' </summary>
    ''' <param name="target"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkIp(ByVal target As String) As Boolean
        ' Subnet masks and gateways are checked with the same IPv4 format test as addresses.
        Return CCheckUtil.IsIPV4(target)
    End Function

    Public Function GetErrorControl() As System.Windows.Forms.Control Implements SettingDialogExPanelInterface.GetErrorControl
        Return m_LastErrorControl
    End Function

    Public Function GetErrorMessage() As String Implements SettingDialogExPanelInterface.GetErrorMessage
        Return m_LasgErrorMessage
    End Function

    Private Sub SettingDialogExPanel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CCommonUI.InitFormCommonUi(Me, ToolTip1)

        Dim labels As Control() = {lblSysname, lblSyslocation, lblIpSettingMethod, lblIpAddress_After, lblSubnetmask, lblDefaultGateway}
        CCommonUI.InitLabel(labels, Nothing)

    End Sub

    Public Function GetControl(ItemName As String) As System.Windows.Forms.Control Implements SettingDialogExPanelInterface.GetControl
        Dim control As Control = Nothing

        ' An unrecognised item name matches no case and returns Nothing.
        Select Case ItemName
            Case "sysName"
                control = txtsysName
            Case "sysLocation"
                control = txtsysLocation
            Case "Subnet"
                control = txtSubnetMask
            Case "Gateway"
                control = txtDefaultGateway
            Case "BootProtocl"
                ' For "BootProtocl", the control returned is whichever radio button is currently
                ' checked.
                If rdoIpAddress_Auto.Checked Then
                    control = rdoIpAddress_Auto
                Else
                    control = rdoIpAddress_Manual
                End If
            Case "IPv4"
                control = txtIpAddress_Setting
        End Select

        Return control
    End Function
End Class
End Namespace
