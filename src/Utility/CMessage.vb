Namespace Utility
''' <summary>
''' Shared helpers: a fixed message table, the product title, and dialogs for choosing access-limit
''' files.
''' </summary>
Public Class CMessage
    ''' <summary>
    ''' Message IDs.
    ''' </summary>
    Public Enum EMessageID
        ''' <summary>
        ''' DontDisplayMark has no entry in the table, so GetMessage returns "" for it.
        ''' </summary>
        DoDisplayMark               '' Value = "*"
        DontDisplayMark
    End Enum

    ''' <summary>
    ''' Hash table of messages by Message ID.
    ''' </summary>
    Private Shared m_MessageList As Hashtable

    ''' <summary>
    ''' static initializer.
    ''' </summary>
    Shared Sub New()
        '' Initialize Hash table of messages.
        m_MessageList = New Hashtable
        m_MessageList.Item(EMessageID.DoDisplayMark) = "*"
    End Sub

    ''' <summary>
    ''' Get the message by Message ID.
    ''' </summary>
    Public Shared Function GetMessage(ByVal _MessageID As EMessageID) As String
        ' An unregistered ID gives an empty string, not Nothing or an exception, so callers can
        ' use the result without a null check.
        If Not m_MessageList.Contains(_MessageID) Then
            Return ""
        End If
        ' Convert.ToString turns a stored Nothing into "".
        Return Convert.ToString(m_MessageList.Item(_MessageID))
    End Function

    ''' <summary>
    ''' Get message box title
    ''' </summary>
    ''' <remarks>
    ''' In this title, version number is not contained. Only product name.
    ''' </remarks>
    Public Shared Function GetMessageBoxTitle() As String
        Return "PageScope Data Administrator"
    End Function

    ''' <summary>
    ''' Show the Open File Dialog to Open AccessLimit files.
    ''' </summary>
    Public Shared Function GetAccessLimitFileNameForOpen() As String
        ' Cancel and any exception both return "", so a caller cannot tell a failure from a
        ' cancel.
        Dim dlg As OpenFileDialog = New OpenFileDialog()
        Try
            '' Set filters to the OpenFileDialog
            dlg.Filter = My.Resources.Resources.ResourceManager.GetString("COMMON_FILTER_ACCESSLIMIT")
            '' Set the default extension to OpenFileDialog
            dlg.DefaultExt = "psa"
            '' Set parent directory to OpenFileDialog
            dlg.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            ' Any result other than Cancel is taken as a choice.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                '' Return "" if cancelled
                Return ""
            End If

            '' Return the file name selected
            Return dlg.FileName
        Catch ex As Exception
        Finally
            ' Finally runs on every path, including the early returns inside Try, so the dialog is
            ' always disposed.
            dlg.Dispose()
            dlg = Nothing
        End Try

        '' Return "" in case of error
        Return ""
    End Function

    ''' <summary>
    ''' Show the Save File Dialog to Save AccessLimit files.
    ''' </summary>
    Public Shared Function GetAccessLimitFileNameForSave() As String
        ' Same setup and "" rules as the open dialog.
        Dim dlg As SaveFileDialog = New SaveFileDialog()
        Try
            '' Set filters to the SaveFileDialog
            dlg.Filter = My.Resources.Resources.ResourceManager.GetString("COMMON_FILTER_ACCESSLIMIT")
            '' Set the default extension to SaveFileDialog
            dlg.DefaultExt = "psa"
            '' Set parent directory to SaveFileDialog
            dlg.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                '' Return "" if cancelled
                Return ""
            End If

            '' Return the file name selected
            Return dlg.FileName
        Catch ex As Exception
        Finally
            dlg.Dispose()
            dlg = Nothing
        End Try

        '' Return "" in case of error
        Return ""
    End Function
End Class
End Namespace
