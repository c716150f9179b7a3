' Event arguments that carry an action, a list of selected device strings and an AutoExec flag.
' They start as a new CAction, an empty collection and False. Setters store the given objects as
' they are, so whoever raises the event and its handlers work on the same instances.
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

Namespace UI.UIEvent
Public Class CLaunchEvent
    Inherits System.EventArgs
    Private m_Action As New CAction()
    Private m_SelectedDeviceList As New Specialized.StringCollection

    Private m_AutoExec As Boolean = False

#Region "property"

    Public Property Action() As CAction
        Get
            Return m_Action
        End Get
        Set(ByVal value As CAction)
            m_Action = value
        End Set
    End Property

    Public Property SelectedDeviceList() As Specialized.StringCollection
        Get
            Return m_SelectedDeviceList
        End Get
        Set(ByVal value As Specialized.StringCollection)
            m_SelectedDeviceList = value
        End Set
    End Property

    Public Property AutoExec() As Boolean
        Get
            Return m_AutoExec
        End Get
        Set(ByVal value As Boolean)
            m_AutoExec = value
        End Set
    End Property

#End Region

End Class
End Namespace
