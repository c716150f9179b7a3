' Builds plugin objects for one plugin manifest. Each public Get method finds the matching action,
' hook or panel entry in the manifest and loads the plugin class from its assembly. It then sets
' the plugin, extension and action ids and the plugin folder in a context bean, calls Init, and
' asks the plugin for the requested action, hook or panel. GetActionOperator also applies the
' multi-instance and administrator rules and reuses operators already running for the same device
' and action. It wraps new actions in CPluginOperator objects, which m_RunningOperation tracks
' until their exit event removes them. Entries without their own class name share one cached
' plugin instance; entries with a class name get a new instance on each request.
Imports DRADEVIO.bt.psda.Core.PluginAppInterface
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface

Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

Imports System.IO
Imports System.Reflection
Imports System.Security.Policy
Imports System.Security.Principal

Imports DRADEVIO.bt.psda.Core.DeviceManager.Action
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.MDIMain
Imports DRADEVIO.bt.psda.Core.Common
Namespace plugin
    Public Class CPluginFactory
        ''' <summary>
        ''' Supplies the extension list, the plugin folder (FullPath), and the default class and
        ''' library used when an entry names no class of its own.
        ''' </summary>
        Private m_Manifest As CPluginManifest
        ''' <summary>
        ''' Taken from the manifest id and written into every plugin context as pluginid; it is also
        ''' the first part of the keys built by GetIsTargetDeviceHookList.
        ''' </summary>
        Private m_PluginID As String
        ''' <summary>
        ''' Shared plugin instance for manifest entries that have no class name; getPlugin creates
        ''' it on first use and only DisposePlugin clears it.
        ''' </summary>
        Private m_PluginInstance As IPlugin
        ''' <summary>
        ''' Holds operators created by GetActionOperator that have not yet raised OnExitOperator;
        ''' AllowMultiInstanceCheck and isRunningSameExtension look only at this list.
        ''' </summary>
        Private m_RunningOperation As New List(Of CPluginOperator)
        ''' <summary>
        ''' Only reads the id here; no plugin assembly is loaded until a Get method needs one.
        ''' </summary>
        Public Sub New(ByVal manifest As CPluginManifest)
            m_Manifest = manifest
            m_PluginID = m_Manifest.id
        End Sub
        ''' <summary>
        ''' Returns Nothing whenever the action may not start: the multi-instance or admin rule
        ''' refuses it, Init fails, no device is left, or the plugin rejects the devices. Otherwise
        ''' it returns one new operator per IAction the plugin gives back, each already registered
        ''' as running. It modifies the caller's SelectedDeviceList, removing devices that a running
        ''' operator of the same action already serves.
        ''' </summary>
        Public Function GetActionOperator(ByVal mainform As MDIMainForm, ByVal actionManifest As CAction, ByVal DeviceList As List(Of DataContainer.BeanDefine.Bean), ByVal SelectedDeviceList As Specialized.StringCollection) As List(Of CPluginOperator)
            Dim extensionID As String = actionManifest.extensionid
            Dim actionID As String = actionManifest.id

            '複数同時起動が可能なExtension判定
            ' 同時起動が出来るExtensionが起動している場合はスルー
            Dim isAllowMultiInstance As Boolean = AllowMultiInstanceCheck(actionManifest.pluginid, extensionID, actionManifest.id, SelectedDeviceList)
            ' The warning appears only for internal or external actions; a refused non-basic
            ' extension returns silently, because isRunningSameExtension has already activated the
            ' running operator.
            If isAllowMultiInstance = False Then
                '同時起動警告
                If isBasicFunction(extensionID, actionID) Then
                    MessageBox.Show(My.Resources.MESSAGE_ERROR_NOTALLOWMULTIINSTANCE, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Return Nothing
            End If

            ' Non-administrators are stopped here only when the extension entry sets
            ' OnlyEnableWithAdmin.
            If OnlyEnableWithAdminCheck(extensionID) Then
                MessageBox.Show(My.Resources.MESSAGE_ERROR_NOTSTARTONLIMITEDUSER, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If

            Dim PluginOperatorList As New List(Of CPluginOperator)
            ' The plugin is loaded and initialised before any device filtering, so this happens
            ' even when the call later returns Nothing for lack of devices.
            Dim plugin As IPlugin = getPluginForAction(extensionID, actionID)
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            ' The plugin reads these four keys during Init to learn which plugin, extension and
            ' action it serves and where its folder is; every Init in this class gets the same
            ' four keys.
            basecontext.SetValue("pluginid", m_PluginID)
            basecontext.SetValue("extensionid", extensionID)
            basecontext.SetValue("actionid", actionID)
            basecontext.SetValue("PluginFolder", m_Manifest.FullPath)

            ' A plugin that refuses Init ends the request with no message; no operator has been
            ' registered yet.
            If plugin.Init(basecontext) = False Then
                Return Nothing
            End If


            ' Devices found already running this action are collected here and removed after the
            ' loop, because removing them from SelectedDeviceList inside the For Each over it
            ' would break that enumeration.
            Dim RunningDeviceList As New Specialized.StringCollection

            If isBasicFunction(actionManifest.extensionid, actionManifest.id) Then
                ' External actions skip the duplicate check, so a running operator for the same
                ' device does not stop a new one.
                If actionManifest.IsExternalAction Then
                    '外部起動のアクションの場合、実行中の同一デバイス除外処理はスルー
                Else
                    '実行中の同一デバイス除外処理
                    For Each key As String In SelectedDeviceList
                        ' Searches MyApp.RunningOperationList rather than m_RunningOperation, so
                        ' the match is not limited to operators this factory created.
                        Dim op As CPluginOperator = getRunningOperation(m_PluginID, extensionID, actionID, key)
                        If (Not op Is Nothing) Then
                            ' The existing operator is activated instead of starting a second one,
                            ' and its device is dropped from the selection. Example: the extension
                            ' allows multiple instances, d1 is already running this action, and
                            ' d1,d2 are selected; d1's operator is activated and only d2 goes on
                            ' to the plugin.
                            op.Activate()
                            RunningDeviceList.Add(key)
                        End If
                    Next
                End If

            End If

            For Each key As String In RunningDeviceList
                SelectedDeviceList.Remove(key)
            Next

            If actionManifest.ExtensionKind = CAction.ExtensionKindEnum.AdvancedAction Then
                For Each device As DataContainer.BeanDefine.Bean In DeviceList
                    Dim deviceKey As String = device.GetValueAsString("Key")
                    SelectedDeviceList.Contains(deviceKey)
                Next
            End If

            ' For basic actions an empty selection ends the request; this includes the case where
            ' every selected device was already running and has just been activated.
            Dim isBasic As Boolean = Me.isBasicFunction(extensionID, actionID)
            If isBasic Then
                'デバイスが選択されていない場合、操作させずリターン
                If SelectedDeviceList.Count = 0 Then
                    Return Nothing
                End If
            End If

            ' A False from the plugin's ConfirmSelectedDevice returns Nothing with no message from
            ' this class.
            If isBasic Then
                '機能に合致しないデバイスが選択されたままならNothingでリターン
                If Not plugin.ConfirmSelectedDevice(extensionID, actionID, DeviceList, SelectedDeviceList) Then
                    Return Nothing
                End If
            End If

            ' True when the action entry names no class, meaning the operator uses the shared
            ' cached plugin instance.
            Dim bIsSingleton As Boolean = Me.isSingleton(extensionID, actionID)
            ' IsExternal is set only for the externalaction point, while IsBasicFunction covers
            ' both internalaction and externalaction.
            Dim isExternalFuntion As Boolean = Me.isExteranalFunction(extensionID, actionID)

            ' Each returned IAction becomes its own operator; an empty list gives an empty,
            ' non-Nothing result.
            Dim aclist As List(Of IAction) = plugin.GetAction(extensionID, actionID, DeviceList, SelectedDeviceList)

            For Each ac As IAction In aclist
                Dim op As New CPluginOperator(mainform, plugin, ac, bIsSingleton)
                op.PluginID = m_PluginID
                op.ExtensionID = extensionID
                op.ActionID = actionID

                op.IsExternal = isExternalFuntion
                op.IsBasicFunction = isBasic

                ' OnExitOperator removes the operator from m_RunningOperation again; without this
                ' handler finished operators would keep failing AllowMultiInstanceCheck for their
                ' extension.
                AddHandler op.OnExitOperator, AddressOf OnExitOperator
                AddHandler op.OnDeviceInfoChange, AddressOf mainform.OnChangeDeviceInfo
                ' Registered in both lists: m_RunningOperation for later multi-instance checks,
                ' PluginOperatorList for the caller.
                m_RunningOperation.Add(op)
                PluginOperatorList.Add(op)
            Next
            Return PluginOperatorList
        End Function

        '管理者のみ実行可能Extensionの実行を試みたか（管理者でない場合True）
        Private Function OnlyEnableWithAdminCheck(ByVal extensionid As String) As Boolean

            ' Finds the extension entry by id; the first entry with a matching id wins.
            Dim extension As CExtension = Nothing
            For Each ext As CExtension In m_Manifest.ExtensionList
                If extensionid.Equals(ext.id) Then
                    extension = ext
                    Exit For
                End If
            Next

            ' Sets the principal policy so that the current thread's principal is a
            ' WindowsPrincipal, which the DirectCast on the next line depends on.
            AppDomain.CurrentDomain.SetPrincipalPolicy(PrincipalPolicy.WindowsPrincipal)

            Dim identity As WindowsPrincipal = DirectCast(System.Threading.Thread.CurrentPrincipal, WindowsPrincipal)
            ' True only when a non-administrator meets an extension flagged OnlyEnableWithAdmin;
            ' administrators always get False.
            If identity.IsInRole(WindowsBuiltInRole.Administrator) = False Then
                If extension.OnlyEnableWithAdmin Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' Returns False when this start would repeat a running instance the extension does not
        ''' allow. Extensions with AllowMultiInstance always pass. A non-basic extension fails as
        ''' soon as any operator of it is running, and that operator is activated. A basic action
        ''' passes only if each selected device matches, in device and action, every running
        ''' operator of the same extension. An empty selection or no running operator of the
        ''' extension passes.
        ''' </summary>
        Private Function AllowMultiInstanceCheck(ByVal pluginID As String, ByVal extensionid As String, ByVal actionID As String, ByVal SelectedDeviceList As Specialized.StringCollection) As Boolean
            Dim extension As CExtension = Nothing
            For Each ext As CExtension In m_Manifest.ExtensionList
                If extensionid.Equals(ext.id) Then
                    extension = ext
                    Exit For
                End If
            Next
            If extension.AllowMultiInstance Then Return True
            '追加_複数起動対応
            '起動Extensionが選択されている場合
            If isBasicFunction(extensionid, actionID) = False AndAlso True = Me.isRunningSameExtension(extensionid) Then
                Return False
            End If
            '追加 テンポラリ宣言
            Dim IsSameDeviceSameAction As Boolean
            ' Example: an operator of extension E runs action A on d1. Selecting d1 for E/A
            ' passes, and GetActionOperator then activates that operator and drops d1. Selecting
            ' d1 and d2, or d1 for another action of E, fails at the first mismatch.
            For Each runop As CPluginOperator In Me.m_RunningOperation
                If True = extensionid.Equals(runop.ExtensionID) Then
                    For Each key As String In SelectedDeviceList
                        '実行中のExtensionを含む複数機能が選択されている場合
                        '選択中のデバイスが1つでも同一デバイス同一アクションでなければ Falseを返す
                        IsSameDeviceSameAction = runop.IsSameDeviceSameAction(pluginID, extensionid, actionID, key)
                        If False = IsSameDeviceSameAction Then
                            Return False
                        End If
                    Next
                End If
            Next
            Return True
        End Function

        '実行中のExtensionIDが引数と同一ならアクティベートとtrueを返す
        Private Function isRunningSameExtension(extensionID As String) As Boolean
            ' Activates the first running operator of the extension as a side effect, so a refused
            ' start still brings that operator forward.
            Dim runop As CPluginOperator
            For Each runop In Me.m_RunningOperation
                If (extensionID.Equals(runop.ExtensionID)) Then
                    runop.Activate()
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' Import hooks get the same administrator check and context setup as actions, but no
        ''' multi-instance or device checks; the hook is requested from the plugin only after a
        ''' successful Init.
        ''' </summary>
        Public Function GetImportDeviceHook(ByVal extensionid As String, ByVal id As String) As IDeviceImportHook
            If OnlyEnableWithAdminCheck(extensionid) Then
                MessageBox.Show(My.Resources.MESSAGE_ERROR_NOTSTARTONLIMITEDUSER, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If

            ' Resolved from a devicelistimporthook entry whose extension id and hook id both
            ' match.
            Dim plugin As IPlugin = getPluginForDeviceImportHook(extensionid, id)
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            basecontext.SetValue("pluginid", m_PluginID)
            basecontext.SetValue("extensionid", extensionid)
            basecontext.SetValue("actionid", id)
            basecontext.SetValue("PluginFolder", m_Manifest.FullPath)

            If plugin.Init(basecontext) = False Then
                Return Nothing
            End If

            Return plugin.GetDeviceImportHook(extensionid, id)
        End Function

        '追加 target値が一致する拡張子取得
        Public Function GetIIsTargetDeviceHookList(ByVal targetExtensionID As String, ByVal targetActionID As String) As List(Of IIsTargetDeviceHook)
            Dim islist As New List(Of IIsTargetDeviceHook)

            ' Lists every istargetdevicehook entry of this plugin and keeps those whose target
            ' extension and target action match the arguments, so several hooks can apply to one
            ' action.
            Dim hooklist As List(Of CHook) = findIsTargetDeviceHookManifest()
            ' One context bean serves every hook; its four keys are overwritten before each Init.
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            For Each hook As CHook In hooklist
                If (hook.targetExtensionid.Equals(targetExtensionID) AndAlso hook.targetActionid.Equals(targetActionID)) Then
                    Dim plugin As IPlugin = getPluginForIIsTargetDeviceHook(hook.extensionid, hook.id)
                    If plugin IsNot Nothing Then
                        basecontext.SetValue("pluginid", m_PluginID)
                        basecontext.SetValue("extensionid", hook.extensionid)
                        basecontext.SetValue("actionid", hook.id)
                        basecontext.SetValue("PluginFolder", m_Manifest.FullPath)
                        ' A failed Init for any hook returns Nothing for the whole call and
                        ' discards hooks already collected.
                        If plugin.Init(basecontext) = False Then
                            Return Nothing
                        End If
                        ' The result of GetTargetDeviceHook is added as returned, including
                        ' Nothing.
                        islist.Add(plugin.GetTargetDeviceHook(hook.extensionid, hook.id))
                    End If
                End If
            Next

            Return islist
        End Function

        ''' <summary>
        ''' Unlike the other Get methods, this one has no administrator check.
        ''' </summary>
        Public Function GetDeviceDeleteHook(ByVal extensionid As String, ByVal id As String) As IDeviceDeleteHook


            Dim plugin As IPlugin = getPluginForDeviceDeleteHook(extensionid, id)
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            basecontext.SetValue("pluginid", m_PluginID)
            basecontext.SetValue("extensionid", extensionid)
            basecontext.SetValue("actionid", id)
            basecontext.SetValue("PluginFolder", m_Manifest.FullPath)

            If plugin.Init(basecontext) = False Then
                Return Nothing
            End If

            Return plugin.GetDeviceDeleteHook(extensionid, id)
        End Function

        ''' <summary>
        ''' Builds a lookup from target action to hook without calling Init on the plugins. Keys
        ''' take the form pluginid.targetExtension.targetAction: for plugin p1 with a hook targeting
        ''' extension e2 and action a3, the key is p1.e2.a3. Hooks returned as Nothing are left out.
        ''' </summary>
        Public Function GetIsTargetDeviceHookList() As Hashtable
            Dim resulthash As New Hashtable
            Dim hooklist As List(Of CHook) = findIsTargetDeviceHookManifest()
            For Each hook As CHook In hooklist
                Dim plugin As IPlugin = getPluginForIIsTargetDeviceHook(hook.extensionid, hook.id)
                Dim istarget As IIsTargetDeviceHook = plugin.GetTargetDeviceHook(hook.extensionid, hook.id)
                If Not istarget Is Nothing Then
                    Dim key As String = String.Format("{0}.{1}.{2}", m_PluginID, hook.targetExtensionid, hook.targetActionid)
                    ' Indexer assignment, so a later hook with the same target replaces the
                    ' earlier one instead of throwing as Hashtable.Add would.
                    resulthash(key) = istarget
                End If
            Next
            Return resulthash
        End Function
        ''' <summary>
        ''' Collects the delete hooks of all devicelistdeletehook entries and initialises each
        ''' plugin with that hook's own ids; entries whose plugin cannot be resolved, and hooks
        ''' returned as Nothing, are skipped.
        ''' </summary>
        Public Function GetDeviceDeleteHookList() As List(Of IDeviceDeleteHook)
            Dim resulthash As New List(Of IDeviceDeleteHook)
            Dim hooklist As List(Of CHook) = findDeviceDeleteHookManifest()
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            For Each hook As CHook In hooklist
                Dim plugin As IPlugin = getPluginForDeviceDeleteHook(hook.extensionid, hook.id)
                If Not plugin Is Nothing Then
                    basecontext.SetValue("pluginid", m_PluginID)
                    basecontext.SetValue("extensionid", hook.extensionid)
                    basecontext.SetValue("actionid", hook.id)
                    basecontext.SetValue("PluginFolder", m_Manifest.FullPath)
                    ' As in GetIIsTargetDeviceHookList, one failed Init makes the whole result
                    ' Nothing.
                    If plugin.Init(basecontext) = False Then
                        Return Nothing
                    End If
                    Dim DeviceDeleteHook As IDeviceDeleteHook = plugin.GetDeviceDeleteHook(hook.extensionid, hook.id)
                    If Not DeviceDeleteHook Is Nothing Then
                        resulthash.Add(DeviceDeleteHook)
                    End If
                End If
            Next
            Return resulthash
        End Function

        ''' <summary>
        ''' Returns Nothing without a message when the administrator rule refuses the extension or
        ''' the panel entry's IsTarget rejects the device.
        ''' </summary>
        Public Function GetDeviceRegistPanel(ByVal extensionid As String, ByVal id As String, ByVal targetCategory As String, ByVal targetDevice As DataContainer.BeanDefine.Bean) As IDeviceRegistPanel
            If OnlyEnableWithAdminCheck(extensionid) Then
                Return Nothing
            End If
            Dim PanelManifest As CPanel = findDeviceRegistPanelManifest(extensionid, id)
            ' Reads sysObjectID, the OpenApiVersionList of the OpenAPI sub-bean, and
            ' IsLocalFileManagement from the device; these feed the panel's IsTarget filter.
            Dim sysObjectId As String = targetDevice.GetValueAsString("sysObjectID")

            Dim openApiVersion As String = targetDevice.GetValueAsBean("OpenAPI").GetValueAsString("OpenApiVersionList")
            If Not PanelManifest.IsTarget(1, sysObjectId, openApiVersion, targetDevice.GetValueAsBoolean("IsLocalFileManagement")) Then
                Return Nothing
            End If
            ' The plugin is loaded only after the device has passed IsTarget, so a rejected device
            ' never causes an assembly load.
            Dim plugin As IPlugin = getPluginForDeviceRegistPanel(PanelManifest)
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy
            basecontext.SetValue("pluginid", m_PluginID)
            basecontext.SetValue("extensionid", extensionid)
            basecontext.SetValue("actionid", id)
            basecontext.SetValue("PluginFolder", m_Manifest.FullPath)
            If plugin.Init(basecontext) = False Then
                Return Nothing
            End If
            ' Only targetCategory is passed on; the device bean itself is not handed to the plugin
            ' here.
            Return plugin.GetRegistDevicePanel(targetCategory)
        End Function

        ''' <summary>
        ''' Unlike GetActionOperator, this applies only the administrator rule, returns a single
        ''' action and does not register it as a running operator.
        ''' </summary>
        Public Function GetOptionSettingAction(ByVal extensionid As String, ByVal actionid As String, ByVal deviceList As List(Of DataContainer.BeanDefine.Bean), ByVal selectedDeviceList As Specialized.StringCollection) As pluginInterface.IAction
            If OnlyEnableWithAdminCheck(extensionid) Then
                MessageBox.Show("管理者権限で実行して下さい。", System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If

            Dim plugin As IPlugin = getPluginForAction(extensionid, actionid)
            Dim basecontext As DataContainer.BeanDefine.Bean = MyApp.AppContext.Copy

            basecontext.SetValue("pluginid", m_PluginID)
            basecontext.SetValue("extensionid", extensionid)
            basecontext.SetValue("actionid", actionid)
            basecontext.SetValue("PluginFolder", m_Manifest.FullPath)

            If plugin.Init(basecontext) = False Then
                Return Nothing
            End If

            Dim aclist As List(Of IAction) = plugin.GetAction(extensionid, actionid, deviceList, selectedDeviceList)

            ' Only the first action is used and the rest are dropped; that action is initialised
            ' with the same context bean as the plugin and Nothing as its second argument.
            If aclist.Count > 0 Then
                Dim firstAction As IAction = aclist(0)
                firstAction.Init(basecontext, Nothing)
                Return firstAction
            Else
                Return Nothing
            End If
        End Function

        Private Function isRunningOperation(ByVal pluginid As String, ByVal extensionid As String, ByVal actionid As String, ByVal deviceKey As String) As Boolean
            For Each runop As CPluginOperator In MyApp.RunningOperationList
                If runop.IsSameDeviceSameAction(pluginid, extensionid, actionid, deviceKey) Then
                    Return True
                End If
            Next
            Return False

        End Function
        ''' <summary>
        ''' Returns the first operator in the application-wide running list that runs this action on
        ''' this device, or Nothing.
        ''' </summary>
        Private Function getRunningOperation(ByVal pluginid As String, ByVal extensionid As String, ByVal actionid As String, ByVal deviceKey As String) As CPluginOperator
            For Each runop As CPluginOperator In MyApp.RunningOperationList
                If runop.IsSameDeviceSameAction(pluginid, extensionid, actionid, deviceKey) Then
                    Return runop
                End If
            Next
            Return Nothing

        End Function

        ''' <summary>
        ''' Resolves the action entry and loads its class, or the shared manifest-level instance
        ''' when the entry names no class.
        ''' </summary>
        Private Function getPluginForAction(ByVal extensionid As String, ByVal actionid As String) As IPlugin
            Dim PluginManifest As CAction = findActionManifest(extensionid, actionid)
            Return getPlugin(PluginManifest.className, PluginManifest.runtime.library.path)
        End Function

        Private Function getPluginForDeviceImportHook(ByVal extensionid As String, ByVal hookid As String) As IPlugin
            Dim PluginManifest As CHook = findDeviceImportHookManifest(extensionid, hookid)
            Return getPlugin(PluginManifest.className, PluginManifest.runtime.library.path)
        End Function

        ''' <summary>
        ''' A missing manifest entry yields Nothing, which the hook list methods check before Init.
        ''' </summary>
        Private Function getPluginForIIsTargetDeviceHook(ByVal extensionid As String, ByVal hookid As String) As IPlugin
            Dim PluginManifest As CHook = findIIsTargetDeviceHookManifest(extensionid, hookid)
            If PluginManifest Is Nothing Then
                Return Nothing
            Else
                Return getPlugin(PluginManifest.className, PluginManifest.runtime.library.path)
            End If
        End Function

        ''' <summary>
        ''' Nothing when no devicelistdeletehook entry matches both ids.
        ''' </summary>
        Private Function getPluginForDeviceDeleteHook(ByVal extensionid As String, ByVal hookid As String) As IPlugin
            Dim PluginManifest As CHook = findDeviceDeleteHookManifest(extensionid, hookid)
            If PluginManifest Is Nothing Then
                Return Nothing
            Else
                Return getPlugin(PluginManifest.className, PluginManifest.runtime.library.path)
            End If
        End Function

        Private Function getPluginForDeviceRegistPanel(ByVal _PanelManifest As CPanel) As IPlugin
            Return getPlugin(_PanelManifest.className, _PanelManifest.runtime.library.path)
        End Function
        ''' <summary>
        ''' Chooses between a per-entry instance and the shared one. With a class name, the assembly
        ''' path is the plugin folder joined to the entry's library path by plain concatenation with
        ''' no separator added, and a new instance is created on every call. Without one, the
        ''' manifest's own class and library are loaded once and cached in m_PluginInstance.
        ''' </summary>
        Private Function getPlugin(ByVal className As String, ByVal path As String) As pluginInterface.IPlugin
            If (Not className Is Nothing AndAlso (Not "".Equals(className))) Then
                'プラグイン指定がある場合

                Dim assemblypath As String = m_Manifest.FullPath & path
                Return createPluginInstance(assemblypath, className)

            Else
                'プラグイン指定がない場合

                If Not m_PluginInstance Is Nothing Then
                    ' The path argument plays no part in this branch; the manifest-level library
                    ' always applies.
                    Return m_PluginInstance
                End If

                Dim manifestClassName As String = m_Manifest.className
                Dim assemblypath As String = m_Manifest.FullPath & m_Manifest.runtime.library.path
                m_PluginInstance = createPluginInstance(assemblypath, manifestClassName)
                Return m_PluginInstance
            End If
        End Function


        Public Sub DestroyPluginInstanceForAction(ByVal extensionid As String, ByVal actionid As String)
            Dim PluginManifest As CAction = findActionManifest(extensionid, actionid)
            If (Not PluginManifest.className Is Nothing) AndAlso (Not "".Equals(PluginManifest.className)) Then

            End If

        End Sub

        ''' <summary>
        ''' Setting this changes the pluginid written into later contexts and hook keys, but not the
        ''' ids of operators already created.
        ''' </summary>
        Public Property PluginID() As String
            Get
                Return m_PluginID
            End Get
            Set(ByVal value As String)
                m_PluginID = value
            End Set
        End Property

        ''' <summary>
        ''' An action counts as basic when its extension point is internalaction or externalaction.
        ''' Only basic actions get the multi-instance warning, the duplicate-device handling, the
        ''' empty-selection check and ConfirmSelectedDevice.
        ''' </summary>
        Private Function isBasicFunction(ByVal extensionid As String, ByVal actionid As String) As Boolean
            Dim extensinManifest As CExtension = findExtensionManifest(extensionid, actionid)
            If "internalaction".Equals(extensinManifest.point) Then
                Return True
            End If
            If "externalaction".Equals(extensinManifest.point) Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Narrower than isBasicFunction: only the externalaction point returns True.
        ''' </summary>
        Private Function isExteranalFunction(ByVal extensionid As String, ByVal actionid As String) As Boolean
            Dim extensinManifest As CExtension = findExtensionManifest(extensionid, actionid)
            If "externalaction".Equals(extensinManifest.point) Then
                Return True
            End If
            Return False
        End Function

        Private Function createPluginInstanceForAction(ByVal extensionid As String, ByVal actionid As String) As IPlugin
            Dim PluginManifest As CAction = findActionManifest(extensionid, actionid)
            Dim classname As String
            Dim assemblypath As String
            If Not (PluginManifest.className Is Nothing) AndAlso (Not "".Equals(PluginManifest.className)) Then
                'プラグイン指定がある場合
                classname = PluginManifest.className
                assemblypath = m_Manifest.FullPath & PluginManifest.runtime.library.path
                Return createPluginInstance(assemblypath, classname)

            Else
                'プラグイン指定がない場合
                If Not m_PluginInstance Is Nothing Then
                    Return m_PluginInstance
                End If
                classname = m_Manifest.className
                assemblypath = m_Manifest.FullPath & m_Manifest.runtime.library.path

                m_PluginInstance = createPluginInstance(assemblypath, classname)
                Return m_PluginInstance
            End If
        End Function

        ''' <summary>
        ''' True means the action shares m_PluginInstance because it names no class; actions with
        ''' their own class get a new instance per request.
        ''' </summary>
        Private Function isSingleton(ByVal extensionid As String, ByVal actionid As String) As Boolean
            Dim PluginManifest As CAction = findActionManifest(extensionid, actionid)
            If PluginManifest.className Is Nothing OrElse "".Equals(PluginManifest.className) Then
                Return True
            Else
                Return False
            End If
        End Function

        Private Function getID(ByVal id1 As String, ByVal id2 As String) As String
            Return String.Format("{0}.{1}", id1, id2)
        End Function

        ''' <summary>
        ''' Linear search by extension id, then action id, compared case-sensitively with
        ''' String.Equals; returns Nothing when either is absent.
        ''' </summary>
        Private Function findActionManifest(ByVal extensionid As String, ByVal actionid As String) As CAction
            For Each ext As CExtension In m_Manifest.ExtensionList
                If extensionid.Equals(ext.id) Then
                    For Each action As CAction In ext.action
                        If actionid.Equals(action.id) Then
                            Return action
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Matches the point name, the extension id and the extension's single hook id, all
        ''' compared case-sensitively.
        ''' </summary>
        Private Function findDeviceImportHookManifest(ByVal extensionid As String, ByVal hookid As String) As CHook
            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("devicelistimporthook".Equals(ext.point) AndAlso extensionid.Equals(ext.id) AndAlso hookid.Equals(ext.hook.id)) Then
                    Return ext.hook
                End If
            Next
            Return Nothing
        End Function

        Private Function findIIsTargetDeviceHookManifest(ByVal extensionid As String, ByVal hookid As String) As CHook
            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("istargetdevicehook".Equals(ext.point) AndAlso extensionid.Equals(ext.id) AndAlso hookid.Equals(ext.hook.id)) Then
                    Return ext.hook
                End If
            Next
            Return Nothing
        End Function

        Private Function getIIsTargetDeviceHookManifestList() As List(Of CHook)
            Dim resultlist As New List(Of CHook)

            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("istargetdevicehook".Equals(ext.point)) Then
                    resultlist.Add(ext.hook)
                End If
            Next
            Return resultlist
        End Function

        ''' <summary>
        ''' Single-hook lookup for delete hooks, matched the same way as the import hook lookup.
        ''' </summary>
        Private Function findDeviceDeleteHookManifest(ByVal extensionid As String, ByVal hookid As String) As CHook
            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("devicelistdeletehook".Equals(ext.point) AndAlso extensionid.Equals(ext.id) AndAlso hookid.Equals(ext.hook.id)) Then
                    Return ext.hook
                End If
            Next
            Return Nothing
        End Function

        '追加 プラグインに定義されたDeviceDeletehook全取得
        Private Function findDeviceDeleteHookManifest() As List(Of CHook)
            Dim resultlist As New List(Of CHook)

            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("devicelistdeletehook".Equals(ext.point)) Then
                    Dim hook As CHook = ext.hook
                    ' Sets the extension id on the hook so callers can pass hook.extensionid to
                    ' getPluginForDeviceDeleteHook and into the context.
                    hook.extensionid = ext.id
                    resultlist.Add(ext.hook)
                End If
            Next
            Return resultlist
        End Function

        '追加 プラグインに定義されたistargetdevicehook全取得
        Private Function findIsTargetDeviceHookManifest() As List(Of CHook)
            Dim resultlist As New List(Of CHook)

            For Each ext As CExtension In m_Manifest.ExtensionList
                If ("istargetdevicehook".Equals(ext.point)) Then
                    Dim targetdevicehook As CHook = ext.hook
                    ' Sets the extension id on target hooks in the same way;
                    ' GetIIsTargetDeviceHookList and GetIsTargetDeviceHookList read
                    ' hook.extensionid set here.
                    targetdevicehook.extensionid = ext.id
                    resultlist.Add(ext.hook)
                End If
            Next
            Return resultlist
        End Function

        ''' <summary>
        ''' Only deviceregistpanel entries are searched; within the matching extension the panel is
        ''' picked by its id.
        ''' </summary>
        Private Function findDeviceRegistPanelManifest(ByVal extensionid As String, ByVal id As String) As CPanel
            For Each ext As CExtension In m_Manifest.ExtensionList
                If "deviceregistpanel".Equals(ext.point) AndAlso extensionid.Equals(ext.id) Then
                    For Each panel As CPanel In ext.panel
                        If id.Equals(panel.id) Then
                            Return panel
                        End If
                    Next
                End If
            Next
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns the extension rather than the action, so callers can read its point; Nothing
        ''' when no action with that id exists under the extension.
        ''' </summary>
        Private Function findExtensionManifest(ByVal extensionid As String, ByVal actionid As String) As CExtension
            For Each ext As CExtension In m_Manifest.ExtensionList
                If extensionid.Equals(ext.id) Then
                    For Each action As CAction In ext.action
                        If actionid.Equals(action.id) Then
                            Return ext
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Loads the assembly from the full path with Assembly.LoadFrom and creates the class by
        ''' its full name with its default constructor. An unknown class name makes GetType return
        ''' Nothing, so the next step fails. A class that does not implement IPlugin fails the CType
        ''' with an InvalidCastException.
        ''' </summary>
        Private Function createPluginInstance(ByVal path As String, ByVal className As String) As pluginInterface.IPlugin
            Dim pluginAssembly As Assembly = Assembly.LoadFrom(path)

            Dim classObj As Type = pluginAssembly.GetType(className)
            Dim ret As pluginInterface.IPlugin
            ret = CType(pluginAssembly.CreateInstance(classObj.FullName), pluginInterface.IPlugin)
            Return ret
        End Function

        ''' <summary>
        ''' An operator raises this when it ends; removing it lets the same extension or device
        ''' start again. Any exception, including a sender that is not a CPluginOperator, is caught
        ''' and ignored.
        ''' </summary>
        Private Sub OnExitOperator(ByVal sender As Object, ByVal e As PluginAppInterface.pluginEvent.DeviceAccessEventArgs)
            Try
                Dim op As CPluginOperator = CType(sender, CPluginOperator)
                If m_RunningOperation.Contains(op) Then
                    m_RunningOperation.Remove(op)
                End If
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Disposes only the shared manifest-level instance; per-entry instances created by
        ''' getPlugin are not tracked. If the instance does not implement IDisposable, the cast
        ''' throws, the exception is caught, and m_PluginInstance stays set.
        ''' </summary>
        Public Sub DisposePlugin()
            If Not m_PluginInstance Is Nothing Then
                Try
                    CType(m_PluginInstance, IDisposable).Dispose()
                    m_PluginInstance = Nothing
                Catch ex As Exception
                End Try
            End If
        End Sub
    End Class
End Namespace
