' Creates the application object, keeps it in the shared MyApp field and runs it with the
' command-line arguments.
#Region "Imports"

#End Region

Module MainModule

    Public MyApp As CMyApp

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> _
    Sub Main(ByVal args() As String)
        Try
            MyApp = New CMyApp()
            MyApp.Run(args)
        Catch ex As Exception
            ' A failure whose type name mentions a refused single instance ends startup quietly;
            ' any other exception is rethrown.
            If ex.GetType().ToString().IndexOf("CantStartSingleInstanceException") >= 0 Then
                Return
            End If
            Throw ex
        End Try
    End Sub

End Module
