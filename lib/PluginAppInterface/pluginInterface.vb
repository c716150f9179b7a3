Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent

' The interfaces between the device manager (the host) and its plugins. Plugins implement them;
' the host creates plugin classes by name and calls them through these.
Namespace pluginInterface

    ''' <summary>A plugin: creates the actions, hooks and device registration panels its manifest names.</summary>
    Public Interface IPlugin
        Inherits IDisposable
        ''' <summary>
        ''' Init receives the host's application context bean and answers with a Boolean.
        ''' </summary>
        Function Init(ByVal appContext As Bean) As Boolean
        ''' <summary>
        ''' ConfirmSelectedDevice and GetAction take the same ids, device beans and selection
        ''' strings. GetAction returns a list, so one request can yield several actions.
        ''' </summary>
        Function ConfirmSelectedDevice(ByVal extensionId As String, ByVal actionId As String, ByVal deviceList As List(Of Bean), ByVal selectedDeviceList As StringCollection) As Boolean
        Function GetAction(ByVal extensionId As String, ByVal actionId As String, ByVal deviceList As List(Of Bean), ByVal selectedDeviceList As StringCollection) As List(Of IAction)
        ''' <summary>
        ''' Each hook getter selects by extension id and hook id, while GetRegistDevicePanel selects
        ''' only by a target category.
        ''' </summary>
        Function GetDeviceImportHook(ByVal extensionId As String, ByVal hookId As String) As IDeviceImportHook
        Function GetTargetDeviceHook(ByVal extensionId As String, ByVal hookId As String) As IIsTargetDeviceHook
        Function GetDeviceDeleteHook(ByVal extensionId As String, ByVal hookId As String) As IDeviceDeleteHook
        Function GetRegistDevicePanel(ByVal targetCategory As String) As IDeviceRegistPanel
    End Interface

    ''' <summary>One run of a plugin function on its target devices.</summary>
    Public Interface IAction
        Inherits IDisposable
        ''' <summary>
        ''' OnAccess and OnExit both carry DeviceAccessEventArgs, whose IsEnd tells start from end.
        ''' The edit-lock and info-changed arguments carry a Result set by the handler, so the
        ''' raising action can read it once RaiseEvent returns.
        ''' </summary>
        Event OnAccess As EventHandler(Of DeviceAccessEventArgs)
        Event OnExit As EventHandler(Of DeviceAccessEventArgs)
        Event OnDeviceInfoEditLock As EventHandler(Of EditLockEventArgs)
        Event OnDeviceInfoChanged As EventHandler(Of DeviceInfoChangedEventArgs)
        Function Init(ByVal appContext As Bean, ByVal accessInfo As Bean) As Boolean
        Function Execute(ByVal parent As Form) As Boolean
        ''' <summary>
        ''' GetLastErrorMessage and GetLastErrorLevel report the most recent error as text and as a
        ''' one-letter level.
        ''' </summary>
        Function GetLastErrorMessage() As String
        ''' <summary>"W" warning, "E" error or "I" information.</summary>
        Function GetLastErrorLevel() As String
        Sub DoQuit()
        Function ConfirmQuit() As Boolean
        Sub ChangeAppContext(ByVal appContext As Bean)
        Sub ChangeWindowState(ByVal state As String)
        ReadOnly Property TargetDeviceList() As StringCollection
        ReadOnly Property PluginId() As String
        ReadOnly Property ExtensionId() As String
        ReadOnly Property ActionId() As String
    End Interface

    ''' <summary>A page of the device edit dialog.</summary>
    Public Interface IDeviceRegistPanel
        Sub SetTargetData(ByVal target As Bean)
        ''' <summary>
        ''' UpdateTargetData takes the target bean and an isClosing flag and answers with a Boolean.
        ''' GetErrorMessage and GetErrorControl return a text and a Control.
        ''' </summary>
        Function UpdateTargetData(ByVal target As Bean, ByVal isClosing As Boolean) As Boolean
        Function GetErrorMessage() As String
        Function GetErrorControl() As Control
    End Interface

    Public Interface IDeviceDeleteHook
        ''' <summary>
        ''' Init gets the device beans, while ConfirmDelete and Deleted get key lists as strings;
        ''' only ConfirmDelete answers, with a Boolean.
        ''' </summary>
        Sub Init(ByVal appContext As Bean, ByVal deviceList As List(Of Bean))
        Function ConfirmDelete(ByVal deleteKeyList As StringCollection) As Boolean
        Sub Deleted(ByVal deletedKeyList As StringCollection)
    End Interface

    Public Interface IDeviceImportHook
        ''' <summary>
        ''' Init receives a template bean for new devices and returns a Boolean. The other two pass
        ''' lists of device beans out to and in from the host.
        ''' </summary>
        Function Init(ByVal appContext As Bean, ByVal newDeviceTemplate As Bean) As Boolean
        Function GetOldVersionDeviceList() As List(Of Bean)
        Sub NotifyRegisteredDevice(ByVal registeredDeviceList As List(Of Bean))
    End Interface

    Public Interface IIsTargetDeviceHook
        ''' <summary>
        ''' One Boolean answer covers the whole list of devices.
        ''' </summary>
        Function IsTarget(ByVal deviceList As List(Of Bean)) As Boolean
    End Interface

End Namespace
