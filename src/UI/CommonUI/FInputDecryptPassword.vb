' Dialog for entering a decryption password; on load it applies the shared form setup and
' resource-based label text.
Namespace UI.CommonUI
Public Class FInputDecryptPassword
    ''' <summary>
    ''' Reads and writes the text box directly; no separate copy is kept.
    ''' </summary>
    Public Property Password() As String
        Get
            Return txtPassword.Text
        End Get
        Set(ByVal value As String)
            txtPassword.Text = value
        End Set
    End Property
    Private Sub FInputDecryptPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' The label content is taken from the resource file. 
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblAdminPassword_Acs}, Nothing)

    End Sub
End Class
End Namespace
