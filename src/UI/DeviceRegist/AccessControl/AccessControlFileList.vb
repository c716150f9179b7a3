' Builds, edits and saves an encrypted list of devices, each with a restriction flag for every
' access-limit target, and shows that list in a grid. m_AccessLimitDeviceList is the only source
' of rows. Each add, edit or removal changes that list, then calls updateList, which rebuilds the
' grid and clears m_IsSaved. Devices come from a file through SetAccessLimitFile, from
' MyApp.DeviceList, or from an SNMP query. The query runs on BackgroundWorker1 while a modal
' progress form is shown, and the result is then confirmed in AccessControlFileEdit. Each grid row
' keeps its device's "Key" in Tag, and edit and remove use that key to find the Bean again.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psa.v3.Library

Namespace UI.DeviceRegist.AccessControl
''' <summary>
''' SetAccessLimitFile only replaces m_AccessLimitDeviceList and does not touch the grid, so a
''' loaded file appears only because Load runs later and calls updateList.
''' </summary>
Public Class AccessControlFileList

    ''' <summary>
    ''' 件数カウント用のラベル文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL

    ''' <summary>
    ''' 入力されたアドレス
    ''' </summary>
    Private m_InputAddress As String

    ''' <summary>
    ''' 新規取得対象のデバイス情報
    ''' </summary>
    Private m_NewDeviceInfo As Bean

    ''' <summary>
    ''' 進捗表示のフォームオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private progressForm As FCommonProgress

    ''' <summary>
    ''' 取得対象の情報のBeanリスト
    ''' </summary>
    Private m_DeviceList As New List(Of Bean)

    ''' <summary>
    ''' 取得対象の情報の辞書
    ''' </summary>
    Private m_DeviceListHash As New Hashtable()

    ''' <summary>
    ''' 制限対象機器リスト
    ''' </summary>
    Private m_AccessLimitDeviceList As New List(Of Bean)
    ''' <summary>
    ''' 制限対象の外部プラグイン
    ''' </summary>
    Private m_AccessLimitTargetList As List(Of CAccessLimitTarget)

    ''' <summary>
    ''' 保存済フラグ
    ''' </summary>
    Private m_IsSaved As Boolean = False


    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub


    Private Sub AccessControlFileList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the targets must be set before initHeader and updateList, because
        ' both loop over m_AccessLimitTargetList. initHeader must also run before updateList,
        ' because each row supplies one value per column that initHeader creates.
        UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        ' Mono closes a modal form as soon as a button sets its DialogResult, before No can keep it.
        btnClose_Acs.DialogResult = DialogResult.None

        'ラベルのWordWrap設定と縦位置調整
        UIUtility.CCommonUI.InitLabel(New control() {lblTopDiscription_Acs})

        m_AccessLimitTargetList = MyApp.AccessLimitTargetList
        initHeader()
        updateList()
        updateButtonEnable()
        updateCount()
    End Sub

    ''' <summary>
    ''' ファイルを読み込み
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <returns></returns>
    Public Function SetAccessLimitFile(ByVal fileName As String) As DialogResult
        Dim limitPassword As String = ""
        Dim editPassword As String = ""
        ' Only Cancel stops the load here. If the password dialog throws, it returns No and the
        ' load goes on with both passwords still empty.
        If Me.getDecryptPassword(limitPassword, editPassword) = Windows.Forms.DialogResult.Cancel Then
            Return Windows.Forms.DialogResult.Cancel
        End If

        Dim csvConnector = New CDeviceListManager(MyApp.AppContext, MyApp.ManifestList)
        ' limitPassword is the key for reading the file. A Nothing result is reported to the
        ' caller as No.
        m_AccessLimitDeviceList = csvConnector.LoadFromWithCrypto(fileName, limitPassword)
        If m_AccessLimitDeviceList Is Nothing Then
            Return Windows.Forms.DialogResult.No
        Else
            ' Every loaded device must carry the edit password in "AccessLimitPassword", and the
            ' first mismatch returns No. An empty list passes this check and returns OK. On a
            ' mismatch m_AccessLimitDeviceList already holds the loaded devices.
            For Each aDevice As Bean In m_AccessLimitDeviceList
                If editPassword.Equals(aDevice.GetValueAsString("AccessLimitPassword")) = False Then
                    Return Windows.Forms.DialogResult.No
                End If
            Next
        End If

        m_IsSaved = False
        Return Windows.Forms.DialogResult.OK
    End Function

    ''' <summary>
    ''' 件数表示を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateCount()
        ' COUNT_LABEL is the format string and the row count fills {0}. With 3 rows, {0} becomes
        ' 3.
        Me.lblCount.Text = String.Format(COUNT_LABEL, DeviceDataGridView.Rows.Count)
    End Sub

#Region "リスト表示"
    ''' <summary>
    ''' ヘッダを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initHeader()
        ' Column 0 holds the registration name. Each later column belongs to one target, in list
        ' order, and is named "pluginid.id". For example, pluginid "p" with id "x" gives a column
        ' named "p.x".
        DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)

        For Each aTarget As CAccessLimitTarget In m_AccessLimitTargetList
            DeviceDataGridView.Columns.Add(String.Format("{0}.{1}", aTarget.pluginid, aTarget.id), aTarget.label)
        Next

        ' The width can only be set here, after the column exists.
        DeviceDataGridView.Columns(0).Width = 160
    End Sub

    ''' <summary>
    ''' リストを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateList()
        ' A VB array bound is the highest index, so Count targets give Count+1 slots. Slot 0 holds
        ' the name and slots 1..Count hold one value per target. With 3 targets, values(3) has 4
        ' slots for the 4 columns. Each row writes every slot, so nothing carries over from the
        ' row before.
        Dim values(m_AccessLimitTargetList.Count) As Object
        ' Every change to the list redraws it here, so a change after a save asks again on close.
        m_IsSaved = False

        DeviceDataGridView.SuspendLayout()
        Me.DeviceDataGridView.Rows.Clear()

        For Each aBean As Bean In m_AccessLimitDeviceList
            Dim pKey As String = aBean.GetValueAsString("Key")
            values(0) = aBean.GetValue("RegistrationName")

            For i As Integer = 0 To m_AccessLimitTargetList.Count - 1
                ' IsTarget true means the device is restricted for that target, so the cell shows
                ' the "not allow" text. Otherwise it shows "allow".
                If Utility.DataConvert.CAccessLimitConverter.IsTarget(aBean, m_AccessLimitTargetList(i).GetKey()) Then
                    values(i + 1) = My.Resources.ACCESSLIMIT_NOTALLOW
                Else
                    values(i + 1) = My.Resources.ACCESSLIMIT_ALLOW
                End If
            Next

            Dim row As Integer = Me.DeviceDataGridView.Rows.Add(values)
            ' The Key in Tag lets edit and remove map a grid row back to its Bean, even after the
            ' grid is rebuilt.
            DeviceDataGridView.Rows(row).Tag = pKey
        Next
        Me.DeviceDataGridView.ResumeLayout()

        updateCount()
    End Sub

#End Region

#Region "新規追加"

    Private Sub btnNew_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew_AcsD.Click
        ' AppendDevice blocks until the progress form and any edit dialog have closed, so the
        ' count and buttons update after the list has changed.
        AppendDevice()
        updateCount()
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' 新規で入力し、機器を追加する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AppendDevice()
        Dim fHostAddress As New FHostAddressSetting()
        Try
            ' Any result other than Cancel goes on to the query with the address the user entered.
            Dim result As DialogResult = fHostAddress.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            m_InputAddress = fHostAddress.HostAddress

            'デバイス情報を新規取得する
            m_NewDeviceInfo = MyApp.GetNewDevice

            ' DoWork reads m_InputAddress and fills m_NewDeviceInfo on the worker thread, so both
            ' must be set before this call.
            Me.GetDeviceInfomation()

        Catch ex As Exception
        Finally
            fHostAddress.Dispose()
        End Try
    End Sub

#Region "デバイス情報取得"

    ''' <summary>
    ''' デバイス情報取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetDeviceInfomation()
        Try
            Try
                ' デバイスの情報取得処理実行
                ' プログレスバー表示処理
                Me.BackgroundWorker1.WorkerSupportsCancellation = True '取り消し可能
                progressForm = New FCommonProgress()
                progressForm.SetInitializeProcessingTime(4)
                progressForm.SetStatusString(My.Resources.STATUS_PROCESSING_ACCESSTOMFP)
                ' getDeviceInfo, which starts the worker, is handed to the progress form rather
                ' than called here.
                progressForm.setStartProc(AddressOf getDeviceInfo)
                Application.DoEvents()
                ' CancelAsync only sets CancellationPending. DoWork checks that flag between
                ' network steps, so a query that is already running finishes before the worker
                ' stops.
                If progressForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                    'キャンセルでプログレス画面が閉じられた
                    If BackgroundWorker1 IsNot Nothing Then
                        BackgroundWorker1.CancelAsync()
                    End If
                End If
            Catch ex As Exception
            Finally
                If progressForm IsNot Nothing Then
                    progressForm.Dispose()
                End If
                ' RunWorkerCompleted and showAppendForm test progressForm for Nothing, so clearing
                ' it here keeps them from touching a disposed form.
                progressForm = Nothing
            End Try
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This runs through the progress form, so the worker starts while that form is being shown.
    ''' </summary>
    Private Sub getDeviceInfo()
        ' デバイスの情報取得処理実行
        Me.BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Sdk2Device を取得するために実行される処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'デバイス情報取得処理を実行
        Dim vGetDeviceMibValue As New Sdk2Snmp.CGetDeviceMibValue2()

        ' デバイス取得に使用する変数
        Dim vTmpSdk2Device As Sdk2Snmp.Setting.CSNMPDevice = Nothing

        ' デバイス情報を取得する
        vTmpSdk2Device = vGetDeviceMibValue.GetSnmpDevice(m_InputAddress, False)

        ' A cancel requested during the SNMP query drops its result. Each later network step is
        ' followed by the same check.
        If Me.BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

        ' A device counts as reached only if the query returns an object with a MacAddress.
        ' Anything else produces a Nothing result, which showAppendForm reports as a connection
        ' error.
        If vTmpSdk2Device IsNot Nothing AndAlso vTmpSdk2Device.MacAddress IsNot Nothing Then
            ' SnmpToBean writes into the Bean from MyApp.GetNewDevice. The names read next come
            ' from what it filled in.
            Utility.DataConvert.CSnmpDeviceConverter.SnmpToBean(vTmpSdk2Device, m_NewDeviceInfo)

            Dim vDnsHostName As String
            Dim vIPv4Address As String = m_NewDeviceInfo.GetValueAsString("IPv4")
            Dim vSmbHostName As String = m_NewDeviceInfo.GetValueAsString("SmbHostName")
            vDnsHostName = m_NewDeviceInfo.GetValueAsString("DnsHostName")

            ' 対象デバイスにて使用可能なアドレスを取得する
            If Utility.ComControl.CHostAddressCheck.UpdateHostAddress(m_NewDeviceInfo, vDnsHostName) = False Then
                ' Reaching this point means the DNS host name could not be used as the address, so
                ' the SMB host name is tried next. The result of that second try is not checked.
                If Me.BackgroundWorker1.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                Utility.ComControl.CHostAddressCheck.UpdateHostAddress(m_NewDeviceInfo, vSmbHostName)

                If Me.BackgroundWorker1.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' This runs after the host address has been settled.
            Utility.ComControl.CGetOpenApiVersion.GetOpenApiVersion(m_NewDeviceInfo)

            If Me.BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            ' 登録名の更新
            Utility.DataConvert.CSnmpDeviceConverter.UpdateRegistrationName(m_NewDeviceInfo)

            ' The same Bean that AppendDevice stored is the result, so showAppendForm receives
            ' m_NewDeviceInfo itself.
            e.Result = m_NewDeviceInfo
        Else
            e.Result = Nothing
        End If

        ' A cancel that arrives after the result was set still marks the work cancelled, so
        ' RunWorkerCompleted ignores the result.
        If Me.BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' デバイス情報取得処理が終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' After a user cancel, the progress form has already closed and is being disposed, so this
        ' returns without calling TaskEnd or showing anything.
        If Me.BackgroundWorker1.CancellationPending Then
            Exit Sub
        End If

        If e.Cancelled Then
            Exit Sub
        End If
        Try
            ' Invoke runs showAppendForm on the form's thread and waits for it. The edit dialog it
            ' may open therefore finishes before the Finally block calls TaskEnd.
            Me.Invoke(New showAppendFormDelegate(AddressOf showAppendForm), e.Result)
        Catch ex As Exception
        Finally
            'プログレス画面を閉じる
            If progressForm IsNot Nothing Then
                progressForm.TaskEnd()
            End If
        End Try
    End Sub

    Private Delegate Sub showAppendFormDelegate(ByVal target As Object)

    ''' <summary>
    ''' デバイス情報編集フォームを表示する
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Private Sub showAppendForm(ByVal target As Object)
        ' The progress form is ended first, so the warning or edit dialog below is not shown
        ' behind it. The TaskEnd in RunWorkerCompleted then runs a second time.
        If progressForm IsNot Nothing Then
            Try
                progressForm.TaskEnd()
            Catch ex As Exception
            End Try
        End If

        ' Nothing comes from DoWork when no device or MAC address was found.
        If target Is Nothing Then
            'アクセスできなかった
            MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim aBean As Bean = DirectCast(target, Bean)

        'すでに同じ機器があるかを調べる
        If CDeviceUtility.IsDuplicate(aBean, Me.m_AccessLimitDeviceList) = True Then
            ' Duplicates are checked against the current access-limit list, so the same device
            ' cannot be added twice.
            MessageBox.Show(My.Resources.STATUS_ERROR_ALREADYREGISTEREDMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        Dim vDoEdit As AccessControlFileEdit = Nothing
        Try
            vDoEdit = New AccessControlFileEdit()

            ' The edit form gets a copy, so a Cancel leaves aBean unchanged. On OK, the edited
            ' TargetData is what gets stored.
            vDoEdit.TargetData = aBean.Copy()
            vDoEdit.StartPosition = FormStartPosition.Manual
            ' The dialog opens 15 pixels right of and below this form's top-left corner, as
            ' SelectDevice does.
            vDoEdit.Location = New Point(Left + 15, Top + 15)
            Dim result As DialogResult = vDoEdit.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                aBean = vDoEdit.TargetData

                Me.m_DeviceListHash(aBean.GetValueAsString("Key")) = vDoEdit.TargetData
                ' The device is only added after the user confirms with OK. updateList then
                ' redraws the grid and clears m_IsSaved.
                Me.m_AccessLimitDeviceList.Add(aBean)

                Me.updateList()
            End If
        Catch ex As Exception
        Finally
            If vDoEdit IsNot Nothing Then
                vDoEdit.Dispose()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' デバイス情報をデバイスリストに追加する
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Private Function AddToDeviceList(ByVal target As Bean) As Integer
        ' Fills four cells with name, group, model and host address, tags the row with the Key,
        ' records the Bean in m_DeviceListHash under that key, and returns the new row index.
        Dim values(3) As Object
        values(0) = target.GetValue("RegistrationName")
        values(1) = target.GetValue("GroupName")
        values(2) = target.GetValue("ModelName")
        values(3) = target.GetValue("HostAddress")

        Dim rnum As Integer = Me.DeviceDataGridView.Rows.Add(values)
        DeviceDataGridView.Rows(rnum).Tag = target.GetValueAsString("Key")
        Me.m_DeviceListHash(target.GetValueAsString("Key")) = target
        Return rnum
    End Function

#End Region

#Region "名前を付けて保存"
    ''' <summary>
    ''' 名前を付けて保存
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSaveAs_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs_AcsD.Click
        ' An empty path means no file was chosen, so nothing is saved.
        Dim filepath As String = CMessage.GetAccessLimitFileNameForSave()
        If "".Equals(filepath) Then
            Return
        End If

        Dim limitpassword As String = ""
        Dim editpassword As String = ""
        ' Saving needs both passwords: limitpassword encrypts the file, and editpassword is
        ' written into each device.
        If getPassword(limitpassword, editpassword) = False Then
            Return
        End If

        ' デバイスリストの保存
        Dim dlist As New List(Of Bean)
        ' The flags and the edit password are set on the live Beans, not only on the copies.
        ' Later, SetAccessLimitFile compares each device's "AccessLimitPassword" with the edit
        ' password the user enters.
        For Each aBean As Bean In m_AccessLimitDeviceList
            aBean.SetValue("IsAccessLimitEnable", True)
            aBean.SetValue("AccessLimitPassword", editpassword)
            dlist.Add(aBean.Copy)
        Next

        Dim listmanager As New CDeviceListManager(MyApp.AppContext, MyApp.ManifestList)
        listmanager.DeviceList = dlist
        listmanager.SaveAsWithCrypto(filepath, limitpassword)
        ' After a save, Close lets the form go without asking, until the next updateList clears
        ' this flag.
        m_IsSaved = True
        MessageBox.Show(My.Resources.MESSAGE_SAVEACCESSLIMITFILE, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' パスワードを取得する
    ''' </summary>
    ''' <param name="limitpassword"></param>
    ''' <param name="editpassword"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getPassword(ByRef limitpassword As String, ByRef editpassword As String) As Boolean
        ' Any exception from the dialog is treated like Cancel and returns False. The ByRef
        ' passwords are then left unchanged.
        Dim dg As FInputCryptoKeyWithConfirm = New FInputCryptoKeyWithConfirm()
        Try
            If dg.ShowDialog(Me) = DialogResult.Cancel Then
                Return False
            End If

            limitpassword = dg.LimitPassword
            editpassword = dg.EditPassword
            Return True
        Catch ex As Exception
            Return False
        Finally
            dg.Dispose()
            dg = Nothing
        End Try
    End Function

    Private Function getDecryptPassword(ByRef limitpassword As String, ByRef editpassword As String) As DialogResult
        ' Returns Cancel, OK, or No if the dialog throws. This dialog is shown without an owner
        ' form.
        Dim dg As FInputCryptoKeyAndEditPassword = New FInputCryptoKeyAndEditPassword()
        Try
            If dg.ShowDialog() = DialogResult.Cancel Then
                Return DialogResult.Cancel
            End If

            limitpassword = dg.LimitPassword
            editpassword = dg.EditPassword
            Return DialogResult.OK
        Catch ex As Exception
            Return DialogResult.No
        Finally
            dg.Dispose()
            dg = Nothing
        End Try
    End Function

#End Region

#Region "機器追加(登録済み機器から)"
    ''' <summary>
    ''' 機器追加(登録済み機器から)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnImport_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport_AcsD.Click
        selectFromRegisteredDevice()
        updateCount()
        updateButtonEnable()
    End Sub

    Private Sub selectFromRegisteredDevice()
        Dim dlg As New SelectDevice
        dlg.StartPosition = FormStartPosition.Manual
        dlg.Location = New System.Drawing.Point(Left + 15, Top + 15)
        ' The keys already in the list go to the picker as the old selection. The keys it returns
        ' in NewSelectedDeviceList decide what is added.
        dlg.OldSelectedDeviceList = New Specialized.StringCollection()
        For Each aBean As Bean In m_AccessLimitDeviceList
            dlg.OldSelectedDeviceList.Add(aBean.GetValueAsString("Key"))
        Next

        'デバイス情報を登録者情報に付随するデバイス選択
        '画面より取得する。
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        '選択されたデバイス情報を取得
        Dim DeviceList As Specialized.StringCollection = dlg.NewSelectedDeviceList

        'アクセス制限機器
        Dim fAccess As New FEditAccessLimit
        Dim targetList As New List(Of Bean)

        Dim allDeviceListBean As Bean
        Dim DeviceListBean As Bean
        Dim strKey As String

        'すべてのデバイスから、選択した機器のみを取り出す
        Dim allDeviceList As List(Of Bean) = MyApp.DeviceList
        For Each allDeviceListBean In allDeviceList
            strKey = allDeviceListBean.GetValueAsString("Key")
            If DeviceList.Contains(strKey) Then
                ' Copies are collected so that FEditAccessLimit does not change the Beans in
                ' MyApp.DeviceList. A Cancel at 537 drops the copies.
                targetList.Add(allDeviceListBean.Copy)
            End If
        Next

        'ダイアログを開く
        fAccess.TargetDeviceList = targetList
        If fAccess.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        'アクセス制限リストに追加
        For Each DeviceListBean In targetList
            strKey = DeviceListBean.GetValueAsString("Key")
            ' targetList holds only keys that passed the same Contains test at 530, so each edited
            ' copy is added.
            If DeviceList.Contains(strKey) Then
                m_AccessLimitDeviceList.Add(DeviceListBean)
            End If
        Next

        updateList()
        updateButtonEnable()

    End Sub
#End Region

    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
        '編集
        Dim fAccess As New FEditAccessLimit

        'リストの、選択された行を得る
        Dim targetList As New List(Of Bean)

        '行が選択されたかを記録するためのList
        Dim selected As New List(Of Boolean)
        ' The selection is recorded by row index before updateList clears the rows. Rows are
        ' rebuilt in list order, so the same indexes point to the same devices afterwards.
        For Each row As DataGridViewRow In Me.DeviceDataGridView.Rows
            If row.Selected Then
                selected.Add(True)
            Else
                selected.Add(False)
            End If
        Next

        Dim DeviceList As New Specialized.StringCollection()
        For Each DataGridViewRows As DataGridViewRow In DeviceDataGridView.SelectedRows
            DeviceList.Add(Convert.ToString(DataGridViewRows.Tag))
        Next

        '機器キー
        Dim strKey As String
        'すべてのデバイスから、選択した機器のみを取り出す
        Dim allDeviceList As List(Of Bean) = m_AccessLimitDeviceList

        For Each allDeviceListBean As Bean In allDeviceList
            strKey = allDeviceListBean.GetValueAsString("Key")
            If DeviceList.Contains(strKey) Then
                ' Unlike the import path, these are the live Beans, not copies, so
                ' FEditAccessLimit edits the list entries directly.
                targetList.Add(allDeviceListBean)
            End If
        Next

        'ダイアログを開く
        fAccess.TargetDeviceList = targetList
        If fAccess.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        updateList()
        updateButtonEnable()

        '選択された行を再度選択状態にする
        For i As Integer = 0 To selected.Count - 1
            ' For example, if rows 1 and 3 were selected, they are selected again after the
            ' redraw. Indexes past the rebuilt row count are skipped.
            If i >= 0 AndAlso i <= Me.DeviceDataGridView.Rows.Count - 1 Then
                Me.DeviceDataGridView.Rows(i).Selected = selected.Item(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Edit and remove need at least one selected row, and save needs at least one row. The grid's
    ''' KeyUp and MouseUp call this because selection can change there.
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim edit As Boolean = True
        Dim save As Boolean = True
        Dim remove As Boolean = True

        If DeviceDataGridView.SelectedRows.Count = 0 Then
            edit = False
            remove = False
        End If

        If DeviceDataGridView.RowCount = 0 Then
            save = False
        End If

        btnEdit_AcsD.Enabled = edit
        btnSaveAs_AcsD.Enabled = save
        btnRemove_Acs.Enabled = remove
    End Sub

    Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
        ' A disabled save button means the grid had no rows at the last button update. In that
        ' case, or after a save, the form closes without a prompt.
        If btnSaveAs_AcsD.Enabled = False OrElse m_IsSaved Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Return
        End If

        'ファイルを閉じる
        Dim ret As DialogResult = MessageBox.Show(My.Resources.MESSAGE_CONFIRM_CLOSEWITHOUTSAVE, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret = Windows.Forms.DialogResult.No Then
            ' Load clears btnClose_Acs's DialogResult, so None here keeps the form open.
            Me.DialogResult = DialogResult.None
            Return
        Else
            ' Yes discards unsaved changes and closes with OK.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub AccessControlFileList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' If no file filled the list before the form was first shown, the picker for registered
        ' devices opens at once.
        If m_AccessLimitDeviceList.Count = 0 Then
            selectFromRegisteredDevice()
        End If
    End Sub

    Private Sub btnRemove_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Acs.Click
        If DeviceDataGridView.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        ' SelectedRows(0) exists because of the count check above. Its index is -1 only for a row
        ' not yet in the grid.
        Dim selIndex As Integer = DeviceDataGridView.SelectedRows(0).Index
        If selIndex < 0 Then
            Exit Sub
        End If

        If MessageBox.Show(My.Resources.MESSAGE_CONFIRM_DELETESELECTEDDATA, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If

        ' Each selected row is removed by its Tag key. updateList then redraws once, after all
        ' removals.
        For Each DataGridViewRows As DataGridViewRow In DeviceDataGridView.SelectedRows
            Dim pKey As String = Convert.ToString(DataGridViewRows.Tag)
            deleteFromList(pKey)
        Next

        updateList()
        updateCount()
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' 機器リストから機器情報を削除する
    ''' </summary>
    ''' <param name="key">機器キー</param>
    ''' <remarks></remarks>
    Private Sub deleteFromList(ByVal key As String)
        ' Return right after Remove ends the For Each before it moves on through the changed list.
        ' Only the first device with a matching key is removed.
        For Each aBean As Bean In m_AccessLimitDeviceList
            If key.Equals(aBean.GetValueAsString("Key")) Then
                m_AccessLimitDeviceList.Remove(aBean)
                Return
            End If
        Next
    End Sub

    Private Sub DeviceDataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DeviceDataGridView.CellDoubleClick
        ' A RowIndex of -1 is the column header, so double-clicking a header does nothing.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' Opening the editor by double-click follows the same selection rule as the edit button.
        If btnEdit_AcsD.Enabled Then
            btnEdit_AcsD.PerformClick()
        End If
    End Sub
    Private Sub DeviceDataGridView_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DeviceDataGridView.KeyUp
        updateButtonEnable()
    End Sub
    Private Sub DeviceDataGridView_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DeviceDataGridView.MouseUp
        updateButtonEnable()
    End Sub
End Class
End Namespace
