' Password dialog whose typed text the import wizard reads through EditPassword after closing and
' compares with a device's access-limit password.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI
Namespace UI.DeviceRegist.Import
Public Class FInputEditPassword

    Public ReadOnly Property EditPassword() As String
        Get
            ' Returns the raw text box contents, untrimmed.
            Return Me.txtPassword.Text
        End Get
    End Property

#Region "画面のイベント処理"

#Region "フォームロード"

    Private Sub FInputEditPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '画面初期化
        InitFormCommonUi(Me, Me.ToolTip1)
        InitLabel(New Control() {lblPassword}, New Control() {})

    End Sub
#End Region

#End Region

End Class
End Namespace
