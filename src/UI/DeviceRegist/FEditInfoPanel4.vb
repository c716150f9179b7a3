' Edits the TCP socket and TCP socket SSL port numbers of a device bean, as one panel of the
' device registration editor. SetTargetData stores the bean and fills the text boxes through
' updateToGui. The Load handler also calls updateToGui, so the boxes are filled whichever runs
' first. UpdateTargetData validates both ports, copies them back into the target bean and records
' the failing box for GetErrorControl. A device whose IsLocalFileManagement flag is set gets a
' disabled panel and skips validation.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI

Namespace UI.DeviceRegist
Public Class FEditInfoPanel4
    Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel

    Private m_EditInfo As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean
    ''' <summary>
    ''' Set only by updateToGui, so it reflects the last bean shown, not the bean later passed to
    ''' UpdateTargetData.
    ''' </summary>
    Private m_IsLocalFile As Boolean
    Private m_ErrorControl As Control
    Private m_ErrorMessage As String

    ''' <summary>
    '''Private kezdőértékek definiálása
    ''' </summary>
    Private Sub FEditInfoPanel4_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblTcpSocketPort, lblTcpSocketPortSSL}, _
                                                                New Control() {lblTcpSocketPort, lblTcpSocketPortSSL})

        updateToGui()
    End Sub

    ''' <summary>
    ''' Adat megjelenítése az 'Edit Device' formon belül az UserControlun
    ''' </summary>
    Private Sub updateToGui()

        ' Load can run before SetTargetData; with no bean yet the controls keep their designer
        ' values.
        If m_EditInfo Is Nothing Then
            Return
        End If

        m_IsLocalFile = m_EditInfo.GetValueAsBoolean("IsLocalFileManagement")

        ' For a local-file device the text boxes are disabled and also left unfilled.
        If (m_IsLocalFile) Then
            Me.Enabled = False
        Else
            Me.Enabled = True
            'TCP Socket
            txtTcpSocketPort.Text = m_EditInfo.GetValueAsString("TcpSocketPort")
            txtTcpSocketSslPort.Text = m_EditInfo.GetValueAsString("TcpSocketSslPort")
        End If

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

        ' Returns before any check, so a disabled panel with empty boxes cannot block saving, and
        ' the target bean is left unchanged.
        If (m_IsLocalFile) Then
            Return True
        End If

        Dim newValue As String
        Dim portNumber As Integer

        'TCP Socket - TCP Socket Port
        newValue = txtTcpSocketPort.Text
        If newValue Is Nothing OrElse newValue.Equals("") Then
            txtTcpSocketPort.Focus()
            m_ErrorControl = txtTcpSocketPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf Not (Integer.TryParse(newValue, portNumber)) Then
            txtTcpSocketPort.Focus()
            m_ErrorControl = txtTcpSocketPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf (portNumber < 1 OrElse portNumber > 65535) Then
            txtTcpSocketPort.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_ErrorControl = txtTcpSocketPort
            Return False
        End If

        'TCP Socket SSL - TCP Socket Port SSL
        newValue = txtTcpSocketSslPort.Text
        If newValue Is Nothing OrElse newValue.Equals("") Then
            txtTcpSocketSslPort.Focus()
            m_ErrorControl = txtTcpSocketSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf Not (Integer.TryParse(newValue, portNumber)) Then
            txtTcpSocketSslPort.Focus()
            m_ErrorControl = txtTcpSocketSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf (portNumber < 1 OrElse portNumber > 65535) Then
            txtTcpSocketSslPort.Focus()
            m_ErrorControl = txtTcpSocketSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' These writes run only after both ports pass, so a failed call never half-updates the
        ' target. The raw text is stored rather than portNumber, so " 80", which TryParse accepts,
        ' is saved with its spaces.
        target.SetValue("TcpSocketPort", txtTcpSocketPort.Text)
        target.SetValue("TcpSocketSslPort", txtTcpSocketSslPort.Text)

        Return True

    End Function

    ''' <summary>
    ''' UpdateTargetData shows its messages through MessageBox itself and only ever sets this field
    ''' to an empty string; before the first call it is Nothing.
    ''' </summary>
    Public Function GetErrorMessage() As String Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorMessage
        Return m_ErrorMessage
    End Function

    ''' <summary>
    ''' Falls back to the first port box when no check has failed yet; after a failure this keeps
    ''' that control even across later successful calls.
    ''' </summary>
    Public Function GetErrorControl() As Control Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorControl
        If m_ErrorControl Is Nothing Then
            Return txtTcpSocketPort
        End If
        Return m_ErrorControl
    End Function

End Class
End Namespace
