' Edits the OpenAPI port and login settings of a device being registered. SetTargetData stores the
' edit data and calls updateToGui, which copies the nested "OpenAPI" bean into the controls, or
' disables the whole panel when local file management is on. UpdateTargetData validates both ports
' and the password confirmation, stops at the first failure with a message box, and otherwise
' writes the values back into that same nested bean. UpdateTargetData relies on updateToGui having
' run first, since that sets m_OpenApi and m_IsLocalFile; GetErrorControl then tells the caller
' which control failed.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist
Public Class FEditInfoPanel3
    Implements DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface.IDeviceRegistPanel

#Region "field variable"
    ''' <summary>
    ''' Edit data given to SetTargetData; while it is Nothing, updateToGui leaves the controls as
    ''' they are.
    ''' </summary>
    Private m_EditInfo As Bean
    ''' <summary>
    ''' Cached from "IsLocalFileManagement" in updateToGui; when True, UpdateTargetData skips all
    ''' validation and writes nothing.
    ''' </summary>
    Private m_IsLocalFile As Boolean
    ''' <summary>
    ''' Last control that failed validation.
    ''' </summary>
    Private m_ErrorControl As Control

    ''' <summary>
    ''' Nested bean that UpdateTargetData writes into, so saved values land in the data last passed
    ''' to SetTargetData.
    ''' </summary>
    Private m_OpenApi As Bean
    ''' <summary>
    ''' Reset to an empty string at the start of each UpdateTargetData call, because validation
    ''' messages are shown directly in message boxes.
    ''' </summary>
    Private m_ErrorMessage As String '保存時に利用するエラーメッセージ
#End Region

    Private Sub FEditInfoPanel3_Load(sender As Object, e As EventArgs) Handles Me.Load
        '共通化されたUI設定
        Call CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' All five labels get the common style, but only the two port labels are passed as
        ' required.
        Dim objLebelList As Control() = {lblOpenApiPort, lblOpenApiPortSsl, lblUsername, lblPassword, lblPasswordConfirm}
        '必須の階層は太字にする
        CCommonUI.InitLabel(objLebelList, New Control() {lblOpenApiPort, lblOpenApiPortSsl})

        ' 表示内容の更新
        updateToGui()
    End Sub

    ''' <summary>
    ''' Form部品の更新(データ --> GUI)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateToGui()
        '未選択なので即終了
        If m_EditInfo Is Nothing Then Exit Sub

        Dim isAccessLimitEnable As Boolean = False
        ' When access limiting is enabled, the admin password settings panel is disabled further
        ' down.
        isAccessLimitEnable = m_EditInfo.GetValueAsBoolean("IsAccessLimitEnable")

        m_OpenApi = m_EditInfo.GetValueAsBean("OpenAPI")
        m_IsLocalFile = m_EditInfo.GetValueAsBoolean("IsLocalFileManagement")
        ' In local file mode the controls are not filled, because the whole panel is disabled.
        If m_IsLocalFile Then
            Me.Enabled = False
        Else
            Me.Enabled = True
            txtOpenApiPort.Text = m_OpenApi.GetValueAsString("OpenApiPort")
            txtOpenApiSslPort.Text = m_OpenApi.GetValueAsString("OpenApiSslPort")
            chkIsOpenApiPasswordSaved.Checked = m_OpenApi.GetValueAsBoolean("IsOpenApiPasswordSaved")
            txtOpenApiLoginName.Text = m_OpenApi.GetValueAsString("OpenApiLoginName")
            txtOpenApiPassword.Text = m_OpenApi.GetValueAsString("OpenApiPassword")
            ' The confirm box is filled with the stored password so that an unchanged form passes
            ' the match check.
            txtOpenApiPassword_Confirm.Text = m_OpenApi.GetValueAsString("OpenApiPassword")
            ' The checkbox handler keeps this in sync after load.
            pnlAdminPassword.Enabled = chkIsOpenApiPasswordSaved.Checked
            pnlAdminPasswordSetting.Enabled = Not isAccessLimitEnable
        End If
    End Sub

    ''' <summary>
    ''' 処理対象となるデータをセットする
    ''' </summary>
    ''' <param name="target">対象データ</param>
    ''' <remarks></remarks>
    Public Sub SetTargetData(ByVal target As DataContainer.BeanDefine.Bean) Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.SetTargetData
        ' The panel is refreshed at once, so every new target also refreshes m_OpenApi and
        ' m_IsLocalFile.
        m_EditInfo = target

        'データをベースにGUIの更新
        updateToGui()
    End Sub

    ''' <summary>
    ''' 処理対象となるデータにデータをセットする
    ''' </summary>
    ''' <param name="target">更新する対象のデータ</param>
    ''' <param name="isClosing">閉じる時(保存の警告時の更新)はTrue、それ以外はFalse</param>
    ''' <returns>処理結果をbooleanで返す(正常: True / 異常: False)</returns>
    ''' <remarks></remarks>
    Public Function UpdateTargetData(ByVal target As DataContainer.BeanDefine.Bean, ByVal isClosing As Boolean) As Boolean Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.UpdateTargetData
        ' ローカルファイル保存の場合にはチェックしない
        If m_IsLocalFile Then
            ' Nothing is written back in this case.
            Return True
        End If
        Dim valuePort As Integer
        m_ErrorMessage = ""
        Dim value As String
        value = txtOpenApiPort.Text
        ' Each port goes through three checks in order: empty, then not an integer, then out of
        ' range. On a failure the code focuses the field, records it, shows a message and returns
        ' False, so only the first error is reported.
        If value Is Nothing OrElse value.Equals("") Then
            txtOpenApiPort.Focus()
            m_ErrorControl = txtOpenApiPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If Not Integer.TryParse(value, valuePort) Then
            txtOpenApiPort.Focus()
            m_ErrorControl = txtOpenApiPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' For example, "0" and "70000" parse but are rejected here, while "443" passes; "8.5"
        ' already fails TryParse.
        If valuePort < 1 OrElse valuePort > 65535 Then
            txtOpenApiPort.Focus()
            m_ErrorControl = txtOpenApiPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' The SSL port gets the same three checks and reuses valuePort.
        value = txtOpenApiSslPort.Text
        If value Is Nothing OrElse value.Equals("") Then
            txtOpenApiSslPort.Focus()
            m_ErrorControl = txtOpenApiSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If Not Integer.TryParse(value, valuePort) Then
            txtOpenApiSslPort.Focus()
            m_ErrorControl = txtOpenApiSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If valuePort < 1 OrElse valuePort > 65535 Then
            txtOpenApiSslPort.Focus()
            m_ErrorControl = txtOpenApiSslPort
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If chkIsOpenApiPasswordSaved.Checked Then
            ' String.Equals is case-sensitive, and it is only checked when saving the password is
            ' on.
            If Not txtOpenApiPassword.Text.Equals(txtOpenApiPassword_Confirm.Text) Then
                MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOpenApiPassword.Focus()
                m_ErrorControl = txtOpenApiPassword
                Return False
            End If
        End If

        ' The raw text is stored, not the parsed number. Because TryParse accepts surrounding
        ' spaces, " 80 " passes validation and is saved with its spaces.
        m_OpenApi.SetValue("OpenApiPort", txtOpenApiPort.Text)
        m_OpenApi.SetValue("OpenApiSslPort", txtOpenApiSslPort.Text)

        m_OpenApi.SetValue("IsOpenApiPasswordSaved", chkIsOpenApiPasswordSaved.Checked)
        ' When saving is off, the login name and password are blanked so no credentials remain in
        ' the bean.
        If chkIsOpenApiPasswordSaved.Checked Then
            m_OpenApi.SetValue("OpenApiLoginName", txtOpenApiLoginName.Text)
            m_OpenApi.SetValue("OpenApiPassword", txtOpenApiPassword.Text)
        Else
            m_OpenApi.SetValue("OpenApiLoginName", "")
            m_OpenApi.SetValue("OpenApiPassword", "")
        End If

        Return True
    End Function

    Public Function GetErrorMessage() As String Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorMessage
        Return m_ErrorMessage
    End Function

    Public Function GetErrorControl() As Control Implements PluginAppInterface.pluginInterface.IDeviceRegistPanel.GetErrorControl
        ' Falls back to the first port field when no failure has been recorded yet.
        If m_ErrorControl Is Nothing Then Return txtOpenApiPort
        Return m_ErrorControl
    End Function

    Private Sub chkIsOpenApiPasswordSaved_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsOpenApiPasswordSaved.CheckedChanged
        ' The password inputs are only editable while saving the password is checked.
        pnlAdminPassword.Enabled = chkIsOpenApiPasswordSaved.Checked
    End Sub
End Class
End Namespace
