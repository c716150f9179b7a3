' Lets the user pick a new auto-protect timeout after re-entering the current password. On Load,
' myInit reads TimeoutList, adds one formatted combo item per entry in array order, and preselects
' the current value. On OK, the selected combo index is mapped back to minutes through that same
' array. Because of this, the combo items and lstTimeout must stay parallel.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI


Namespace UI.AppOptionUI.AutoProtect
Public Class FChangeTimeout

    Private protectSetting As AppOption.AutoProtect.CProtectSetting


    ''' <summary>
    ''' This is indexed by cmbTimeOut.SelectedIndex, so it must hold exactly the values added to the
    ''' combo, in the same order.
    ''' </summary>
    Private lstTimeout() As Integer

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim setting As AppOption.AutoProtect.CProtectSetting
        setting = MyApp.AutoProtectSetting
        If Not (setting.checkPassword(txtOldPassword.Text)) Then
            Dim text As String = My.Resources.COMMON_INPUTERROR_CURRENTPASSWORD
            MessageBox.Show(text, _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            ' Setting None keeps the dialog open after a password failure.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If
        ' For example, with TimeoutList {5, 10, 30}, choosing the third item stores 30.
        protectSetting.TimeoutMinutes = lstTimeout(cmbTimeOut.SelectedIndex)
        protectSetting = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub myInit()
        Dim i As Integer
        ' A value of -1 means no list entry equals the current TimeoutMinutes.
        Dim selrIdx As Integer = -1

        protectSetting = MyApp.AutoProtectSetting
        lstTimeout = protectSetting.TimeoutList
        With cmbTimeOut.Items
            For i = 0 To lstTimeout.Length - 1
                .Add(AppOption.AutoProtect.CProtectSetting.ConvertTimeoutExpression(lstTimeout(i)))
                If lstTimeout(i) = protectSetting.TimeoutMinutes Then
                    selrIdx = i
                End If
            Next
        End With

        If selrIdx > -1 Then
            cmbTimeOut.SelectedIndex = selrIdx
        Else
            ' This fallback applies when the current timeout is not in the list, for example 15
            ' with a list of {5, 10, 30}.
            cmbTimeOut.SelectedIndex = protectSetting.DefaultTimeoutIndex
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FChangeTimeout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitFormCommonUi(Me, ToolTip1)
        Call InitLabel(New Control() {lblPassword, lblTimeout}, Nothing)
        Call myInit()
    End Sub
End Class
End Namespace
