Namespace AppUtility
''' <summary>
''' Watches the application's keyboard and mouse input. When none came for the timeout, it calls
''' the delegate once on the UI thread and stops until Start.
''' </summary>
Public Class CTimeOutWatcher
    Implements IMessageFilter

    Public Delegate Sub TimeOutDelegate()

    ''' <summary>
    ''' The Win32 keyboard and mouse message ranges; any message inside either range counts as user
    ''' input.
    ''' </summary>
    Private Const WM_KEYFIRST As Integer = &H100
    Private Const WM_KEYLAST As Integer = &H109
    Private Const WM_MOUSEFIRST As Integer = &H200
    Private Const WM_MOUSELAST As Integer = &H20E

    Private m_TimeoutSeconds As Integer
    Private m_Callback As TimeOutDelegate
    Private m_LastInput As DateTime = DateTime.Now
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread once a second, so a 60-second timeout fires
    ''' between 60 and about 61 seconds after the last input.
    ''' </summary>
    Private WithEvents m_Timer As New Timer With {.Interval = 1000}

    Public Sub New(ByVal timeoutSeconds As Integer, ByVal callback As TimeOutDelegate)
        m_TimeoutSeconds = timeoutSeconds
        m_Callback = callback
    End Sub

    Public Sub Start()
        m_LastInput = DateTime.Now
        m_Timer.Start()
    End Sub

    Public Sub StopMonitor()
        m_Timer.Stop()
    End Sub

    Public Sub ResetTimeout(ByVal timeoutSeconds As Integer)
        m_TimeoutSeconds = timeoutSeconds
        ' Only restarts the idle period; a watcher that has already fired stays stopped until
        ' Start.
        m_LastInput = DateTime.Now
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If (m.Msg >= WM_KEYFIRST AndAlso m.Msg <= WM_KEYLAST) OrElse (m.Msg >= WM_MOUSEFIRST AndAlso m.Msg <= WM_MOUSELAST) Then
            m_LastInput = DateTime.Now
        End If
        ' False passes every message on, so the filter only observes; it sees messages only after
        ' Application.AddMessageFilter has registered it.
        Return False
    End Function

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        If (DateTime.Now - m_LastInput).TotalSeconds >= m_TimeoutSeconds Then
            ' Stopping before the callback keeps further ticks from firing it again while the
            ' callback runs, for example while it shows a modal dialog.
            m_Timer.Stop()
            m_Callback()
        End If
    End Sub
End Class
End Namespace
