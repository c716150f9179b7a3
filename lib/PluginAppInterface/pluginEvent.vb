Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

' Event arguments that plugin actions raise to the host.
Namespace pluginEvent

    ''' <summary>Start (IsEnd False) or end of an access to devices; AccessInfo is an access history bean.</summary>
    Public Class DeviceAccessEventArgs
        Inherits EventArgs
        Public Sub New(ByVal accessInfo As Bean, ByVal isEnd As Boolean)
            Me.AccessInfo = accessInfo
            Me.IsEnd = isEnd
        End Sub
        Public Property AccessInfo As Bean
        Public Property IsEnd As Boolean
    End Class

    ''' <summary>A plugin changed a device; the host copies ChangeItemList ("Name" or "Outer.Inner") into its list and sets Result.</summary>
    Public Class DeviceInfoChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal deviceInfo As Bean, ByVal changeItemList As StringCollection)
            Me.DeviceInfo = deviceInfo
            Me.ChangeItemList = changeItemList
        End Sub
        Public Property DeviceInfo As Bean
        Public Property ChangeItemList As StringCollection
        Public Property Result As Boolean
    End Class

    ''' <summary>A plugin locks (IsUnlock False) or unlocks a device against editing; the host sets Result.</summary>
    Public Class EditLockEventArgs
        Inherits EventArgs
        Public Sub New(ByVal key As String, ByVal pluginID As String, ByVal extensionID As String, ByVal actionID As String, ByVal isUnlock As Boolean)
            Me.Key = key
            Me.PluginID = pluginID
            Me.ExtensionID = extensionID
            Me.ActionID = actionID
            Me.IsUnlock = isUnlock
        End Sub
        Public Property Key As String
        Public Property PluginID As String
        Public Property ExtensionID As String
        Public Property ActionID As String
        Public Property IsUnlock As Boolean
        Public Property Result As Boolean
    End Class

End Namespace
