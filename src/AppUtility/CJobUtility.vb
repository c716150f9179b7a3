Namespace AppUtility
Public Class CJobUtility
    Private Shared s_Count As Integer = 0

    ''' <summary>
    ''' A new job id on each call: the time of the call and a running number.
    ''' </summary>
    Public Shared Function GetJobID() As String
        Dim count As Integer = Threading.Interlocked.Increment(s_Count)
        Return DateTime.Now.ToString("yyyyMMddHHmmssfff") & count.ToString("D4")
    End Function
End Class
End Namespace
