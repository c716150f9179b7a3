' Lock dialog that stays open until the typed password passes the application's auto-protect
' check. A correct password sets the unlock flag and DialogResult OK; the Closing handler cancels
' any close while the flag is false, and KeyDown marks Alt+F4 as handled.
Namespace UI.CommonUI
Public Class FProtect

    ''' <summary>
    ''' Read by the Closing handler; only a matching password sets it True.
    ''' </summary>
    Private bolUnlockOK As Boolean = False

    Private Sub OK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim protectSetting As AppOption.AutoProtect.CProtectSetting = MainModule.MyApp.AutoProtectSetting
        Dim isMatch = protectSetting.checkPassword(Me.txtPassword.Text)
        If isMatch Then
            Me.bolUnlockOK = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.lblMessage.Visible = False
        Else
            ' Mismatch: show the error, refocus the box and keep the flag False so closing stays
            ' blocked.
            Me.lblMessage.Visible = True
            Me.txtPassword.Focus()
            Me.bolUnlockOK = False
        End If

    End Sub

    Private Sub FProtect_KeyDown(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If
    End Sub

    Private Sub FProtect_Closing(sender As Object, _
                         e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Me.bolUnlockOK Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub FProtect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' The label content is taken from the resource file. 
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblPassword_Acs}, Nothing)

    End Sub
End Class
End Namespace
