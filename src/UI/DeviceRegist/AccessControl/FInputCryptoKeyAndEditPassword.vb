' Collects a limit password and an edit password; OK always closes the dialog with
' DialogResult.OK, and the caller then reads both typed texts through the read-only properties,
' with nothing entered being checked.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Namespace UI.DeviceRegist.AccessControl
''' <summary>
''' UI설정화면에서 입력 확인화면
''' </summary>
''' <remarks></remarks>
Public Class FInputCryptoKeyAndEditPassword

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the text box contents as typed, so an empty box yields an empty string.
    ''' </summary>
    Public ReadOnly Property LimitPassword() As String
        Get
            Return Me.txtPassword.Text
        End Get
    End Property
    Public ReadOnly Property EditPassword() As String
        Get
            Return Me.txtEditPassword.Text
        End Get
    End Property


    Private Sub FInputCryptoKeyAndEditPassword_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' 초기화
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        CCommonUI.InitLabel(New Control() {lblPasssword_Acs, lblEditPasssword_Acs}, _
        New Control() {})

    End Sub
End Class
End Namespace
