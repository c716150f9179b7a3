Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface

' Stand-in plugin: the device manager hosts plugins that no repository holds, so this one offers
' one extension of each point the host handles (plugin.xml) and does the least that lets the
' host's code run. Its function window lists the selected devices, reports its access, locks a
' device, changes its "SampleNote" and releases it; the hooks accept, record, or hand back two
' earlier-version devices. Shared lists keep what the host told it.

''' <summary>The plugin class the manifest names: creates its actions, hooks and device page.</summary>
Public Class CSamplePlugin
    Implements IPlugin, IDisposable

    ''' <summary>Keys the host reported as deleted, and copies of the devices it registered from the import hook.</summary>
    Public Shared ReadOnly DeletedKeys As New StringCollection
    Public Shared ReadOnly RegisteredFromImport As New List(Of Bean)

    Private m_Context As Bean

    Public Function Init(ByVal appContext As Bean) As Boolean Implements IPlugin.Init
        m_Context = appContext
        Return True
    End Function

    Public Function ConfirmSelectedDevice(ByVal extensionId As String, ByVal actionId As String, ByVal deviceList As List(Of Bean), ByVal selectedDeviceList As StringCollection) As Boolean Implements IPlugin.ConfirmSelectedDevice
        Return True
    End Function

    Public Function GetAction(ByVal extensionId As String, ByVal actionId As String, ByVal deviceList As List(Of Bean), ByVal selectedDeviceList As StringCollection) As List(Of IAction) Implements IPlugin.GetAction
        Return New List(Of IAction) From {New FSampleAction(m_Context.GetValueAsString("pluginid"), extensionId, actionId, deviceList, selectedDeviceList)}
    End Function

    Public Function GetDeviceImportHook(ByVal extensionId As String, ByVal hookId As String) As IDeviceImportHook Implements IPlugin.GetDeviceImportHook
        Return New CSampleHooks()
    End Function

    Public Function GetTargetDeviceHook(ByVal extensionId As String, ByVal hookId As String) As IIsTargetDeviceHook Implements IPlugin.GetTargetDeviceHook
        Return New CSampleHooks()
    End Function

    Public Function GetDeviceDeleteHook(ByVal extensionId As String, ByVal hookId As String) As IDeviceDeleteHook Implements IPlugin.GetDeviceDeleteHook
        Return New CSampleHooks()
    End Function

    Public Function GetRegistDevicePanel(ByVal targetCategory As String) As IDeviceRegistPanel Implements IPlugin.GetRegistDevicePanel
        Return New CSamplePanel()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

''' <summary>The hooks: the target hook accepts, the delete hook asks nothing and records, the import hook hands back two devices.</summary>
Public Class CSampleHooks
    Implements IDeviceImportHook, IIsTargetDeviceHook, IDeviceDeleteHook

    Private m_Template As Bean

    Public Function IsTarget(ByVal deviceList As List(Of Bean)) As Boolean Implements IIsTargetDeviceHook.IsTarget
        Return True
    End Function

    Public Sub InitDelete(ByVal appContext As Bean, ByVal deviceList As List(Of Bean)) Implements IDeviceDeleteHook.Init
    End Sub

    Public Function ConfirmDelete(ByVal deleteKeyList As StringCollection) As Boolean Implements IDeviceDeleteHook.ConfirmDelete
        Return True
    End Function

    Public Sub Deleted(ByVal deletedKeyList As StringCollection) Implements IDeviceDeleteHook.Deleted
        For Each key As String In deletedKeyList
            CSamplePlugin.DeletedKeys.Add(key)
        Next
    End Sub

    Public Function InitImport(ByVal appContext As Bean, ByVal newDeviceTemplate As Bean) As Boolean Implements IDeviceImportHook.Init
        m_Template = newDeviceTemplate
        Return True
    End Function

    ''' <summary>The two stand-in printers as an earlier version knew them, by address only, each under its own key.</summary>
    Public Function GetOldVersionDeviceList() As List(Of Bean) Implements IDeviceImportHook.GetOldVersionDeviceList
        Dim result As New List(Of Bean)
        For Each address As String In {"127.0.0.2", "127.0.0.3"}
            Dim device As Bean = m_Template.Copy()
            device.SetValue("Key", Guid.NewGuid().ToString("N"))
            device.SetValue("HostAddress", address)
            device.SetValue("IPv4", address)
            device.SetValue("RegistrationName", "Earlier " & address)
            result.Add(device)
        Next
        Return result
    End Function

    Public Sub NotifyRegisteredDevice(ByVal registeredDeviceList As List(Of Bean)) Implements IDeviceImportHook.NotifyRegisteredDevice
        CSamplePlugin.RegisteredFromImport.AddRange(registeredDeviceList.ConvertAll(Function(d) d.Copy()))
    End Sub
End Class

''' <summary>The device editor's page: the device's "SampleNote".</summary>
Public Class CSamplePanel
    Inherits UserControl
    Implements IDeviceRegistPanel

    Friend ReadOnly txtNote As New TextBox With {.Left = 10, .Top = 10, .Width = 250}

    Public Sub New()
        Controls.Add(txtNote)
    End Sub

    Public Sub SetTargetData(ByVal target As Bean) Implements IDeviceRegistPanel.SetTargetData
        txtNote.Text = target.GetValueAsString("SampleNote")
    End Sub

    Public Function UpdateTargetData(ByVal target As Bean, ByVal isClosing As Boolean) As Boolean Implements IDeviceRegistPanel.UpdateTargetData
        target.SetValue("SampleNote", txtNote.Text)
        Return True
    End Function

    Public Function GetErrorMessage() As String Implements IDeviceRegistPanel.GetErrorMessage
        Return ""
    End Function

    Public Function GetErrorControl() As Control Implements IDeviceRegistPanel.GetErrorControl
        Return txtNote
    End Function
End Class

''' <summary>
''' Every action of the stand-in: a window listing the target devices. The host shows it as an
''' MDI child for an internal action; otherwise Execute shows it. While it is open it has reported
''' the access start, changed the first device's "SampleNote" and holds that device's edit lock;
''' closing unlocks it and reports the access end and the exit.
''' </summary>
Public Class FSampleAction
    Inherits Form
    Implements IAction

    Public Event OnAccess As EventHandler(Of DeviceAccessEventArgs) Implements IAction.OnAccess
    Public Event OnExit As EventHandler(Of DeviceAccessEventArgs) Implements IAction.OnExit
    Public Event OnDeviceInfoEditLock As EventHandler(Of EditLockEventArgs) Implements IAction.OnDeviceInfoEditLock
    Public Event OnDeviceInfoChanged As EventHandler(Of DeviceInfoChangedEventArgs) Implements IAction.OnDeviceInfoChanged

    Private ReadOnly m_PluginId, m_ExtensionId, m_ActionId As String
    Private ReadOnly m_Devices As New List(Of Bean)
    Private ReadOnly m_Targets As New StringCollection
    Private m_AccessInfo As Bean
    Friend ReadOnly lstDevices As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal pluginId As String, ByVal extensionId As String, ByVal actionId As String, ByVal deviceList As List(Of Bean), ByVal selected As StringCollection)
        m_PluginId = pluginId
        m_ExtensionId = extensionId
        m_ActionId = actionId
        For Each device As Bean In deviceList
            If selected Is Nothing OrElse selected.Contains(device.GetValueAsString("Key")) Then
                m_Devices.Add(device)
                m_Targets.Add(device.GetValueAsString("Key"))
                lstDevices.Items.Add(device.GetValueAsString("RegistrationName"))
            End If
        Next
        Text = "Sample: " & actionId
        Controls.Add(lstDevices)
    End Sub

    Public Function Init(ByVal appContext As Bean, ByVal accessInfo As Bean) As Boolean Implements IAction.Init
        m_AccessInfo = accessInfo
        Return True
    End Function

    Public Function Execute(ByVal parent As Form) As Boolean Implements IAction.Execute
        If m_AccessInfo IsNot Nothing AndAlso m_Devices.Count > 0 Then
            Dim device As Bean = m_Devices(0)
            Dim key As String = device.GetValueAsString("Key")
            m_AccessInfo.SetValue("Key", key)
            m_AccessInfo.SetValue("StartDatetime", DateTime.Now)
            RaiseEvent OnAccess(Me, New DeviceAccessEventArgs(m_AccessInfo, False))
            RaiseEvent OnDeviceInfoEditLock(Me, New EditLockEventArgs(key, m_PluginId, m_ExtensionId, m_ActionId, False))
            Dim changed As Bean = device.Copy()
            changed.SetValue("SampleNote", "Seen by " & m_ActionId)
            RaiseEvent OnDeviceInfoChanged(Me, New DeviceInfoChangedEventArgs(changed, New StringCollection From {"SampleNote"}))
        End If
        If MdiParent Is Nothing Then
            Show()
        End If
        Return True
    End Function

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        If m_AccessInfo IsNot Nothing AndAlso m_Devices.Count > 0 Then
            RaiseEvent OnDeviceInfoEditLock(Me, New EditLockEventArgs(m_Targets(0), m_PluginId, m_ExtensionId, m_ActionId, True))
            m_AccessInfo.SetValue("EndDatetime", DateTime.Now)
            m_AccessInfo.SetValue("IsRunning", False)
            RaiseEvent OnAccess(Me, New DeviceAccessEventArgs(m_AccessInfo, True))
        End If
        RaiseEvent OnExit(Me, New DeviceAccessEventArgs(m_AccessInfo, True))
    End Sub

    Public Function GetLastErrorMessage() As String Implements IAction.GetLastErrorMessage
        Return ""
    End Function

    Public Function GetLastErrorLevel() As String Implements IAction.GetLastErrorLevel
        Return "I"
    End Function

    Public Sub DoQuit() Implements IAction.DoQuit
        Close()
    End Sub

    Public Function ConfirmQuit() As Boolean Implements IAction.ConfirmQuit
        Return True
    End Function

    Public Sub ChangeAppContext(ByVal appContext As Bean) Implements IAction.ChangeAppContext
    End Sub

    Public Sub ChangeWindowState(ByVal state As String) Implements IAction.ChangeWindowState
        Activate()
    End Sub

    Public ReadOnly Property TargetDeviceList As StringCollection Implements IAction.TargetDeviceList
        Get
            Return m_Targets
        End Get
    End Property

    Public ReadOnly Property PluginId As String Implements IAction.PluginId
        Get
            Return m_PluginId
        End Get
    End Property

    Public ReadOnly Property ExtensionId As String Implements IAction.ExtensionId
        Get
            Return m_ExtensionId
        End Get
    End Property

    Public ReadOnly Property ActionId As String Implements IAction.ActionId
        Get
            Return m_ActionId
        End Get
    End Property
End Class
