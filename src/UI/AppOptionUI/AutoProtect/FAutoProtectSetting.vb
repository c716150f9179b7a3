' A dialog that turns on automatic protection. On load it takes the shared protect setting from
' MainModule.MyApp, fills the timeout combo box from that setting's timeout list and preselects
' the matching entry. On OK it checks the password, then writes protection on, the chosen timeout
' and the password back into that setting. protectSetting holds the setting from Load until OK
' succeeds.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.AutoProtect


Namespace UI.AppOptionUI.AutoProtect
Public Class FAutoProtectSetting
    Private protectSetting As CProtectSetting

    Public Property Password() As String
        Get
            Return txtPassword.Text
        End Get
        Set(ByVal value As String)
            txtPassword.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The getter turns the combo's selected index back into minutes, because the combo items are
    ''' display text added in the same order as lstTimeout.
    ''' </summary>
    Public Property TimeoutMinutes As Integer
        Get
            Return lstTimeout(cmbTimeOut.SelectedIndex)
        End Get
        Set(value As Integer)

        End Set
    End Property
    Private lstTimeout As Integer()
    Private Sub myInit()

        Dim iIndex As Integer
        Dim normalIndex As Integer = -1
        ' The combo items are added in this array's order, so a combo index is also an index into
        ' lstTimeout.
        lstTimeout = protectSetting.TimeoutList
        With cmbTimeOut.Items
            For iIndex = 0 To lstTimeout.Length - 1
                .Add(CProtectSetting.ConvertTimeoutExpression(lstTimeout(iIndex)))
                If lstTimeout(iIndex) = protectSetting.TimeoutMinutes Then
                    normalIndex = iIndex
                End If
            Next
        End With

        ' If the stored timeout is not in the list (for example list 5, 10, 30 and stored 15),
        ' normalIndex stays -1 and the setting's default index is used.
        If normalIndex > -1 Then
            cmbTimeOut.SelectedIndex = normalIndex
        Else
            cmbTimeOut.SelectedIndex = protectSetting.DefaultTimeoutIndex
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting None keeps the dialog open whenever a check below fails. Only the final line
        ' sets OK.
        DialogResult = Windows.Forms.DialogResult.None

        '检查输入正确性
        If CCheckUtil.IsAscii(Me.txtPassword.Text) = False Then

            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPassword.Focus()
            Return
        End If

        ' A password such as "abc" (length 3) is rejected here.
        If Me.Password.Length < 4 Then

            MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_LETTER4, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPassword.Focus()
            Return
        End If

        If Me.Password <> Me.txtPasswordRetype.Text Then

            MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPassword.Focus()
            Return
        End If

        With protectSetting
            .UseProtect = True
            .TimeoutMinutes = Me.TimeoutMinutes
            .Password = Me.Password
        End With

        protectSetting = Nothing
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Public Sub SetChangeMode()
        Me.btnCancel.Visible = True
        Me.btnCancel.Enabled = True
    End Sub
    Private Sub FAutoProtectSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, ToolTip1)

        CCommonUI.InitLabel(New Control() {lblPassword, lblPasswordConfirm, lbTimeout}, Nothing)

        '初期化
        Me.protectSetting = MainModule.MyApp.AutoProtectSetting

        ' This must run after protectSetting is assigned, because myInit reads the timeout list
        ' and the current timeout from it.
        myInit()

        'フォーカスをパスワードへ設定
        txtPassword.Focus()
    End Sub
End Class
End Namespace
