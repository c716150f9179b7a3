' Shows one registered device record (a Bean) in form controls, checks the user's edits and writes
' them back, and lets the user move the device to a new host address. The host dialog calls
' SetTargetData to load the record and UpdateTargetData to store edits. A host address change runs
' in a fixed order: the new-address dialog sets m_NewAddress and m_SnmpSettingList, then a modal
' progress form starts the BackgroundWorker. The worker queries the device over SNMP and updates a
' copy of the record. The completion handler passes the result to showAppendForm on the UI thread,
' which keeps it only when the MAC address matches the current record. m_EditInfo, progressForm
' and those two fields are shared by these steps.
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.PluginAppInterface
Imports System.ComponentModel

Namespace UI.DeviceRegist
''' <summary>
''' The host dialog reads GetErrorControl after UpdateTargetData returns False so it knows which
''' control failed.
''' </summary>
Public Class FEditInfoPanel1
    Implements pluginInterface.IDeviceRegistPanel

    ''' <summary>
    ''' Exists only while GetDeviceInfomation shows the dialog, which afterwards disposes it and
    ''' sets it to Nothing; the worker completion handlers check for Nothing before calling TaskEnd.
    ''' </summary>
    Private progressForm As FCommonProgress
    ''' <summary>
    ''' Both delegates are used with Invoke so that the target methods run on the UI thread.
    ''' </summary>
    Private Delegate Sub showAppendFormDelegate(ByVal isUserCance As Boolean, ByVal target As Object)
    Private Delegate Sub updateDeviceStatusDelegate(ByVal device As CSNMPDevice)

    ''' <summary>
    ''' The record being edited. A successful host address change replaces it wholesale, and
    ''' UpdateTargetData copies its address and SNMP fields rather than reading them from controls.
    ''' </summary>
    Private m_EditInfo As Bean
    Private m_RegistGroupList As AppOption.RegistGroup.CRegistGroupList
    ''' <summary>
    ''' No control displays this value, so it is kept here; updateToGui and updateHostAddress set
    ''' it, and UpdateTargetData writes it back.
    ''' </summary>
    Private m_sysObjectID As String
    ''' <summary>
    ''' SNMP settings from the new-address dialog, passed to the worker's query object.
    ''' </summary>
    Private m_SnmpSettingList As CSnmpSettingCollection
    Private m_ErrorMessage As String
    ''' <summary>
    ''' The control that failed the last validation in UpdateTargetData.
    ''' </summary>
    Private m_ErrorControl As Control

#Region "IEditInfoPanel メンバ"
    ''' <summary>
    ''' The address typed in the new-address dialog; it reaches DoWork as e.Argument.
    ''' </summary>
    Private m_NewAddress As String
    Private m_SnmpSettingForUpdateAddress As CSnmpSettingCollection

    Private Sub FEditInfoPanel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 共通的な初期化（フォント、ToolTip等）
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        ' Sectionの初期化
        CCommonUI.InitLabel(New Control() {Me.lblGroupName_Acs, _
                                           Me.lblRegistName_Acs, _
                                           Me.lblAdminPassword_Acs, _
                                           Me.lblAdminPasswordConfirm_Acs}, _
                            New Control() {lblRegistName_Acs})

        ' -- グループリストのドロップダウンボックス初期化
        iniGroupCombobox()
        ' Runs after the combo box is filled so that the stored GroupName text replaces the
        ' default selection.
        updateToGui()
    End Sub

    ''' <summary>
    ''' GUI更新処理。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateToGui()
        ' Load and SetTargetData both call this method, so the controls are filled whichever of
        ' the two runs last.
        If m_EditInfo Is Nothing Then
            Return
        End If

        ' Access制約及びSecure制約状況を取得する
        Dim IsLocalFileManagementAdmin As Boolean = False
        Dim IsLocalFileManagement As Boolean = False
        Me.txtHostAddress.Text = m_EditInfo.GetValueAsString("HostAddress")
        txtModelName_No.Text = m_EditInfo.GetValueAsString("ModelName")
        txtSysName_No.Text = m_EditInfo.GetValueAsString("sysName")
        cmbGroupName.Text = m_EditInfo.GetValueAsString("GroupName")
        txtRegisterName.Text = m_EditInfo.GetValueAsString("RegistrationName")
        chkVisible.Checked = m_EditInfo.GetValueAsBoolean("Visible")
        chkSaveAdminPassword_Acs.Checked = m_EditInfo.GetValueAsBoolean("IsAdminPasswordSaved")
        txtAdminPassword.Text = m_EditInfo.GetValueAsString("AdministratorPassword")
        ' Both password boxes get the stored value, so an unchanged password passes the
        ' confirmation check.
        txtAdminPassword_Confirm.Text = m_EditInfo.GetValueAsString("AdministratorPassword")
        m_sysObjectID = m_EditInfo.GetValueAsString("sysObjectID")
        IsLocalFileManagementAdmin = m_EditInfo.GetValueAsBoolean("IsAccessLimitEnable")
        IsLocalFileManagement = m_EditInfo.GetValueAsBoolean("IsLocalFileManagement")
        ' Fetching system info is offered only when no model name is stored, for example for a
        ' record that has no SNMP data yet.
        If Me.txtModelName_No.Text Is Nothing OrElse String.Empty.Equals(Me.txtModelName_No.Text) Then
            Me.GetSystemInfoButton.Enabled = True
        Else
            Me.GetSystemInfoButton.Enabled = False
        End If

        If m_EditInfo.GetValueAsBoolean("IsLocalFileManagement") Then
            ' Only disabled here; nothing in this panel sets the button back to enabled.
            Me.btnChangeHostAddress.Enabled = False
        End If

        ' パスワードの画面設定を行う
        pnlAdminPassword.Enabled = chkSaveAdminPassword_Acs.Checked
        ' The password settings are locked when either the access-limit flag or the
        ' local-file-management flag is set.
        pnlAdminPasswordSetting.Enabled = Not (IsLocalFileManagementAdmin OrElse IsLocalFileManagement)
    End Sub

    ''' <summary>
    ''' パネル表示対象Beanの設定。
    ''' </summary>
    ''' <param name="target">表示をするBean。</param>
    ''' <remarks></remarks>
    Public Sub SetTargetData(ByVal target As Bean) Implements pluginInterface.IDeviceRegistPanel.SetTargetData
        m_EditInfo = target
        updateToGui()
    End Sub

    ''' <summary>
    ''' 編集内容をBeanにに設定
    ''' </summary>
    ''' <param name="target">設定対象のBean</param>
    ''' <param name="isClosing">Dialog Closing時の場合、true</param>
    ''' <returns>true:成功、false:失敗</returns>
    ''' <remarks>
    ''' DeviceListUpdateFormのOKボタンが押された時の動作はこのメソッドがfalseを返さない限り、編集画面を閉じる処理が行われる。
    ''' </remarks>
    Public Function UpdateTargetData(ByVal target As Bean, ByVal isClosing As Boolean) As Boolean Implements pluginInterface.IDeviceRegistPanel.UpdateTargetData

        ' The Nothing check comes before Trim; a name of only spaces trims to "" and is rejected.
        If Me.txtRegisterName.Text Is Nothing OrElse "".Equals(Me.txtRegisterName.Text.Trim) Then
            ' 登録名称未入力時はエラー
            MessageBox.Show(My.Resources.Resources.COMMON_INPUTERROR_REQUIRED, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Me.txtRegisterName.Focus()
            Me.m_ErrorControl = Me.txtRegisterName
            Return False
        End If

        ' A mismatch matters only when the password is to be saved.
        If chkSaveAdminPassword_Acs.Checked AndAlso _
           Not txtAdminPassword.Text.Equals(txtAdminPassword_Confirm.Text) Then
            ' パスワードチェック
            MessageBox.Show(My.Resources.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Me.txtAdminPassword.Focus()
            Me.m_ErrorControl = txtAdminPassword
            Return False
        End If

        ' パネル上のデータをコピー
        target.SetValue("HostAddress", txtHostAddress.Text)
        target.SetValue("RegistrationName", txtRegisterName.Text)
        target.SetValue("GroupName", cmbGroupName.Text)
        target.SetValue("Visible", chkVisible.Checked)
        target.SetValue("IsAdminPasswordSaved", chkSaveAdminPassword_Acs.Checked)
        If chkSaveAdminPassword_Acs.Checked Then
            target.SetValue("AdministratorPassword", txtAdminPassword.Text)
        Else
            ' Clearing the password when saving is off keeps no earlier password in the target.
            target.SetValue("AdministratorPassword", "")
        End If
        target.SetValue("ModelName", txtModelName_No.Text)
        target.SetValue("sysObjectID", m_sysObjectID)
        ' These address fields come from m_EditInfo. After a host change, they hold the values
        ' returned by the device query.
        target.SetValue("DnsHostName", m_EditInfo.GetValueAsString("DnsHostName"))
        target.SetValue("SmbHostName", m_EditInfo.GetValueAsString("SmbHostName"))
        target.SetValue("IPv4", m_EditInfo.GetValueAsString("IPv4"))
        target.SetValue("IPv6Global", m_EditInfo.GetValueAsString("IPv6Global"))
        target.SetValue("IPv6Local", m_EditInfo.GetValueAsString("IPv6Local"))
        ' The SNMP sub-record is stored through Copy rather than as the object held by m_EditInfo.
        target.SetValue("SNMP", m_EditInfo.GetValueAsBean("SNMP").Copy)
        Return True
    End Function

    Public Function GetErrorMessage() As String Implements pluginInterface.IDeviceRegistPanel.GetErrorMessage
        Return Me.m_ErrorMessage
    End Function

    Public Function GetErrorControl() As System.Windows.Forms.Control Implements pluginInterface.IDeviceRegistPanel.GetErrorControl
        Return Me.m_ErrorControl
    End Function
#End Region

#Region " private method implementation "

    Private Sub iniGroupCombobox()

        '-- 登録グループリストの取得
        m_RegistGroupList = MainModule.MyApp.RegistGroupList

        ' 直接編集も可能にする。
        Me.cmbGroupName.DropDownStyle = ComboBoxStyle.DropDown

        '-- グループ名の入れ込み
        Me.cmbGroupName.Items.Clear()

        Dim i As Integer
        Dim defaultIndex As Integer

        ' If several groups are flagged as default, the last one wins; if none are, defaultIndex
        ' stays 0 and the first group is selected.
        For i = 0 To m_RegistGroupList.Count - 1
            cmbGroupName.Items.Add(m_RegistGroupList.Item(i).GroupName)
            If m_RegistGroupList.Item(i).IsDefault Then
                defaultIndex = i
            End If
        Next

        '-- 初期位置
        cmbGroupName.SelectedIndex = defaultIndex

    End Sub

    ''' <summary>
    ''' Queries the address in the text box on the UI thread, so the Invoke runs updateHostAddress
    ''' directly; any query error is discarded with no message.
    ''' </summary>
    Private Sub GetSystemInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSystemInfoButton.Click
        ' SNMP情報取得処理クラス生成
        Dim configSetter As New CGetDeviceMibValue
        Dim device As CSNMPDevice = Nothing
        Dim ipAddress As String = txtHostAddress.Text

        Try
            device = configSetter.GetSnmpDevice(ipAddress, False)
            If (Me.Visible) Then
                Me.Invoke(New updateDeviceStatusDelegate(AddressOf updateHostAddress), New Object() {device})
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub updateHostAddress(ByVal device As CSNMPDevice)
        If (device Is Nothing) Then
            Return
        End If
        ' A non-empty SysOID counts as a real answer; the model name box then shows
        ' SysDescription, which also disables nothing until the next updateToGui.
        If (Not device.SysOID Is Nothing _
            AndAlso (Not String.Empty.Equals(device.SysOID))) Then
            txtModelName_No.Text = device.SysDescription
            m_sysObjectID = device.SysOID
            txtSysName_No.Text = device.SysName
        End If
    End Sub

    Private Sub btnChangeHostAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeHostAddress.Click
        Dim newHostSettingForm As FNewHostAddressSetting = New FNewHostAddressSetting
        newHostSettingForm.DeviceInfo = Me.m_EditInfo
        ' Cancel leaves all state untouched; any other result moves on to the device query.
        If (newHostSettingForm.ShowDialog(Me) = DialogResult.Cancel) Then
            Return
        End If
        m_NewAddress = newHostSettingForm.HostAddress
        m_SnmpSettingList = newHostSettingForm.GetSnmpSettingList()
        GetDeviceInfomation()
    End Sub

    ''' <summary>
    ''' The progress dialog is modal, and its start callback, getDeviceInfo, starts the worker.
    ''' TaskEnd from the completion path closes the dialog. A Cancel result requests worker
    ''' cancellation, and Finally disposes the form in every case.
    ''' </summary>
    Private Sub GetDeviceInfomation()
        Try
            Try
                BackgroundWorker1.WorkerSupportsCancellation = True

                progressForm = New FCommonProgress
                progressForm.SetInitializeProcessingTime(4)
                progressForm.SetStatusString(My.Resources.STATUS_PROCESSING_ACCESSTOMFP)
                progressForm.setStartProc(New FCommonProgress.EventDelegate(AddressOf getDeviceInfo))

                ' Pending window messages are processed before the modal progress dialog opens.
                Application.DoEvents()

                ' 進捗状況を表示して処理実行
                If (progressForm.ShowDialog(Me) = DialogResult.Cancel) Then
                    ' みたされなければキャンセルされた。
                    If (Not (BackgroundWorker1 Is Nothing)) Then
                        BackgroundWorker1.CancelAsync()
                    End If
                    Return
                End If
            Catch ex As Exception
                Return
            Finally
                If (Not (progressForm Is Nothing)) Then
                    progressForm.Dispose()
                End If
                progressForm = Nothing
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub getDeviceInfo()
        Try
            ' A run that is still busy makes the new request be dropped, not queued, and its
            ' progress is closed.
            If (Me.BackgroundWorker1.IsBusy) Then
                If (Not (progressForm Is Nothing)) Then
                    progressForm.TaskEnd()
                End If
                Return
            End If
            ' The address is passed as the argument so that DoWork reads it from e.Argument.
            Me.BackgroundWorker1.RunWorkerAsync(m_NewAddress)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It changes only a copy of m_EditInfo, so the displayed record stays
    ''' unchanged until showAppendForm accepts the result on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim configSetter As New CGetDeviceMibValueForUpdateHost
        Dim device As CSNMPDevice = Nothing
        Dim newAddress As String = System.Convert.ToString(e.Argument)
        Dim deviceBean As Bean = Me.m_EditInfo.Copy()

        configSetter.SnmpSettingList = Me.m_SnmpSettingList
        ' The worker and event args are passed so the query can take part in cancellation.
        device = configSetter.GetSnmpDevice(Me.BackgroundWorker1, e, newAddress)

        If (Me.BackgroundWorker1.CancellationPending) Then
            e.Cancel = True
            Return
        End If

        ' A device counts as reached only when it reports a MAC address, which showAppendForm
        ' later compares.
        If (Not (device Is Nothing) AndAlso (Not device.MacAddress Is Nothing)) Then
            'Copy to bean
            CSnmpDeviceConverter.UpdateBasicInfoForChangeHostAddress(device, deviceBean)
            'Copy from device to bean.
            CSnmpDeviceConverter.UpdateSnmpInfo(device, deviceBean)

            '新しいアドレスに設定を更新する。ret==falseの場合は更新失敗
            If Not (ComControl.CHostAddressCheck.UpdateHostAddress(deviceBean, newAddress)) Then

                If (Me.BackgroundWorker1.CancellationPending) Then
                    e.Cancel = True
                    Return
                End If

                Dim isRetryUpdated As Boolean = ComControl.CHostAddressCheck.UpdateHostAddress(deviceBean, newAddress)

                If (Me.BackgroundWorker1.CancellationPending) Then
                    e.Cancel = True
                    Return
                End If
                If Not isRetryUpdated Then
                    e.Result = Nothing
                    Return
                End If
            End If

            ' Success returns the updated copy, which now carries the new address and SNMP info.
            e.Result = deviceBean
        Else
            ' An unreachable device is not treated as cancelled, so showAppendForm reports a
            ' connection error.
            e.Cancel = False
            e.Result = Nothing
        End If
        ' A cancellation requested during conversion still marks the run as cancelled, so the
        ' result is not used.
        If (Me.BackgroundWorker1.CancellationPending) Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' After a user cancel the progress dialog has already closed, so nothing is shown.
        If (Me.BackgroundWorker1.CancellationPending) Then
            Return
        End If
        Dim isUserCancel As Boolean = (e.Cancelled)
        Dim device As Object
        If (isUserCancel OrElse Not (e.Error Is Nothing)) Then
            device = Nothing
        Else
            ' Reading e.Result on a cancelled or failed run throws, so it is read only when the run
            ' succeeded.
            device = e.Result
        End If
        ' 実行結果画面を表示する。
        Try
            ' Invoke で新規Formの表示を行わないと UIスレッドと処理スレッドの競合が発生する。
            Me.Invoke(New showAppendFormDelegate(AddressOf showAppendForm), New Object() {isUserCancel, device})
        Catch ex As Exception

        Finally
            ' Closes the progress dialog even if Invoke throws; progressForm may already be
            ' Nothing once GetDeviceInfomation has finished.
            If (Not (progressForm Is Nothing)) Then
                progressForm.TaskEnd()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke from RunWorkerCompleted.
    ''' </summary>
    Private Sub showAppendForm(ByVal isUserCancel As Boolean, ByVal target As Object)
        If (Not progressForm Is Nothing) Then
            Try
                ' 先行表示している進捗状況を表すダイアログをクローズする。
                progressForm.TaskEnd()
            Catch ex As Exception
            End Try
        End If

        If (isUserCancel) Then
            Return
        End If

        ' Nothing covers both an unreachable device and a host address update that failed twice.
        If (target Is Nothing) Then
            MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Return
        End If

        Dim newBean As Bean = DirectCast(target, Bean)

        Dim oldMacAddress As String = Me.m_EditInfo.GetValueAsString("MacAddress")
        Dim newMacAddress As String = newBean.GetValueAsString("MacAddress")

        ' The MAC comparison confirms the new address reaches the same device. A different MAC
        ' leaves m_EditInfo as it was, so UpdateTargetData keeps the old address data.
        If (Not (oldMacAddress.Equals(newMacAddress))) Then
            MessageBox.Show(My.Resources.STATUS_ERROR_NOTSAMEMFP, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Return
        End If
        ' updateToGui then shows the new HostAddress and model data, and later UpdateTargetData
        ' writes them to the target.
        Me.m_EditInfo = newBean
        updateToGui()
        MessageBox.Show(My.Resources.MESSAGE_UPDATEHOSTADDRESS_COMPLETED, _
                        Application.ProductName, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

#End Region

#Region " SaveAdminPassword Checkbox イベント処理 "

    Private Sub chkSaveAdminPassword_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveAdminPassword_Acs.CheckedChanged
        ' Applies the same rule as updateToGui, so the password fields can be edited only while
        ' saving is checked.
        pnlAdminPassword.Enabled = chkSaveAdminPassword_Acs.Checked
    End Sub

#End Region

End Class
End Namespace
