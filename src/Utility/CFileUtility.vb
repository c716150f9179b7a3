' Clears the read-only attribute of an existing file, returning True on success and False when the
' file is missing or the attribute can't be changed.
Imports System.IO

Namespace Utility
Public Class CFileUtility

    Public Shared Function UnsetFileReadOnly( _
        ByVal sFileName As String) As Boolean
        If File.Exists(sFileName) = False Then
            '' Not exists. => no action required.
            Return False
        End If

        Dim fi As FileInfo = New FileInfo(sFileName)
        Try
            fi.IsReadOnly = False
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
End Class
End Namespace
