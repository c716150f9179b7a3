' Lets the user change the auto-protect password on the shared MyApp.AutoProtectSetting object.
' The OK handler runs four checks in a fixed order: the current password, ASCII-only text, a
' minimum length, and a matching retype. The first check that fails shows a warning, moves focus
' to the field at fault and stops. The new password is saved only when every check passes, and
' then the dialog closes with OK.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI


Namespace UI.AppOptionUI.AutoProtect
Public Class FChangePassword

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim setting As AppOption.AutoProtect.CProtectSetting
        setting = MyApp.AutoProtectSetting
        ' The current password is checked before any of the new fields, so a wrong old password is
        ' reported first.
        If Not (setting.checkPassword(txtOldPassword.Text)) Then
            Dim text As String = My.Resources.COMMON_INPUTERROR_CURRENTPASSWORD
            MessageBox.Show(text, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            txtOldPassword.Focus()
            ' Returning here means the password setting is never assigned.
            Return
        End If

        If Not UIUtility.CCheckUtil.IsAscii(txtNewPassword.Text) Then
            Dim text As String = My.Resources.COMMON_INPUTERROR_NOTASCII
            MessageBox.Show(text, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            txtNewPassword.Focus()
            Return
        End If

        ' The length is counted in characters, so "abc" (3) is rejected and "abcd" (4) is
        ' accepted.
        If txtNewPassword.Text.Length < 4 Then
            Dim text As String = My.Resources.COMMON_INPUTERROR_PASSWORD_LETTER4
            MessageBox.Show(text, _
                Application.ProductName, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            txtNewPassword.Focus()
            Return
        End If

        If txtNewPassword.Text <> txtRetypePassword.Text Then
            Dim iMsg As String = My.Resources.COMMON_INPUTERROR_NEWPASSWORD_NOTSAME
            MessageBox.Show(iMsg, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            txtRetypePassword.Focus()
            Return
        End If
        ' This writes to the object returned by MyApp.AutoProtectSetting, so the app-wide setting
        ' changes; the next line only clears the local reference.
        setting.Password = txtNewPassword.Text
        setting = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitFormCommonUi(Me, ToolTip1)
        Call InitLabel(New Control() {lblPassword, lblNewPassword, lblNewPasswordConfirm}, Nothing)
    End Sub
End Class
End Namespace
