' Wraps one plugin action so the main MDI window can start it, track it and stop it. InitAction
' writes the plugin, extension and action IDs and a fresh job ID into the context and access beans
' before passing them to the action's Init. ExecuteAction shows a built-in action as an MDI child,
' then runs it; on failure it reports the action's error and quits it. Events that the action
' raises on other threads (access, edit lock, device info change, exit) are moved onto the main
' form's thread, turned into log, lock or device-list updates, and raised again as this class's
' own events. DisposePlugin and the exit handler release the action, and release the plugin too
' unless it is shared as a singleton.
Imports DRADEVIO.bt.psda.Core.PluginAppInterface
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent

Namespace plugin

	''' <summary>
	''' プラグイン機能を実行するためのIFクラス
	''' </summary>
	Public Class CPluginOperator


		''' <summary>
		''' When True the plugin instance is shared, so DisposePlugin and callExit release only the
		''' action and leave m_Plugin undisposed.
		''' </summary>
		Private m_IsSingleton As Boolean

		Private m_Plugin As PluginAppInterface.pluginInterface.IPlugin

		''' <summary>
		''' The action this operator drives; the constructor subscribes to its events, and
		''' DisposePlugin sets it to Nothing.
		''' </summary>
		Private m_Action As PluginAppInterface.pluginInterface.IAction

		''' <summary>
		''' Copied into both beans in InitAction and compared with Equals in IsSameDeviceSameAction,
		''' so it must be set before that comparison is made.
		''' </summary>
		Private m_Pluginid As String

		''' <summary>
		''' プラグインID
		''' </summary>
		Public Property PluginID() As String
			Get
				Return m_Pluginid
			End Get
			Set(ByVal value As String)
				m_Pluginid = value
			End Set
		End Property

		Private m_ExtensionID As String
		''' <summary>
		''' エクステンションID
		''' </summary>
		Public Property ExtensionID() As String
			Get
				Return m_ExtensionID
			End Get
			Set(ByVal value As String)
				m_ExtensionID = value
			End Set
		End Property

		Private m_ActionID As String
		''' <summary>
		''' アクションID
		''' </summary>
		Public Property ActionID() As String
			Get
				Return m_ActionID
			End Get
			Set(ByVal value As String)
				m_ActionID = value
			End Set
		End Property


		''' <summary>
		''' 外部プラグインの場合はTrue
		''' </summary>
		Private m_IsExternal As Boolean

		''' <summary>
		''' Together with IsBasicFunction, decides in ExecuteAction whether the action is hosted as
		''' an MDI child form.
		''' </summary>
		Public Property IsExternal() As Boolean
			Get
				Return m_IsExternal
			End Get
			Set(ByVal value As Boolean)
				m_IsExternal = value
			End Set
		End Property

		''' <summary>
		''' 基本機能かを設定する
		''' </summary>
		Private m_IsBasicFunction As Boolean
		Public Property IsBasicFunction() As Boolean
			Get
				Return m_IsBasicFunction
			End Get
			Set(ByVal value As Boolean)
				m_IsBasicFunction = value
			End Set
		End Property


		''' <summary>
		''' 基本機能のウインドウ
		''' </summary>
		''' <remarks></remarks>
		Private m_MdiWindow As System.Windows.Forms.Form

		''' <summary>
		''' コンストラクタ
		''' </summary>
		Public Sub New(ByVal mainform As UI.MDIMain.MDIMainForm, ByVal _Plugin As PluginAppInterface.pluginInterface.IPlugin, _
					   ByVal _Action As PluginAppInterface.pluginInterface.IAction, ByVal _IsSingleton As Boolean)

			m_Plugin = _Plugin
			m_Action = _Action
			m_IsSingleton = _IsSingleton
			' The main form is stored before the handlers are attached because every handler uses
			' it to marshal onto the UI thread.
			m_MainForm = mainform

			AddHandler m_Action.OnAccess, AddressOf OnAccess
			AddHandler m_Action.OnExit, AddressOf OnExit
			AddHandler m_Action.OnDeviceInfoEditLock, AddressOf OnDeviceInfoEditLock
			AddHandler m_Action.OnDeviceInfoChanged, AddressOf OnDeviceInfoChanged
		End Sub


		''' <summary>
		''' Lock bean taken from the main form on a lock request and reused for the matching unlock;
		''' it stays Nothing until the first lock, and an unlock before then reports failure.
		''' </summary>
		Private m_LockObject As DataContainer.BeanDefine.Bean

		''' <summary>
		''' Job ID generated in InitAction; it is also written into device lock beans so a lock
		''' carries this operation's job.
		''' </summary>
		Private m_JobID As String

		''' <summary>
		''' プラグインの初期化
		''' </summary>
		Public Function InitAction(ByVal oAppContext As DataContainer.BeanDefine.Bean, ByVal oAccessInfoBean As DataContainer.BeanDefine.Bean) As Boolean
			' Each InitAction call takes a new job ID, so initialising again gives the operation a
			' new job.
			m_JobID = AppUtility.CJobUtility.GetJobID()

			' Both beans receive the same three IDs, so the action and the access log record name
			' the same plugin, extension and action.
			oAppContext.SetValue("pluginid", Me.m_Pluginid)
			oAppContext.SetValue("extensionid", Me.m_ExtensionID)
			oAppContext.SetValue("actionid", Me.m_ActionID)

			oAccessInfoBean.SetValue("pluginid", Me.m_Pluginid)
			oAccessInfoBean.SetValue("extensionid", Me.m_ExtensionID)
			oAccessInfoBean.SetValue("actionid", Me.m_ActionID)
			oAccessInfoBean.SetValue("IsRunning", True)


			oAccessInfoBean.SetValue("LoginUsername", MyApp.AppContext.GetValueAsString("LoginUserName"))
			oAccessInfoBean.SetValue("SmbHostName", MyApp.AppContext.GetValueAsString("SmbHostName"))

			oAccessInfoBean.SetValue("JobID", Me.m_JobID)
			oAccessInfoBean.SetValue("Number", Me.m_JobID)
			'アクセスログのNumberフィールドはすべて同じJOBIDを設定
			'ログ集計の時に、JOBの件数の集計はJOBID件数で行う
			'アクセス件数、デバイスアクセス件数の集計の場合は
			'アクセスログはJOBID毎、デバイスアクセスログはJOBID＋Key毎に集計し、
			'アクセスログはJOB＋IsStart=1の件数で行えば件数集計できる
			'アクセスログはKey=’’で条件検索できる　（Key=’’で検索とKey<>’’で入手されるAccessLogの件数の統計は同じになる）



			Return Me.m_Action.Init(oAppContext, oAccessInfoBean)

		End Function

		''' <summary>
		''' プラグインの機能を実行する
		''' </summary>
		''' <param name="parent"></param>
		''' <returns>True:成功  False:失敗</returns>
		''' <remarks></remarks>
		Public Function ExecuteAction(ByVal parent As System.Windows.Forms.Form) As Boolean
			Dim oTypeOfIcon As System.Windows.Forms.MessageBoxIcon

			' Only built-in, non-external actions are hosted as MDI children, and then the action
			' object itself must be a Form, or the CType cast throws InvalidCastException.
			If m_IsBasicFunction AndAlso Not m_IsExternal Then
				m_MdiWindow = CType(m_Action, System.Windows.Forms.Form)
				m_MdiWindow.MdiParent = parent

				' On close, ClientFormClosed disposes the form and removes it from the shared
				' running-form table.
				AddHandler m_MdiWindow.FormClosed, AddressOf Me.ClientFormClosed
				m_MdiWindow.Show()
				' A child that opens maximized gets location 5,5 and the parent's client size
				' minus 20 each way, then goes to Normal and back to Maximized; a 1000x700 client
				' area gives 980x680.
				If (m_MdiWindow.WindowState = FormWindowState.Maximized) Then
					m_MdiWindow.Location = New System.Drawing.Point(5, 5)
					m_MdiWindow.Size = New System.Drawing.Size(parent.ClientSize.Width - 20, parent.ClientSize.Height - 20)
					m_MdiWindow.WindowState = FormWindowState.Normal
					m_MdiWindow.WindowState = FormWindowState.Maximized
				End If
			End If

			' On failure, any MDI child already shown is closed, the plugin's last error is shown
			' if non-empty, the action is told to quit, and the caller gets False.
			If (Not m_Action.Execute(parent)) Then

				' m_MdiWindow is only set for hosted built-in actions; for other actions it stays
				' Nothing and nothing is closed.
				If (Not m_MdiWindow Is Nothing) Then
					m_MdiWindow.Close()
				End If

				' プラグインがエラーメッセージを設定している場合
				If (Not "".Equals(m_Action.GetLastErrorMessage)) Then

					'Message Logは不要　Plugin側で必要なら出力する。

					Select Case m_Action.GetLastErrorLevel
						Case "W"
							oTypeOfIcon = Windows.Forms.MessageBoxIcon.Warning
						Case "E"
							oTypeOfIcon = Windows.Forms.MessageBoxIcon.Error
						Case "I"
							oTypeOfIcon = Windows.Forms.MessageBoxIcon.Information
						Case Else
							oTypeOfIcon = Windows.Forms.MessageBoxIcon.Information
					End Select

					' The message box is suppressed while a splash screen object exists.
					If MyApp.SplashScreen Is Nothing Then
						Windows.Forms.MessageBox.Show(m_Action.GetLastErrorMessage, Application.ProductName, Windows.Forms.MessageBoxButtons.OK, oTypeOfIcon)
					End If

				End If

				' DoQuit runs whether or not an error message was shown.
				m_Action.DoQuit()
				Return False
			End If

			Return True
		End Function

		Private m_MainForm As UI.MDIMain.MDIMainForm

		Private Delegate Sub changeAppContextDelegate(ByVal AppContext As DataContainer.BeanDefine.Bean)

		''' <summary>
		''' アプリケーション情報を shallow copy で受け取る
		''' </summary>
		''' <param name="AppContext"></param>
		''' <remarks></remarks>
		Public Sub ChangeAppContext(ByVal AppContext As DataContainer.BeanDefine.Bean)
			' Invoke blocks until callChangeAppContext has run on the main form's thread, and runs
			' it directly when already on that thread.
			m_MainForm.Invoke(New changeAppContextDelegate(AddressOf Me.callChangeAppContext), New Object() {AppContext})
		End Sub
		Public Sub callChangeAppContext(ByVal AppContext As DataContainer.BeanDefine.Bean)
			m_Action.ChangeAppContext(AppContext)
		End Sub

		''' <summary>
		''' ターゲットのプリンタリストを返す(拡張されたプラグインのRunning状態の判断に使用する）
		''' </summary>
		Public Function GetTargetDeviceList() As System.Collections.Specialized.StringCollection
			' Returns Nothing once DisposePlugin has cleared the action, so callers must handle a
			' null list.
			If m_Action Is Nothing Then
				Return Nothing
			Else
				Return m_Action.TargetDeviceList
			End If
		End Function

		''' <summary>
		''' 同じプラグインID,エクステンションID, アクションID, デバイス（ステータス）キーの操作か? 
		''' </summary>
		''' <remarks></remarks>
		Public Function IsSameDeviceSameAction(ByVal pluginid As String, ByVal extensionid As String, ByVal actionid As String, _
											ByVal devicekey As String) As Boolean

			' All four checks must pass; the device check tests membership in the action's current
			' target list.
			If Not m_Pluginid.Equals(pluginid) Then Return False
			If Not m_ExtensionID.Equals(extensionid) Then Return False
			If Not m_ActionID.Equals(actionid) Then Return False
			If Not m_Action.TargetDeviceList.Contains(devicekey) Then Return False

			Return True

		End Function
		''' <summary>
		''' 同じプラグインID,エクステンションID, デバイス（ステータス）キーの操作か? 
		''' </summary>
		Public Function IsSameDeviceSameExtension(ByVal extensionid As String, ByVal devicekey As String) As Boolean

			If Not m_Pluginid.Equals(PluginID) Then Return False

			' A match needs the stored extension ID to equal extensionid and devicekey to be among
			' the action's target devices.
			If Not m_ExtensionID.Equals(extensionid) Then Return False

			If IsBasicFunction Then
				'基本機能の場合、プラグインIDとextensionIDのみで判断


			End If

			If Not m_Action.TargetDeviceList.Contains(devicekey) Then Return False

			Return True

		End Function

		''' <summary>
		''' MDI画面を閉じた時のイベントハンドラ
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub ClientFormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
			' The closed form is disposed first; the same object is also the action, so it is cast
			' to IAction to build its key.
			CType(sender, System.Windows.Forms.Form).Dispose()

			' 実行中操作一覧から自分を消す
			Dim Action As PluginAppInterface.pluginInterface.IAction
			Action = CType(sender, PluginAppInterface.pluginInterface.IAction)
			' The key has the form pluginid.extensionid.actionid.firstDevice, for example
			' p1.e2.a3.DEV01; Item(0) needs at least one target device.
			Dim sHashKey As String = String.Format("{0}.{1}.{2}.{3}", Action.PluginId, Action.ExtensionId, Action.ActionId, Action.TargetDeviceList.Item(0))
			' The removal is skipped when the key is absent.
			If m_RunningMdiFormHash.ContainsKey(sHashKey) Then
				m_RunningMdiFormHash.Remove(sHashKey)
			End If
		End Sub

		''' <summary>
		''' アプリケーション終了前に確認を行う
		''' とりあえず対応
		''' </summary>
		''' <remarks></remarks>
		Public Function ConfirmQuit() As Boolean
			' A missing action, or any exception from the plugin, counts as consent to quit.
			Try
				If m_Action Is Nothing Then Return True
				Return m_Action.ConfirmQuit()
			Catch ex As Exception
				Return True
			End Try
		End Function

		''' <summary>
		''' 操作をアクティベートする
		''' </summary>
		''' <remarks></remarks>
		Public Sub Activate()
			' Hosted MDI children are activated directly, and other actions are asked through
			' ChangeWindowState("Active"); exceptions are swallowed, so activation never fails for
			' the caller.
			Try
				If Not m_MdiWindow Is Nothing Then
					m_MdiWindow.Activate()
				Else
					If Not m_Action Is Nothing Then
						m_Action.ChangeWindowState("Active")
					End If
				End If
			Catch ex As Exception
				'NOP
			End Try
		End Sub

		''' <summary>
		''' プラグインを解放する
		''' </summary>
		''' <remarks></remarks>
		Public Sub DisposePlugin()
			' Set first so that an exit raised while DoQuit runs does not remove this operator
			' from MyApp.RunningOperationList.
			m_Disposing = True

			If Not m_Action Is Nothing Then
				' The action is quit, disposed and then dropped, so a second call skips this
				' block.
				m_Action.DoQuit()
				m_Action.Dispose()
				m_Action = Nothing
			End If

			' A singleton plugin is shared and so is not disposed here.
			If Not m_IsSingleton Then
				If Not m_Plugin Is Nothing Then
					m_Plugin.Dispose()
					m_Plugin = Nothing
				End If
			End If
		End Sub

		''' <summary>
		''' OnAccess イベントを受け取った場合の処理
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub OnAccess(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
			' Plugin events may arrive on worker threads; they are run synchronously on the main
			' form's thread through Invoke.
			If m_MainForm.InvokeRequired Then
				m_MainForm.Invoke(New OnAccessDelegate(AddressOf Me.callAccess), sender, e)
			Else
				callAccess(sender, e)
			End If
		End Sub
		Private Delegate Sub OnAccessDelegate(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
		Private Sub callAccess(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)

			Dim sJobID As String

			' An end event keeps whatever JobID its AccessInfo already holds; only start events
			' get a new job ID.
			If e.IsEnd Then

				'Plugin毎にJOBID設定タイミングがちがうので終了のJOB取得イベントの場合は値が空だと想定しPluginカーネルでJOBIDを設定する
				'カーネルでアクセスログ＋デバイスキーのJOBIDは設定する。

				'****************************************************
				'ログ集計の時に、JOBの件数の集計はJOBID件数で行う
				'アクセス件数、デバイスアクセス件数の集計の場合は
				'アクセスログはJOBID毎、デバイスアクセスログはJOBID＋Key毎に集計し、
				'アクセスログはJOB＋IsStart=1の件数で行えば件数集計できる
				'アクセスログはKey=’’で条件検索できる　（Key=’’で検索とKey<>’’で入手されるAccessLogの件数の統計は同じになる）

				'Plugin側から返さない場合、Pluginカーネルでは処理を終改時にデバイスアクセスログの処理は行われないことになるので、
				'処理を開始時のみ記録する設計をPluginカーネルで行うことに変更する。
				'プラグインではOnAccess.IsEnd=Trueタイミングにデバイス情報に変更がある場合はOnDeviceInfoChangeイベントをFireするようになっているっている
				'終了アクセスログの性格は「ProgramPath」と[Operation End]のキーワードで判断することができる
				'****************************************************

				'グループ統計情報の集計方法(LogDataManager) //Key全部=0 => Operator統計 (Key=0 && IsStart=1) => Access統計
				' 　Access統計を取るログは　Key=0 && IsStart=1
				'グループ統計情報の集計方法(LogDataManager) //Key全部=0 => Operator統計 (Key=0 && IsStart=0) => Access統計
				' 　Access統計を取るログは　Key=0 && IsStart=0 (終了アクセスログ)は不要だと思う

			Else
				sJobID = AppUtility.CJobUtility.GetJobID()
				e.AccessInfo.SetValue("JobID", sJobID)
			End If

			' A copy of the access info goes to the application log, with True for a start and
			' False for an end, before OnAccessEvent subscribers receive the original event.
			MyApp.OnAccess(e.AccessInfo.Copy, Not e.IsEnd)
			RaiseEvent OnAccessEvent(Me, e)

		End Sub

		''' <summary>
		''' OnDeviceInfoEditLock イベントを受け取った場合の処理
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub OnDeviceInfoEditLock(ByVal sender As Object, ByVal e As EditLockEventArgs)
			'トラブルシューティング追加対応（ デバイス情報を更新中にデバイスの状態が変わったタイミングでカバー画面を開く）
			If Not m_MainForm.OnMainFormClosing AndAlso m_MainForm.InvokeRequired Then
				m_MainForm.Invoke(New DeviceInfoEditLockDelegate(AddressOf Me.callDeviceInfoEditLock), sender, e)
			Else
				' Reached when already on the UI thread or while the main form is closing; in the
				' closing case the handler runs on the caller's thread.
				callDeviceInfoEditLock(sender, e)
			End If
		End Sub
		Private Delegate Sub DeviceInfoEditLockDelegate(ByVal sender As Object, ByVal e As EditLockEventArgs)
		Private Sub OnDeviceInfoChanged(ByVal sender As Object, ByVal e As DeviceInfoChangedEventArgs)
			If m_MainForm.InvokeRequired Then
				' Invoke waits, so a plugin raising this from another thread returns after
				' e.Result is set.
				m_MainForm.Invoke(New DeviceInfoChangedDelegate(AddressOf Me.callDeviceInfoChanged), sender, e)
			Else
				callDeviceInfoChanged(sender, e)
			End If
		End Sub
		Private Delegate Sub DeviceInfoChangedDelegate(ByVal sender As Object, ByVal e As DeviceInfoChangedEventArgs)

		Private Sub callDeviceInfoChanged(ByVal sender As Object, ByVal e As DeviceInfoChangedEventArgs)

			'----------------------------------
			' ここに更新処理が入る
			'----------------------------------
			If e.DeviceInfo Is Nothing Then
				' With no device info the plugin gets back a fresh seed bean and Result False;
				' because of the early Return, the list is not saved and no change event is
				' raised.
				e.DeviceInfo = MyApp.GetNewDeviceSeed
				e.Result = False
				Return
			ElseIf e.DeviceInfo.GetValueAsString("Key").Equals("0") Then
				' Key "0" marks a new device: it takes the key of a bean from MyApp.GetNewDevice,
				' local-file devices get the local-file host name, and then it is appended to the
				' device list.
				Dim oNewDevice As DataContainer.BeanDefine.Bean = MyApp.GetNewDevice
				e.DeviceInfo.SetValue("Key", oNewDevice.GetValueAsString("Key"))

				' クライアントの指定によっては更新はしない
				If e.DeviceInfo.GetValueAsBoolean("IsLocalFileManagement") Then
					e.DeviceInfo.SetValue("HostAddress", My.Resources.Resources.DEVICE_VALUENAME_LOCALFILE)
				End If

				MyApp.DeviceList.Add(e.DeviceInfo)
				e.Result = True
			Else
				' Otherwise the device with the same key is updated in place, but only for the
				' members named in ChangeItemList; if no key matches, nothing changes and Result
				' keeps its incoming value.
				Dim sKey As String = e.DeviceInfo.GetValueAsString("Key")
				For Each DeviceInfo As DataContainer.BeanDefine.Bean In MyApp.DeviceList
					If sKey.Equals(DeviceInfo.GetValueAsString("Key")) Then
						updateDeviceBean(e.DeviceInfo, DeviceInfo, e.ChangeItemList)
						e.Result = True
						Exit For

					End If
				Next
			End If
			' The list is saved and OnDeviceInfoChange is raised on both the add path and the
			' update path, even when no key matched.
			MyApp.SaveDeviceList()

			Dim args As New EventArgs
			RaiseEvent OnDeviceInfoChange(Me, args)
		End Sub

		''' <summary>
		''' ChangeItemList に指定されたメンバーの更新を行う
		''' ChangeItemList は配列構造を持っているので、
		''' １バイト目にCommonBeanのメンバー
		''' 2バイト目にDeviceBeanのメンバー名を指定することができる
		''' </summary>
		Private Sub updateDeviceBean(ByVal source As DataContainer.BeanDefine.Bean, ByVal target As DataContainer.BeanDefine.Bean, ByVal changeItemList As System.Collections.Specialized.StringCollection)

			' Each entry is either a top-level member name or a Parent.Child pair naming a member
			' of a nested bean; for example, Status.Code copies source Status.Code into target
			' Status.Code.
			For Each sMemberName As String In changeItemList
				If sMemberName.Contains(".") Then
					' . で分割して、１Byte目がDeviceBeanのメンバー名
					' ２Byte目がDeviceBeanのメンバーのメンバー名
					' と言う関係にする
					Dim sMemberArray() As String = sMemberName.Split(".")
					' Names with more than one dot are ignored.
					If sMemberArray.Length = 2 Then
						Dim sMemberName1 As String = sMemberArray(0)
						Dim sMemberName2 As String = sMemberArray(1)

						' Only members the target already has are copied, and unknown names are
						' skipped silently; the nested source bean is read without a null check,
						' so the source must carry it.
						If target.GetPropertyNames.Contains(sMemberName1) Then
							Dim oBean As DataContainer.BeanDefine.Bean = target.GetValueAsBean(sMemberName1)
							If oBean.GetPropertyNames.Contains(sMemberName2) Then

								oBean.SetValue(sMemberName2, source.GetValueAsBean(sMemberName1).GetValue(sMemberName2))
							End If
						End If
					End If
				Else

					If target.GetPropertyNames.Contains(sMemberName) Then
						target.SetValue(sMemberName, source.GetValue(sMemberName))
					End If
				End If
			Next

		End Sub


		''' <summary>
		''' Set by DisposePlugin; tells callExit that the owner is already tearing the operator
		''' down.
		''' </summary>
		Private m_Disposing As Boolean = False

		''' <summary>
		''' OnDeviceInfoEditLock イベントを受け取った場合の処理
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub callDeviceInfoEditLock(ByVal sender As Object, ByVal e As EditLockEventArgs)
			' A lock fills a bean from the main form with the device key, this operation's job ID
			' and the event's IDs; an unlock reuses that same bean with the event's key.
			If e.IsUnlock = False Then
				m_LockObject = m_MainForm.GetLockObject
				m_LockObject.SetValue("Key", e.Key)
				m_LockObject.SetValue("JobID", m_JobID)
				m_LockObject.SetValue("pluginid", e.PluginID)
				m_LockObject.SetValue("extensionid", e.ExtensionID)
				m_LockObject.SetValue("actionid", e.ActionID)
				e.Result = m_MainForm.LockDevice(m_LockObject)
			Else
				If m_LockObject Is Nothing Then
					e.Result = False
				Else
					m_LockObject.SetValue("Key", e.Key)
					e.Result = m_MainForm.UnlockDevice(m_LockObject)
				End If
			End If
		End Sub

		''' <summary>
		''' OnExit イベントを受け取った場合の処理
		''' </summary>
		Private Sub OnExit(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
			' While the main form is closing the exit is handled on the calling thread; otherwise
			' it is marshalled through Invoke.
			If m_MainForm.OnMainFormClosing Then
				callExit(sender, e)
			Else
				m_MainForm.Invoke(New OnExitDelegate(AddressOf Me.callExit), sender, e)
			End If
		End Sub
		Private Delegate Sub OnExitDelegate(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)
		Private Sub callExit(ByVal sender As Object, ByVal e As DeviceAccessEventArgs)

			Dim oAction As IAction = DirectCast(sender, IAction)
			' Skipped during DisposePlugin, when the owner is already removing this operator.
			If Not m_Disposing Then
				MyApp.RunningOperationList.Remove(Me)
			End If

			'メモリ解放
			'フォームではないか？
			If TypeOf oAction Is System.Windows.Forms.Form = False Then
				' Windows.Formでない場合は Dispose() で開放する。
				' Windows.Form の場合は、 Form_Closed の中で開放している
				oAction.Dispose()
			End If

			' Non-singleton plugins are released here as well, so both this path and DisposePlugin
			' check m_Plugin for Nothing first.
			If Not m_Plugin Is Nothing Then
				If m_IsSingleton = False Then
					'plugin側でシングルトンか否かの設定のタイミングによって動作が異なる可能性があるので。。。
					m_Plugin.Dispose()
					m_Plugin = Nothing

				End If
			End If

			' OnExitOperator is raised last, after the action and plugin have been released.
			RaiseEvent OnExitOperator(Me, e)

		End Sub

		''' <summary>
		''' Shared across all operators; entries are keyed as built in ClientFormClosed.
		''' </summary>
		Private Shared m_RunningMdiFormHash As New Hashtable

		''' <summary>操作結果</summary>
		Public Event OnExitOperator As EventHandler(Of DeviceAccessEventArgs)

		''' <summary>アクセス情報</summary>
		Public Event OnAccessEvent As EventHandler(Of DeviceAccessEventArgs)

		''' <summary>デバイス情報更新 </summary>
		Public Event OnDeviceInfoChange As EventHandler(Of EventArgs)


	End Class
End Namespace
