' A panel that shows a device's model name, IPv4 and MAC address read-only and lets the user edit
' its IPv6 settings. UpdateUI copies the given bean, fills the controls and records whether IPv6
' is enabled; UpdateData later validates the manual fields, writes them into that copy and returns
' it through its ByRef argument, so UpdateUI must run first. When validation fails, the failing
' control and message are kept for GetErrorControl and GetErrorMessage. GetControl maps a setting
' key back to its control.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.My.Resources
Namespace UI.NetworkSetup
Public Class SettingDialogExPanel2
    Implements SettingDialogExPanelInterface

    Private m_DeviceManagementInfo As Bean
    ''' <summary>
    ''' Set from "IPv6Enable" in UpdateUI; when False, UpdateData reports success without touching
    ''' the caller's bean.
    ''' </summary>
    Private m_Ipv6Enable As Boolean = True
    ''' <summary>
    ''' These two fields hold the result of the last failed check and are not cleared on success, so
    ''' they only mean something after UpdateData returns False.
    ''' </summary>
    Private m_LasgErrorMessage As String
    Private m_LastErrorControl As Control


    Public Sub New()
        MyBase.New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub

    Public Function UpdateData(ByRef deviceBean As DataContainer.BeanDefine.Bean) As Boolean Implements SettingDialogExPanelInterface.UpdateData

        If Not m_Ipv6Enable Then Return True
        If Not checkInputData() Then
            Return False
        End If
        ' In auto mode only this flag is written, and the address fields keep the values copied in
        ' UpdateUI.
        m_DeviceManagementInfo.SetValue("IPv6AutoConfig", rdoIpAddress_Auto.Checked)
        If Not rdoIpAddress_Auto.Checked Then
            m_DeviceManagementInfo.SetValue("IPv6Global", txtIpv6Global.Text)
            m_DeviceManagementInfo.SetValue("IPv6Local", txtIpv6Local.Text)
            m_DeviceManagementInfo.SetValue("IPv6Router", txtIpv6Router.Text)
            ' Cannot throw here because checkInputData already parsed and range-checked the text:
            ' "64" passes, while "0" or "129" is rejected first.
            m_DeviceManagementInfo.SetValue("IPv6PrefixLength", Convert.ToInt32(txtIpv6PrefixLength.Text))
        End If
        ' The caller's reference is replaced by the edited copy, not updated in place.
        deviceBean = m_DeviceManagementInfo
        Return True
    End Function

    Public Sub UpdateUI(ByVal deviceBean As DataContainer.BeanDefine.Bean) Implements SettingDialogExPanelInterface.UpdateUI
        ' Working on a copy keeps edits away from the caller until UpdateData succeeds.
        m_DeviceManagementInfo = deviceBean.Copy()
        m_Ipv6Enable = m_DeviceManagementInfo.GetValueAsBoolean("IPv6Enable")
        txtModelName.Text = m_DeviceManagementInfo.GetValueAsString("ModelName")
        txtIpAddress.Text = m_DeviceManagementInfo.GetValueAsString("IPv4")
        txtMacAddress.Text = m_DeviceManagementInfo.GetValueAsString("MacAddress")

        If Not m_Ipv6Enable Then
            grpIpv6Setting.Enabled = False
            ' Returning here leaves the IPv6 text boxes and radio buttons as they were.
            Return
        End If
        If m_DeviceManagementInfo.GetValueAsBoolean("IPv6AutoConfig") Then
            rdoIpAddress_Auto.Checked = True
        Else
            rdoIpAddress_Manual.Checked = True
        End If
        txtIpv6Global.Text = m_DeviceManagementInfo.GetValueAsString("IPv6Global")
        txtIpv6Local.Text = m_DeviceManagementInfo.GetValueAsString("IPv6Local")
        txtIpv6Router.Text = m_DeviceManagementInfo.GetValueAsString("IPv6Router")
        txtIpv6PrefixLength.Text = m_DeviceManagementInfo.GetValueAsString("IPv6PrefixLength")
        ' Called directly because setting a radio button that is already in that state raises no
        ' CheckedChanged event.
        updateEnable()

    End Sub
    ''' <summary>
    ''' The four manual fields are editable only while the Auto button is unchecked.
    ''' </summary>
    Private Sub updateEnable()
        Dim isEnable As Boolean = True
        If rdoIpAddress_Auto.Checked Then
            isEnable = False
        End If
        txtIpv6Global.Enabled = isEnable
        txtIpv6Local.Enabled = isEnable
        txtIpv6Router.Enabled = isEnable
        txtIpv6PrefixLength.Enabled = isEnable
    End Sub
    ''' <summary>
    ''' Only the Auto button's event is handled; switching to Manual still reaches this handler as
    ''' long as it clears Auto's Checked state.
    ''' </summary>
    Private Sub rdoIpAddress_Auto_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoIpAddress_Auto.CheckedChanged
        updateEnable()
    End Sub

    Public Function GetErrorControl() As System.Windows.Forms.Control Implements SettingDialogExPanelInterface.GetErrorControl
        Return m_LastErrorControl
    End Function

    Public Function GetErrorMessage() As String Implements SettingDialogExPanelInterface.GetErrorMessage
        Return m_LasgErrorMessage
    End Function
    ''' <summary>
    ''' Only manual mode is checked, in the order Global, prefix length, Router, and the first
    ''' failure sets the error fields and stops; the local address is never validated.
    ''' </summary>
    Private Function checkInputData() As Boolean
        If rdoIpAddress_Manual.Checked Then
            If txtIpv6Global.Text Is Nothing OrElse txtIpv6Global.Text.Equals("") Then
                m_LastErrorControl = txtIpv6Global
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            End If
            If Not checkIpv6(txtIpv6Global.Text) Then
                m_LastErrorControl = txtIpv6Global
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR_IPADDRESS
                Return False
            End If
            If txtIpv6PrefixLength.Text Is Nothing OrElse txtIpv6PrefixLength.Text.Equals("") Then
                m_LastErrorControl = txtIpv6PrefixLength
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            End If
            Dim PrefixLenth As Int32
            If Not Int32.TryParse(txtIpv6PrefixLength.Text, PrefixLenth) Then
                m_LastErrorControl = txtIpv6PrefixLength
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR
                Return False
            End If
            ' Accepts 1 through 128 inclusive, e.g. 64 passes and 0 fails.
            If PrefixLenth < 1 OrElse PrefixLenth > 128 Then
                m_LastErrorControl = txtIpv6PrefixLength
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR
                Return False
            End If
            If txtIpv6Router.Text Is Nothing OrElse txtIpv6Router.Text.Equals("") Then
                m_LastErrorControl = txtIpv6Router
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR_REQUIRED
                Return False
            End If
            If Not checkIpv6(txtIpv6Router.Text) Then
                m_LastErrorControl = txtIpv6Router
                m_LasgErrorMessage = Resources.COMMON_INPUTERROR_IPADDRESS
                Return False
            End If
        End If
        Return True
    End Function
    Private Function checkIpv6(ByVal source As String) As Boolean
        Return CCheckUtil.IsIPV6(source)
    End Function
    Private Sub SettingDialogExPanel2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        CCommonUI.InitLabel(New Control() {lblIpv6Auto, lblIpv6Global, lblIpv6PrefixLength, lblIpv6RouerterAddress}, Nothing)
        ToolTip1.SetToolTip(txtIpv6Local, "")
    End Sub

    ''' <summary>
    ''' Returns Nothing for any key not listed, including "IPv6Local"; for "IPv6AutoConfig" it
    ''' returns whichever radio button is currently checked.
    ''' </summary>
    Public Function GetControl(ItemName As String) As System.Windows.Forms.Control Implements SettingDialogExPanelInterface.GetControl
        Dim retComponent As Control = Nothing
        Select Case ItemName
            Case "IPv6AutoConfig"
                If rdoIpAddress_Auto.Checked Then
                    retComponent = rdoIpAddress_Auto
                Else
                    retComponent = rdoIpAddress_Manual
                End If
            Case "IPv6PrefixLength"
                retComponent = txtIpv6PrefixLength
            Case "IPv6Global"
                retComponent = txtIpv6Global
            Case "IPv6Router"
                retComponent = txtIpv6Router
        End Select
        Return retComponent
    End Function
End Class
End Namespace
