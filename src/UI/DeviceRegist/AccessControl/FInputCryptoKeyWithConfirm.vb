Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.My.Resources
Namespace UI.DeviceRegist.AccessControl
''' <summary>
''' UI설정화면에서 입력 확인화면
''' </summary>
''' <remarks></remarks>
Public Class FInputCryptoKeyWithConfirm

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Only equality is tested here, so two empty limit boxes pass.
        If Me.txtPassword.Text.Equals(Me.txtPasswordConfirm.Text) = False Then
            ' 설정된 비밀번호가 서로 상이한 경우
            Me.txtPassword.Focus()
            MessageBox.Show(COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Resetting to None means this click does not end the dialog with a result.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        ' This runs before the edit pair's match test, so two empty edit boxes get the
        ' required-field message instead of passing as equal.
        If Me.txtEditPassword.Text.Length = 0 Then
            ' Editのパスワードは必須
            Me.txtEditPassword.Focus()
            MessageBox.Show(COMMON_INPUTERROR_REQUIRED, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If Me.txtEditPassword.Text.Equals(Me.txtEditPasswordConfirm.Text) = False Then
            ' 설정된 비밀번호가 서로 상이한 경우
            Me.txtEditPassword.Focus()
            MessageBox.Show(COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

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

    Private Sub FInputCryptoKeyWithConfirm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' 초기화
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        CCommonUI.InitLabel(New Control() {lblEditPasssword_Acs, lblEditPasswordConfirm_Acs, lblPasssword_Acs, lblPasswordConfirm_Acs}, _
        New Control() {lblEditPasssword_Acs, lblEditPasswordConfirm_Acs})
        Try
            ' Each label's designed text serves as a format string, with 32 filling {0}. If
            ' formatting throws, the empty Catch ignores it and any label not yet formatted keeps
            ' its designed text.
            lblCryptoKeyComment.Text = String.Format(lblCryptoKeyComment.Text, 32)
            lblEditCryptoKeyComment.Text = String.Format(lblEditCryptoKeyComment.Text, 32)
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
