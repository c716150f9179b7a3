' Runs a modal dialog for the first-time auto-protect setup: it loads the current values from a
' CProtectSetting into an on/off radio pair, a password box and a timeout combo box, then writes
' them back and saves them on OK. The form's Load event fills the controls through myInit. The
' radio-button handler enables or disables the password panel. btnOK_Click checks the input before
' copying the UseProtect, TimeoutMinutes and Password properties into the shared protectSetting
' instance and calling Save.
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.AutoProtect
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Namespace UI.AppOptionUI.AutoProtect
Public Class FInitialSetting
    '========================================
    ' Contents
    '========================================
    Private protectSetting As New CProtectSetting

    '========================================
    ' UseProtect
    '========================================
    Public Property UseProtect() As Boolean
        Get

            ' The Off radio button is not read; protection counts as on only while the On button
            ' is checked.
            Return Me.rbtProtectOn_Acs.Checked

        End Get
        Set(ByVal value As Boolean)

            If value = True Then
                Me.rbtProtectOn_Acs.Checked = True
                Me.rbtProtectOff_Acs.Checked = False
            Else
                Me.rbtProtectOn_Acs.Checked = False
                Me.rbtProtectOff_Acs.Checked = True
            End If

        End Set
    End Property

    '========================================
    ' Password
    '========================================
    Public Property Password() As String
        Get

            Return Me.txtPassword.Text

        End Get
        Set(ByVal value As String)

            Me.txtPassword.Text = value

        End Set
    End Property

    '========================================
    ' TimeoutMinutes
    '========================================
    Public Property TimeoutMinutes() As Integer
        Get

            ' This works because the combo items are added in the same order as lstTimeout, so the
            ' selected index also points into this array.
            Return Me.lstTimeout(Me.cmbTimeOut.SelectedIndex)

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Private lstTimeout() As Integer

    '========================================
    ' Initialize
    '========================================
    Private Sub myInit()

        ' The value -1 means the saved timeout was not found in the list.
        Dim defaltIndex As Integer = -1

        '○ Timeout
        Me.lstTimeout = Me.protectSetting.TimeoutList

        Dim items As System.Windows.Forms.ComboBox.ObjectCollection = Me.cmbTimeOut.Items

        For i As Integer = 0 To Me.lstTimeout.Length - 1

            ' Each entry is shown as the text from ConvertTimeoutExpression, while lstTimeout
            ' keeps the raw minute values in the same order.
            items.Add(CProtectSetting.ConvertTimeoutExpression(Me.lstTimeout(i)))

            'Default値が見つかったら記憶する
            If (Me.lstTimeout(i) = Me.protectSetting.TimeoutMinutes) Then
                defaltIndex = i
            End If

        Next
        items = Nothing

        'Default値が見つかっていれば設定する
        If (defaltIndex > -1) Then
            Me.cmbTimeOut.SelectedIndex = defaltIndex
        Else
            ' If the saved minutes are not among the offered values, the index from the settings
            ' is used instead.
            Me.cmbTimeOut.SelectedIndex = Me.protectSetting.DefaultTimeoutIndex
        End If

        '○ Use Protect
        Me.UseProtect = Me.protectSetting.UseProtect

    End Sub

    '========================================
    ' 以下コントロールイベント
    '========================================
    '----------------------------------------
    '  UseProtect_CheckedChanged
    '----------------------------------------
    Private Sub rbtProtectOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtProtectOff_Acs.CheckedChanged, rbtProtectOn_Acs.CheckedChanged

        ' Both radio buttons share this handler, so the panel always follows the On button.
        If Me.rbtProtectOn_Acs.Checked = True Then
            Me.pnlProtectSetting.Enabled = True
        Else
            ' Clearing both boxes on Off means a later save stores empty password text.
            Me.txtPassword.Text = ""
            Me.txtPasswordRetype.Text = ""
            Me.pnlProtectSetting.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' DialogResult is reset to None first, so each validation failure that exits early leaves the
    ''' modal dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '○ Dialog Return値セット
        Me.DialogResult = DialogResult.None

        '○ 入力チェック
        '1)ASCII 範囲外文字チェック.
        If Not CCheckUtil.IsAscii(Me.txtPassword.Text) Then
            ' The ASCII check applies even when protection is off.
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPassword.Focus()
            Exit Sub
        End If
        If Me.UseProtect Then

            '2)Password
            'a)文字数チェック
            If (Me.Password.Length < 4) Then
                ' For example, "abc" is rejected and "abcd" passes.
                MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_LETTER4, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'b)連続文字数チェック: 入力チェック不要
            'c)使用可能?: 入力チェック不要
            'd)再入力チェック
            If (Me.Password <> Me.txtPasswordRetype.Text) Then
                MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If

        '○ ファイル保存
        With Me.protectSetting

            '1)Use Protect
            .UseProtect = Me.UseProtect
            '2)Timeout
            .TimeoutMinutes = Me.TimeoutMinutes
            '3)Password
            .Password = Me.Password
            '4)SAVE
            .Save()

        End With
        ' The settings have been saved at this point, and the field is released just before the
        ' dialog closes with OK.
        Me.protectSetting = Nothing

        '○ Dialog Return値セット
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    '========================================
    ' Form Load
    '========================================
    Private Sub FInitialSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '○ Init UI
        InitFormCommonUi(Me, Me.ToolTip1)

        InitLabel(New Control() {Me.lblPassword_Acs, Me.lblConfirmPassword_Acs, Me.lblTimeout_Acs}, Nothing)

        '○ Init Data
        Me.myInit()

    End Sub

End Class
End Namespace
