' Edits a device's SNMP settings, which are held in a nested "SNMP" bean inside the device bean,
' as one panel of the device registration editor. SetTargetData and the Load handler both call
' updateToGui, which copies the community name, SNMPv3 discovery user name, context name and UDP
' port into the text boxes. UpdateTargetData checks the three names for ASCII and the port for
' presence and range, stopping at the first failure. Only when every check passes does it write
' all four values into the target's SNMP bean. GetErrorControl then reports which box failed.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist
Public Class FEditInfoPanel5
    Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel

    Private m_EditInfo As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean
    Private m_ErrorControl As Control = Nothing
    Private m_ErrorMessage As String

    ''' <summary>
    '''Private kezdőértékek definiálása
    ''' </summary>
    Private Sub FEditInfoPanel5_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblCommunity, lblContext, lblUser, lblPort}, _
                                                                New Control() {lblPort})

        updateToGui()
    End Sub

    ''' <summary>
    ''' Adat megjelenítése az 'Edit Device' formon belül az UserControlun
    ''' </summary>
    Private Sub updateToGui()

        ' Load may run before SetTargetData; with no bean the boxes keep their designer values.
        If m_EditInfo Is Nothing Then
            Return
        End If

        Dim snmpBean As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean

        ' All four values are read from the nested SNMP bean rather than from the device bean
        ' directly.
        snmpBean = m_EditInfo.GetValueAsBean("SNMP")

        txtCommunity.Text = snmpBean.GetValueAsString("SnmpReadCommunityName")
        txtDiscoveryUsername.Text = snmpBean.GetValueAsString("SnmpV3DiscoveryUserName")
        txtContextName.Text = snmpBean.GetValueAsString("SnmpV3ContextName")
        txtPort.Text = snmpBean.GetValueAsString("SnmpUdpPort")

    End Sub

    Public Sub SetTargetData(ByVal target As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean) Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.SetTargetData
        m_EditInfo = target
        updateToGui()
    End Sub

    ''' <summary>
    ''' Bemeneti mező ellenörzés
    ''' </summary>
    Public Function UpdateTargetData(ByVal target As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean, _
                                     ByVal isClosing As Boolean) As Boolean Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.UpdateTargetData

        m_ErrorMessage = ""

        'SNMP Community Name
        If (txtCommunity.Text IsNot Nothing) AndAlso Not (CCheckUtil.IsAscii(txtCommunity.Text)) Then
            txtCommunity.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_ErrorControl = txtCommunity
            Return False
        End If

        'SNMP v3 Discovery username
        If (txtDiscoveryUsername.Text IsNot Nothing) AndAlso Not (CCheckUtil.IsAscii(txtDiscoveryUsername.Text)) Then
            txtDiscoveryUsername.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_ErrorControl = txtDiscoveryUsername
            Return False
        End If

        If (txtContextName.Text IsNot Nothing) AndAlso Not (CCheckUtil.IsAscii(txtContextName.Text)) Then
            txtContextName.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_ErrorControl = txtContextName
            Return False
        End If

        Dim newValue As String
        Dim portNumber As Integer
        Dim snmpBean As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean

        newValue = txtPort.Text
        ' The port is the only field checked for being filled in; an empty box fails before any
        ' parsing.
        If newValue Is Nothing OrElse newValue.Equals("") Then
            txtPort.Focus()
            m_ErrorControl = txtPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf Not (Integer.TryParse(newValue, portNumber)) Then
            txtPort.Focus()
            m_ErrorControl = txtPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf (portNumber < 1 OrElse portNumber > 65535) Then
            txtPort.Focus()
            m_ErrorControl = txtPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Copy values
        snmpBean = target.GetValueAsBean("SNMP")
        snmpBean.SetValue("SnmpReadCommunityName", txtCommunity.Text)
        snmpBean.SetValue("SnmpV3DiscoveryUserName", txtDiscoveryUsername.Text)
        snmpBean.SetValue("SnmpV3ContextName", txtContextName.Text)
        snmpBean.SetValue("SnmpUdpPort", txtPort.Text)

        Return True

    End Function

    ''' <summary>
    '''Ha hiba van, akkor üzenet dobása
    ''' </summary>
    Public Function GetErrorMessage() As String Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorMessage
        ' UpdateTargetData reports errors through MessageBox itself and only ever sets this to an
        ' empty string; before the first call it is Nothing.
        Return m_ErrorMessage
    End Function

    ''' <summary>
    ''' Returns Nothing until a check has failed; once set, it is not cleared by a later successful
    ''' call.
    ''' </summary>
    Public Function GetErrorControl() As Control Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorControl
        Return m_ErrorControl
    End Function

End Class
End Namespace
