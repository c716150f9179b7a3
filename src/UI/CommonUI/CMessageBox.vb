' Shared wrappers around MessageBox.Show that fix the buttons and icon for each kind of message,
' so callers pass only the text. Confirmations use Application.ProductName as the caption with an
' OK button and information icon; warnings and errors take their caption from
' CMessage.GetMessageBoxTitle.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.CommonUI
Public Class CMessageBox
    Public Enum EFileType As Integer
        ACCESSLIMIT
        BACKUP
    End Enum

    Public Shared Sub ShowConfirm(ByVal sMessage As String)
        Dim sCaption As String = Application.ProductName
        MessageBox.Show(sMessage, _
                        sCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The two parts are shown on separate lines, joined with a carriage return and line feed.
    ''' </summary>
    Public Shared Sub ShowConfirm(ByVal sMessage1 As String, ByVal sMessage2 As String)
        Dim sCaption As String = Application.ProductName
        MessageBox.Show(sMessage1 & vbCrLf & sMessage2, _
                        sCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    Public Shared Sub ShowWarning(ByVal sMessage As String)
        Dim sCaption As String = CMessage.GetMessageBoxTitle()
        MessageBox.Show(sMessage, _
                        sCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning)
    End Sub


    ''' <summary>
    ''' Returns the button clicked, DialogResult.Yes or DialogResult.No; Yes is the default button,
    ''' so Enter answers Yes.
    ''' </summary>
    Public Shared Function ShowYesNoWarning(ByVal sMessage As String) As DialogResult
        Dim sCaption As String = CMessage.GetMessageBoxTitle()
        Return MessageBox.Show(sMessage, _
                        sCaption, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Warning, _
                        MessageBoxDefaultButton.Button1)
    End Function

    Public Shared Sub ShowError(ByVal sMessage As String)
        Dim sCaption As String = CMessage.GetMessageBoxTitle()
        MessageBox.Show(sMessage, _
                        sCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
    End Sub

    Public Shared Sub ShowError(ByVal sMessage As String, ByVal arg0 As String)
        Dim sCaption As String = CMessage.GetMessageBoxTitle()
        ' sMessage is a format string with arg0 filling {0}; literal braces must be doubled, and a
        ' placeholder such as {1} makes String.Format throw a FormatException before any box
        ' appears.
        sMessage = String.Format(sMessage, arg0)

        MessageBox.Show(sMessage, _
                        sCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
    End Sub

End Class
End Namespace
