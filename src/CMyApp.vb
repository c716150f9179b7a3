' Application object for a single-instance Windows Forms program. It blocks a second launch with a
' named mutex, requires a usable network adapter, and keeps the app-wide state that forms and
' plugins read: the persisted context bean, device list, access history, plugin manifests and
' their factories, action lists, registration groups and protect settings. InitMyApplication
' builds that state in a fixed order and must run before most properties are read, because those
' properties dereference the managers it creates. Command-line switches are parsed at startup and
' again when a later launch is forwarded. On shutdown, history and plugins are disposed and the
' context bean is written encrypted to the document folder.
Imports System.Collections.ObjectModel
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppInit
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.MDIMain
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader

''' <summary>
''' Inherits the Visual Basic application framework, so the framework drives single-instance
''' forwarding, splash display and main-form creation through the overridden hooks below.
''' </summary>
Public Class CMyApp
    Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

    ''' <summary>
    ''' Key-value bean holding settings such as AppSystemFolder, CoreDocumentFolder,
    ''' ApplicationFolder, FormWindowState and DeviceViewColNameList; SaveAppContext writes it to
    ''' AppContextData.bin at shutdown.
    ''' </summary>
    Private m_AppContext As Bean
    Private m_DeviceListManager As CDeviceListManager
    Private m_AccessHistoryManager As CAccessHistoryManager
    ''' <summary>
    ''' Loaded once in InitMyApplication; the factories, action lists, access-limit targets and
    ''' registration panels are all derived from it and follow its order.
    ''' </summary>
    Private m_ManifestList As List(Of CPluginManifest)
    ''' <summary>
    ''' Filled only by updateDeviceRegistViewList, which appends without clearing, so it is filled
    ''' once during initialization.
    ''' </summary>
    Private m_DeviceRegistViewList As New List(Of CPanel)

    ''' <summary>
    ''' Holds the argument after "-p" from the first launch's command line; stays Nothing if "-p" is
    ''' absent or is the last argument.
    ''' </summary>
    Private m_StartupPluginID As String

    Private m_RegistGroupNameList As AppOption.RegistGroup.CRegistGroupList

    Private m_AccessLimitTargetList As New List(Of CAccessLimitTarget)

    ''' <summary>
    ''' Holds one factory per manifest, and GetPluginFactory searches it linearly by plugin ID.
    ''' </summary>
    Private m_PluginFactoryList As New List(Of CPluginFactory)
    ''' <summary>
    ''' This class never adds to this list itself; RunningOperationList hands out this same list
    ''' object, and Shutdown and NotifyChangeAppContext walk whatever it holds.
    ''' </summary>
    Private m_PluginOperationList As New List(Of CPluginOperator)
    Private m_ActionManifestManager As CActionManifestManager
    Private m_TargetDeviceDefine As AppOption.TargetDevice.DataProxy.CTargetDeviceDefine
    Private m_AutoProtectSetting As AppOption.AutoProtect.CProtectSetting

    Private m_InstalledCulture As Globalization.CultureInfo
    ''' <summary>
    ''' Set from prepareDataBase: True when either history or plugin data file is missing from
    ''' CoreDocumentFolder.
    ''' </summary>
    Private m_FirstLaunch As Boolean = False

    ''' <summary>
    ''' Kept in a Shared field so the named mutex stays referenced for the life of the process;
    ''' createdNew is True only when this process created it.
    ''' </summary>
    Private Shared m As System.Threading.Mutex
    Private Shared createdNew As Boolean

    Public Enum StartupWindowStyleEnum
        Normal
        Maximized
        Minimized
        Tray
    End Enum
    ''' <summary>
    ''' Reset to Normal on every updateStartupFlag call, then set from the word that follows "-ws".
    ''' </summary>
    Public StartupWindowStyle As StartupWindowStyleEnum = StartupWindowStyleEnum.Normal

    Private m_AutoExecSettingList As New List(Of CAutoExec)
    ''' <summary>
    ''' Set True whenever "-ws" appears; nothing in this class sets it back to False.
    ''' </summary>
    Public IsResident As Boolean = False


    Public Launched As Boolean = False

    Public ConstDefine As New CConst


    <DebuggerStepThrough()>
    Sub New()
        ' Windows authentication mode makes the framework use the current Windows user as the
        ' principal.
        MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        ' With single-instance mode on, later launches do not start a second copy; their command
        ' lines arrive in StartupNextInstance.
        IsSingleInstance = True
        EnableVisualStyles = True
        SaveMySettingsOnExit = True
        ' The application ends when the main form closes, even if other forms are still open.
        ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnCreateMainForm()
        MainForm = New MDIMainForm()
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnCreateSplashScreen()
        ' The splash uses the My.Forms default instance; OnInitialize sets how long it stays up at
        ' minimum.
        SplashScreen = My.Forms.DaSplashScreen
    End Sub


    ''' <summary>
    ''' Uses two separate Try blocks so a failure while disposing history or plugins still lets the
    ''' context be saved. Inside the first block, an exception skips the remaining disposals without
    ''' notice. Running operators are disposed before the factories.
    ''' </summary>
    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        Try
            '履歴保存
            m_AccessHistoryManager.Dispose()

            'Plugin
            For Each item As CPluginOperator In m_PluginOperationList
                item.DisposePlugin()
            Next
            For Each item As CPluginFactory In m_PluginFactoryList
                item.DisposePlugin()
            Next


        Catch ex As Exception
        End Try

        'AppContextへの値の設定を　書いたのち、ファイルへAppContext情報を書き込み
        Try
            ' Any failure here is swallowed so shutdown still finishes.
            SaveAppContext(m_AppContext)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when context creation yields Nothing or any step throws; fields assigned
    ''' before the failure keep their values. The order matters: the context must exist before
    ''' anything reads folders from it, and the manifest list must exist before the device manager,
    ''' factories, action manager and panels are built from it.
    ''' </summary>
    Friend Function InitMyApplication() As Boolean

        Try


            'アプリケーションのロケールセット
            m_InstalledCulture = Me.getUserCulture()
            ' Sets the UI culture on the current thread, so resource lookups made from this thread
            ' use the language read from the registry.
            System.Threading.Thread.CurrentThread.CurrentUICulture = m_InstalledCulture

            'AppContext情報の作成
            m_AppContext = AppContextInitializer.CreateAppContext()
            If m_AppContext Is Nothing Then
                Return False
            End If

            'AppContextがなかったら＝DataBaseがない（もしくは消えた）⇒初回起動
            m_FirstLaunch = prepareDataBase(m_AppContext)

            'プラグインマニフェストの構築
            m_ManifestList = CLoadPluginManifest.Load()

            Dim factory As CPluginFactory

            ' The initializer gets the system and document folders from the context and checks the
            ' freshly loaded manifests; its AppendedList and UpdatedList are read afterwards.
            Dim initializer As New PluginInitializer(m_AppContext.GetValueAsString("AppSystemFolder"), m_AppContext.GetValueAsString("CoreDocumentFolder"))
            initializer.CheckUpdatedManifest(m_ManifestList)

            m_DeviceListManager = New CDeviceListManager(m_AppContext, m_ManifestList)

            If initializer.AppendedList.Count <= 0 AndAlso initializer.UpdatedList.Count > 0 Then
            End If

            ' Clearing first keeps a repeated call from stacking a second set of factories;
            ' afterwards there is exactly one factory per manifest, in manifest order.
            m_PluginFactoryList.Clear()
            For Each manifest As CPluginManifest In m_ManifestList
                factory = New CPluginFactory(manifest)
                m_PluginFactoryList.Add(factory)
            Next

            m_ActionManifestManager = New CActionManifestManager(m_ManifestList)

            ' Replaces the empty list created when the field was initialized.
            m_AccessLimitTargetList = PluginInitializer.LoadAccessLimitTarget(m_ManifestList)


            m_AccessHistoryManager = New CAccessHistoryManager(m_AppContext)

            'ターゲットデバイスの定義を作る（ネットワーク設定用仮想デバイス・一般以外なしで）
            m_TargetDeviceDefine = CNetworkSetupInitializer.CreateTargetDeviceDefine(m_AppContext)

            'デバイス登録用パネルの情報を整理
            updateDeviceRegistViewList()


            m_RegistGroupNameList = CRegistGroupInitializer.CreateGroupList(m_AppContext)


            ' Runs after the context exists, because updateStartupFlag writes FormWindowState and
            ' reads ApplicationFolder through MyApp.AppContext.
            updateStartupFlag(MyApp.CommandLineArgs)

        Catch ex As Exception
            Return False
        End Try


        Return True
    End Function

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Only the first launch reads "-p"; StartupNextInstance does not call this, so the startup
        ' plugin ID never changes after that.
        Me.updateStartupPluginID(e.CommandLine)
    End Sub


    ''' <summary>
    ''' Builds a new flat list on every read by asking each manifest's factory for its hooks, in
    ''' manifest order. It relies on GetPluginFactory finding a factory for every manifest ID,
    ''' because a Nothing result throws on the next line.
    ''' </summary>
    Public ReadOnly Property DeviceDeleteHookList As List(Of PluginAppInterface.pluginInterface.IDeviceDeleteHook)
        Get
            Dim retVal As New List(Of PluginAppInterface.pluginInterface.IDeviceDeleteHook)
            Dim list As List(Of PluginAppInterface.pluginInterface.IDeviceDeleteHook)
            Dim factory As CPluginFactory
            For Each manifest As CPluginManifest In m_ManifestList
                factory = MyApp.GetPluginFactory(manifest.id)
                list = factory.GetDeviceDeleteHookList()
                For Each item As PluginAppInterface.pluginInterface.IDeviceDeleteHook In list
                    retVal.Add(item)
                Next
            Next
            Return retVal
        End Get
    End Property

    ''' <summary>
    ''' Routes to the factory of the action's plugin and passes the action's extension ID and action
    ''' ID to select the hooks.
    ''' </summary>
    Public ReadOnly Property IsTargetDeviceHookList(ByVal targetAction As CAction) As List(Of PluginAppInterface.pluginInterface.IIsTargetDeviceHook)
        Get
            Dim factory As CPluginFactory = MyApp.GetPluginFactory(targetAction.pluginid)
            Dim retVal As List(Of PluginAppInterface.pluginInterface.IIsTargetDeviceHook) = factory.GetIIsTargetDeviceHookList(targetAction.extensionid, targetAction.id)
            Return retVal
        End Get
    End Property

    Public ReadOnly Property HelpManifestList As List(Of CHelp)
        Get
            Return Me.m_ActionManifestManager.HelpManifestList
        End Get
    End Property

    Public ReadOnly Property AccessLimitTargetList As List(Of CAccessLimitTarget)
        Get
            Return m_AccessLimitTargetList
        End Get
    End Property

    Public ReadOnly Property TargetDeviceDefine As AppOption.TargetDevice.DataProxy.CTargetDeviceDefine
        Get
            Return Me.m_TargetDeviceDefine
        End Get
    End Property

    ''' <summary>
    ''' Flag-style parse: "-ws" marks the next argument as a window style, and "-auto" marks the
    ''' next argument as an auto-exec file name. Example: "-ws Tray -auto a.xml" gives
    ''' StartupWindowStyle Tray, IsResident True, FormWindowState "Tray" and autoList {"a.xml"}. A
    ''' word after "-ws" that matches no case is consumed and leaves Normal.
    ''' </summary>
    Private Sub updateStartupFlag(ByVal sCommandLines As ReadOnlyCollection(Of String))
        Try
            Me.StartupWindowStyle = StartupWindowStyleEnum.Normal

            Dim maximizeFlag As Boolean = False
            Dim autoIDFlag As Boolean = False
            Dim autoList As New Collections.Specialized.StringCollection

            autoList = New Collections.Specialized.StringCollection

            ' The pending value checks come before the switch checks, so a switch's value is
            ' picked up on the next iteration. That value is also tested as a switch, so in "-auto
            ' -ws" the word "-ws" becomes a file name and also arms the window flag.
            For Each sCommandLine As String In sCommandLines
                If (maximizeFlag) Then
                    Select Case sCommandLine
                        Case "Normal"
                            Me.StartupWindowStyle = StartupWindowStyleEnum.Normal
                            MyApp.AppContext.SetValue("FormWindowState", FormWindowState.Normal.ToString)
                        Case "Maximized"
                            Me.StartupWindowStyle = StartupWindowStyleEnum.Maximized
                            MyApp.AppContext.SetValue("FormWindowState", FormWindowState.Maximized.ToString)
                        Case "Minimized"
                            Me.StartupWindowStyle = StartupWindowStyleEnum.Minimized
                            MyApp.AppContext.SetValue("FormWindowState", FormWindowState.Minimized.ToString)
                        Case "Tray"
                            Me.StartupWindowStyle = StartupWindowStyleEnum.Tray
                            MyApp.AppContext.SetValue("FormWindowState", "Tray")
                    End Select
                    maximizeFlag = False
                End If

                If autoIDFlag Then
                    autoList.Add(sCommandLine)
                    autoIDFlag = False
                End If


                If "-ws".Equals(sCommandLine) Then
                    maximizeFlag = True
                    Me.IsResident = True
                ElseIf "-auto".Equals(sCommandLine) Then
                    autoIDFlag = True
                End If
            Next

            Dim filename As String
            Dim asetting As CAutoExec
            ' Replaced on every call, so a forwarded launch discards earlier auto-exec settings.
            ' Each entry is the XML file ApplicationFolder & "\" & name, deserialized into a
            ' CAutoExec. If a load throws, the list keeps the entries loaded before the failure.
            Me.m_AutoExecSettingList = New List(Of CAutoExec)
            For Each l As String In autoList
                asetting = New CAutoExec
                filename = MyApp.AppContext.GetValueAsString("ApplicationFolder") & "\" & l
                asetting = CType(CXmlUtil.LoadFromFile(filename, asetting), CAutoExec)
                m_AutoExecSettingList.Add(asetting)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Takes the first value after "-p" and returns at once; for example, "-p abc -p def" yields
    ''' "abc". Any exception leaves the field unchanged.
    ''' </summary>
    Private Sub updateStartupPluginID(ByVal sCommandLines As ReadOnlyCollection(Of String))
        Try
            Dim pluginidFlag As Boolean = False
            Dim indexNum As Integer

            For indexNum = 0 To sCommandLines.Count - 1
                If pluginidFlag Then
                    m_StartupPluginID = sCommandLines(indexNum)
                    Return
                End If

                If "-p".Equals(sCommandLines(indexNum)) Then
                    pluginidFlag = True
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Friend ReadOnly Property AutoExecSettingList As List(Of CAutoExec)
        Get
            Return m_AutoExecSettingList
        End Get
    End Property

    ''' <summary>
    ''' Collects panels only from extensions whose point is "deviceregistpanel" and that have a
    ''' panel collection. Each panel is stamped with its extension ID and plugin ID, so it carries
    ''' its owner's IDs.
    ''' </summary>
    Private Sub updateDeviceRegistViewList()
        For Each plugin As CPluginManifest In m_ManifestList
            For Each extension As CExtension In plugin.ExtensionList
                If "deviceregistpanel".Equals(extension.point) AndAlso extension.panel IsNot Nothing Then
                    For Each panel As CPanel In extension.panel
                        panel.extensionid = extension.id
                        panel.pluginid = plugin.id
                        m_DeviceRegistViewList.Add(panel)
                    Next
                End If
            Next
        Next
    End Sub

    Public Function GetAccessInfoBean() As Bean
        Return m_AccessHistoryManager.AccessInfoBean
    End Function

    ''' <summary>
    ''' Parses the forwarded command line again, which resets the window style and replaces the
    ''' auto-exec list. Unless the style is Tray, it shows the main form and hides the tray icon; in
    ''' Tray mode nothing visible changes.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        updateStartupFlag(e.CommandLine)
        If StartupWindowStyle <> StartupWindowStyleEnum.Tray Then
            MyApp.MainForm.Visible = True
            CType(MyApp.MainForm, MDIMainForm).NotifyIcon1.Visible = False
        End If
    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
    End Sub


#Region "戻り値に必要なデータをセットすりゃあいいだけ"
    Public ReadOnly Property ManifestList As List(Of CPluginManifest)
        Get
            Return m_ManifestList
        End Get
    End Property
#End Region

    Friend Property DeviceList As List(Of Bean)
        Get
            ' Throws if read before InitMyApplication has created the manager.
            Return m_DeviceListManager.DeviceList
        End Get
        Set(value As List(Of Bean))
            ' Assigning the list saves it at once.
            m_DeviceListManager.DeviceList = value
            m_DeviceListManager.Save()
        End Set
    End Property

    Friend Sub SaveDeviceList()
        ' Does nothing before initialization, when the manager does not exist yet.
        If m_DeviceListManager Is Nothing Then
            Return
        End If
        m_DeviceListManager.Save()
    End Sub

    ''' <summary>
    ''' The getter returns a new list holding each device's Copy() result, or Nothing when the
    ''' manager's list is Nothing; the setter stores the value and saves it, like DeviceList.
    ''' </summary>
    Friend Property DeviceListCopy As List(Of Bean)
        Get
            Dim orig As List(Of Bean) = m_DeviceListManager.DeviceList
            If orig Is Nothing Then
                Return Nothing
            End If

            Dim retval As New List(Of Bean)
            For Each d As Bean In m_DeviceListManager.DeviceList
                retval.Add(d.Copy())
            Next
            Return retval
        End Get
        Set(ByVal value As List(Of Bean))
            m_DeviceListManager.DeviceList = value
            m_DeviceListManager.Save()
        End Set
    End Property

    Friend Function GetNewDevice() As Bean
        Dim device As Bean = m_DeviceListManager.CreateNewDeviceBean()
        ' New devices join the default registration group, or get "" when no group is marked
        ' default.
        device.SetValue("GroupName", DefaultGroupName)
        Return device
    End Function

    Friend Function GetNewDeviceSeed() As Bean
        Return m_DeviceListManager.GetNewDeviceSeed()
    End Function

    Public ReadOnly Property AppContext As Bean
        Get
            Return m_AppContext
        End Get
    End Property

    ''' <summary>
    ''' Writes the bean with AES to CoreDocumentFolder &amp; "\AppContextData.bin" and only then
    ''' adopts it as the current context, so a failed save leaves m_AppContext unchanged.
    ''' </summary>
    Friend Sub SaveAppContext(ByVal oAppContext As Bean)

        Dim sTarget As String = oAppContext.GetValueAsString("CoreDocumentFolder") & "\AppContextData.bin"

        DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer.BeanLoader.SaveWithAES(oAppContext, sTarget)
        m_AppContext = oAppContext

    End Sub

    ''' <summary>
    ''' Fills RegistrationName by matching the access Key against the device list; the first match
    ''' wins, and no match gives "". It then forwards the bean to the history manager along with
    ''' onStart.
    ''' </summary>
    Public Sub OnAccess(ByVal accessInfo As Bean, ByVal onStart As Boolean)
        Dim key As String = accessInfo.GetValueAsString("Key")

        Dim registrationName As String = ""
        For Each device As Bean In MyApp.DeviceList
            If key.Equals(device.GetValueAsString("Key")) Then
                registrationName = device.GetValueAsString("RegistrationName")
                Exit For
            End If
        Next
        accessInfo.SetValue("RegistrationName", registrationName)

        Me.m_AccessHistoryManager.OnAccess(accessInfo, onStart)
    End Sub

    Public ReadOnly Property AccessHistoryList As List(Of Bean)
        Get
            Return Me.m_AccessHistoryManager.AccessHistoryList
        End Get
    End Property

    Public ReadOnly Property RunningOperationList As List(Of CPluginOperator)
        Get
            Return m_PluginOperationList
        End Get
    End Property


    ''' <summary>
    ''' Pushes the current context to every running operator, so each plugin operation sees setting
    ''' changes.
    ''' </summary>
    Public Sub NotifyChangeAppContext()
        'Plugin開発者向けの情報
        Dim currentContext As Bean = MyApp.AppContext

        'Plugin
        For Each operation As CPluginOperator In m_PluginOperationList
            operation.ChangeAppContext(currentContext)
        Next
    End Sub

    Public ReadOnly Property DeviceRegistViewList As List(Of CPanel)
        Get
            Return m_DeviceRegistViewList
        End Get
    End Property

    Public ReadOnly Property BasicActionList As List(Of CAction)
        Get
            Return Me.m_ActionManifestManager.BasicActionManifestList
        End Get
    End Property

    Public ReadOnly Property BulkActionList As List(Of CAction)
        Get
            Return Me.m_ActionManifestManager.BulkFunctionActionManifestList
        End Get
    End Property

    Public ReadOnly Property OptionSettingActionList As List(Of CAction)
        Get
            Return Me.m_ActionManifestManager.OptionSettingActionManifestList
        End Get
    End Property

    Public ReadOnly Property VersionInfoActionManifest As List(Of CAction)
        Get
            Return Me.m_ActionManifestManager.VersionInfoActionManifest
        End Get
    End Property

    Public ReadOnly Property StartupPluginID As String
        Get
            Return m_StartupPluginID
        End Get
    End Property

    ''' <summary>
    ''' Returns True as soon as either file is missing; for example, AccessInfoListData.bin present
    ''' but PluginInfoList.bin absent gives True. Only when both files exist does it return False.
    ''' </summary>
    Private Function prepareDataBase(ByVal _AppContext As Bean) As Boolean
        Dim AppSystemFolder = _AppContext.GetValueAsString("AppSystemFolder")
        Dim CoreDocumentFolder = _AppContext.GetValueAsString("CoreDocumentFolder")

        Dim targetfiles() As String = {"\AccessInfoListData.bin", "\PluginInfoList.bin"}
        For Each targetfile As String In targetfiles
            If Not (System.IO.File.Exists(CoreDocumentFolder & targetfile)) Then
                '必ずどっちかのファイルが一ないはず＞そうじゃないと履歴がない時に起動確認できない
                Return True
            End If
        Next

        Return False

    End Function


    Public Property RegistGroupList As AppOption.RegistGroup.CRegistGroupList
        Get
            Return Me.m_RegistGroupNameList
        End Get
        Set(ByVal value As AppOption.RegistGroup.CRegistGroupList)
            ' Assigning a group list saves it immediately.
            Me.m_RegistGroupNameList = value
            m_RegistGroupNameList.Save()
        End Set
    End Property

    ''' <summary>
    ''' Returns the name of the first group marked IsDefault, or "" when none is marked.
    ''' </summary>
    Public ReadOnly Property DefaultGroupName As String
        Get
            For Each obj As Object In m_RegistGroupNameList
                Dim item As AppOption.RegistGroup.CRegistGroup = DirectCast(obj, AppOption.RegistGroup.CRegistGroup)
                If item.IsDefault Then
                    Return item.GroupName
                End If
            Next
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Throws away the cached setting by building a fresh instance.
    ''' </summary>
    Public Sub ReloadAutoProtectSetting()
        m_AutoProtectSetting = New AppOption.AutoProtect.CProtectSetting
    End Sub

    Public Property AutoProtectSetting As AppOption.AutoProtect.CProtectSetting
        Get
            ' Created lazily on first read, so the getter never returns Nothing.
            If Me.m_AutoProtectSetting Is Nothing Then
                Me.m_AutoProtectSetting = New AppOption.AutoProtect.CProtectSetting
            End If
            Return Me.m_AutoProtectSetting
        End Get
        Set(ByVal value As AppOption.AutoProtect.CProtectSetting)
            Me.m_AutoProtectSetting = value
            ' Assigning the setting saves it at once.
            Me.m_AutoProtectSetting.Save()
        End Set
    End Property

    ''' <summary>
    ''' Linear search using ordinal, case-sensitive String.Equals. It returns Nothing when no
    ''' factory matches and throws when pluginid is Nothing.
    ''' </summary>
    Public Function GetPluginFactory(ByVal pluginid As String) As CPluginFactory
        For Each factory As CPluginFactory In Me.m_PluginFactoryList
            If (pluginid.Equals(factory.PluginID)) Then
                Return factory
            End If
        Next
        Return Nothing
    End Function
    Public Function GetAccessHistory(ByVal maxCount As Integer) As List(Of Bean)
        Return Me.m_AccessHistoryManager.GetAccessHistory(maxCount)
    End Function

    Public Function GetAccessHistory(ByVal maxCount As Integer, ByVal start As DateTime, ByVal endto As DateTime) As List(Of Bean)
        Return Me.m_AccessHistoryManager.GetAccessHistory(maxCount, start, endto)
    End Function

    Public ReadOnly Property ActionLabelList As Hashtable
        Get
            Return Me.m_ActionManifestManager.ActionLabelList
        End Get
    End Property

    ''' <summary>
    ''' Builds a new list on each read, keeping the actions whose extensioncategoryid equals
    ''' categoryid exactly.
    ''' </summary>
    Public ReadOnly Property OtherAdvancedActionManifest(ByVal categoryid As String) As List(Of CAction)
        Get
            Dim retVal As New List(Of CAction)
            For Each item As CAction In Me.m_ActionManifestManager.OtherAdvancedActionManifest
                If categoryid.Equals(item.extensioncategoryid) Then
                    retVal.Add(item)
                End If
            Next
            Return retVal
        End Get
    End Property
    Public ReadOnly Property OtherAdvancedActionCategoryList As Collections.Specialized.StringCollection
        Get
            Return Me.m_ActionManifestManager.OtherAdvancedActionCategoryList
        End Get
    End Property
    Public ReadOnly Property OtherAdvancedActionLabelTable As Collections.Hashtable
        Get
            Return Me.m_ActionManifestManager.OtherAdvancedActionLabelTable
        End Get
    End Property

    Public ReadOnly Property ItemNameList As Collections.Specialized.StringCollection
        Get
            Return Me.m_DeviceListManager.ItemNameList
        End Get
    End Property
    Public ReadOnly Property ItemLabelTable As Collections.Hashtable
        Get
            Return Me.m_DeviceListManager.ItemLabelTable
        End Get
    End Property

    Public ReadOnly Property IsFirstLaunch As Boolean
        Get
            Return m_FirstLaunch
        End Get
    End Property


    ''' <summary>
    ''' Splits the stored column list on ';' and keeps empty entries; for example, "Name;IP;" gives
    ''' "Name", "IP" and "".
    ''' </summary>
    Public Function GetDeviceViewItemList() As Collections.Specialized.StringCollection
        Dim retVal As String = m_AppContext.GetValueAsString("DeviceViewColNameList")

        Dim DeviceViewColNameArray() As String = retVal.Split(";"c)
        Dim DeviceViewColNameList As New Collections.Specialized.StringCollection
        For Each s As String In DeviceViewColNameArray
            DeviceViewColNameList.Add(s)
        Next
        Return DeviceViewColNameList
    End Function

    ''' <summary>
    ''' Runs before the splash and main form appear; returning False ends the process. The mutex is
    ''' requested with initial ownership, and createdNew is False when another process already holds
    ''' that name.
    ''' </summary>
    Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean

        'Windowsの複数起動は許可しない
        m = New System.Threading.Mutex(True, "psdav4", createdNew)
        If (createdNew = False) Then 'すでに起動していると判断する
            'プロセスは終了します
            Return False
        End If

        '********************************************************
        '　スプラッシュスクリーンの表示時間を決める　
        '********************************************************
        Me.MinimumSplashScreenDisplayTime = 3000

        '有効なネットワークが利用可能かを事前に判定
        Try
            ' An unusable adapter and a failing check lead to the same message and exit.
            Dim bEnableNIC As Boolean = DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer.KeyControl.IsEnableNIC()
            If (Not bEnableNIC) Then '利用できるNICがなかったら…
                MessageBox.Show(My.Resources.Resources.MESSAGE_ERROR_DISABLENIC, Me.Info.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.Resources.MESSAGE_ERROR_DISABLENIC, Me.Info.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End Try
        ' Hands off to the framework's own initialization, which continues startup.
        Return MyBase.OnInitialize(commandLineArgs)

    End Function

    ''' <summary>
    ''' Reads the "Lang" value from the machine-wide key, opened read-only, with "en" as the
    ''' default. If the key is missing, rk is Nothing, the read throws, the exception is caught and
    ''' "en" is kept. A name CultureInfo rejects falls back to the installed UI culture.
    ''' </summary>
    Private Function getUserCulture() As Global.System.Globalization.CultureInfo
        Dim keyname As String = "SOFTWARE\DRADEVIO\PSDAV2"
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(keyname, False)

        Dim sLang As String = "en"
        Dim culture As Global.System.Globalization.CultureInfo = Nothing

        Try
            sLang = Convert.ToString(rk.GetValue("Lang"))
        Catch ex As Exception
        Finally
            If rk IsNot Nothing Then
                rk.Close()
            End If
        End Try

        Try
            culture = New System.Globalization.CultureInfo(sLang)
        Catch ex As Exception
            culture = Global.System.Globalization.CultureInfo.InstalledUICulture
        End Try

        Return culture
    End Function


    ''' <summary>
    ''' Scans the open forms and returns the first MDIMainForm, or Nothing when none is open.
    ''' </summary>
    Friend Function GetMdiMainForm() As MDIMainForm
        For Each openForm As System.Windows.Forms.Form In Global.System.Windows.Forms.Application.OpenForms
            If TypeOf (openForm) Is MDIMainForm Then
                Return DirectCast(openForm, MDIMainForm)
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property ProductName As String
        Get
            Return MyApp.Info.ProductName
        End Get
    End Property

    Public ReadOnly Property ProductVersion As String
        Get
            Return MyApp.Info.Version.ToString()
        End Get
    End Property

    Public ReadOnly Property StartupPath As String
        Get
            ' Returns the folder that holds the running executable.
            Return System.Windows.Forms.Application.StartupPath
        End Get
    End Property

    Public ReadOnly Property InstalledCulture As system.globalization.CultureInfo
        Get
            Return Me.m_InstalledCulture
        End Get
    End Property

End Class
