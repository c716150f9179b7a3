Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.CommonUI
Public Class FCommonProgress

    Public Delegate Sub EventDelegate()
    Dim startDelegate As EventDelegate
    Dim myThread As System.Threading.Thread
    Const TIMER_INTERVAL As Integer = 100
    Const PROGRESS_VALUE As Integer = 10
    Dim myTaskEnd As Boolean = False
    Dim m_ProcessingTime As Integer = 30
    Const THREAD_ABORT_WAIT_TIME As Integer = 2500

    ''' <summary>
    ''' Set this before showing the form, because without a delegate no thread starts and the first
    ''' tick closes the dialog with Yes.
    ''' </summary>
    Public Sub setStartProc(ByVal _proc As EventDelegate)
        startDelegate = _proc
    End Sub

    Private Sub FCommonProgress_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>This procedure set current processing status to show on Message Textbox</summary>
    ''' <remarks></remarks>
    Public Sub SetStatusString(ByVal _text As String)
        Me.lblDescription.Text = _text
    End Sub

    Private Sub FCommonProgress_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Call UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

        Me.ControlBox = False
        ' Fill time is the processing time plus 5 seconds: the default 30 gives (30 + 5) * 10 * 10
        ' = 3500, and at 10 per 100 ms tick the bar fills after 350 ticks, or 35 s.
        Me.ProgressBar1.Maximum = (m_ProcessingTime + 5) * PROGRESS_VALUE * PROGRESS_VALUE
        Me.Timer1.Interval = TIMER_INTERVAL
        Me.Timer1.Start()
        If startDelegate IsNot Nothing Then
            myThread = New System.Threading.Thread(AddressOf executeStart)
            myThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Set the process time needed before progress reach 100%<br/>
    ''' Setup the initial process time will avoid progress reach 100% before the actual process end<br/>
    ''' The process time can be adjusted during the actual process to covert the actual process time
    ''' </summary>
    ''' <param name="value">Process time in seconds</param>
    ''' <remarks></remarks>
    Public Sub SetInitializeProcessingTime(ByVal value As Integer)
        ' The value is read only in Load, so it has to be set before the form is shown.
        Me.m_ProcessingTime = value
    End Sub

    Private Sub executeStart()
        ' This runs on the worker thread, and the dialog closes with Yes only after TaskEnd has
        ' been called.
        Try
            startDelegate.Invoke()
        Catch ex As System.Threading.ThreadAbortException
            ' Abort comes from the timer or Cancel, which handle closing themselves.
        Catch ex As Exception
            ' A failed task still ends, so the dialog is allowed to close.
            TaskEnd()
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Yes means no worker was started, or the worker exited after TaskEnd.
            If (myThread Is Nothing) OrElse ((Not myThread.IsAlive) AndAlso (myTaskEnd)) Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Me.Close()
            Else
                If myTaskEnd Then
                    If myThread IsNot Nothing Then
                        Try
                            'block cancel button when thread abort require because the process should not be able to cancel while comment set
                            Me.btnCancel.Enabled = False
                            ' TaskEnd arrived while the worker is still alive, so it is aborted
                            ' and the UI thread waits 2.5 s before closing.
                            myThread.Abort()
                            System.Threading.Thread.Sleep(THREAD_ABORT_WAIT_TIME)
                        Catch ex As Exception
                            System.Threading.Thread.Sleep(THREAD_ABORT_WAIT_TIME)
                        Finally
                            myThread = Nothing
                        End Try
                    End If
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Me.Close()
                Else
                    If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then
                        ' Value must not exceed Maximum, and since Maximum is always a multiple of
                        ' 10 the bar lands exactly on it.
                        Me.ProgressBar1.Value += PROGRESS_VALUE
                    End If
                End If
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Public Sub TaskEnd()
        ' The timer acts on this flag at its next 100 ms tick.
        myTaskEnd = True
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        'Keeps Cancel from being clicked again while the setting process is waited for
        Me.btnCancel.Enabled = False

        'Block Cancel button from user while abort the process
        Try
            ' The button is disabled first so a second click cannot start another abort while the
            ' UI thread sleeps.
            If ((Not myThread Is Nothing) AndAlso myThread.IsAlive) Then
                myThread.Abort()
                System.Threading.Thread.Sleep(THREAD_ABORT_WAIT_TIME)
            End If
        Catch ex As Exception
            Try
                System.Threading.Thread.Sleep(THREAD_ABORT_WAIT_TIME)
            Catch ex2 As Exception
            End Try
        End Try

        Try
            Dim cntWait As Integer = 0
            ' This polls up to 21 times at 500 ms, about 10.5 s, for the worker to exit, and any
            ' exception skips the rest of the wait.
            Do While 20 >= cntWait
                System.Threading.Thread.Sleep(500)
                If Not myThread.IsAlive Then
                    Exit Do
                End If
                cntWait += 1
            Loop
        Catch ex As Exception

        End Try
        ' Setting the result closes the modal dialog with Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
End Namespace
