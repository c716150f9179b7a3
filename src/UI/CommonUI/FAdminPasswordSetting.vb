' A dialog that takes an administrator password typed twice, with a checkbox that decides whether
' the password is kept. The checkbox enables the input panel, the OK handler keeps the dialog open
' while the two entries differ, and AdministratorPassword hands out the typed text only when the
' checkbox is set.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.CommonUI
Public Class FAdminPasswordSetting

    ''' <summary>
    ''' get/set the flag of admin password save
    ''' </summary>
    ''' <value>True: Saved, False: Not saved</value>
    ''' <remarks></remarks>
    Public Property IsAdminPasswordSaved() As Boolean
        Get
            Return chkSaveAdminPassword_Acs.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSaveAdminPassword_Acs.Checked = value
        End Set
    End Property

    Public Property AdministratorPassword() As String
        Get
            If chkSaveAdminPassword_Acs.Checked Then
                Return txtAdminPassword.Text
            Else
                ' An unchecked box yields an empty string even if text was typed.
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            txtAdminPassword.Text = value
            ' Filling both boxes lets a preset password pass the OK match check unchanged.
            txtAdminPassword_Confirm.Text = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The entries are compared only when saving is on, so an unchecked dialog closes without
        ' checking.
        If (chkSaveAdminPassword_Acs.Checked AndAlso (Not txtAdminPassword.Text.Equals(txtAdminPassword_Confirm.Text))) Then
            ' Resetting DialogResult to None keeps the dialog open so the entry can be corrected.
            Me.DialogResult = Windows.Forms.DialogResult.None
            txtAdminPassword.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
    End Sub

    Private Sub chkSaveAdminPassword_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveAdminPassword_Acs.CheckedChanged
        pnlAdminPassword.Enabled = chkSaveAdminPassword_Acs.Checked
    End Sub

    Private Sub FAdminPasswordSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        Call UIUtility.CCommonUI.InitLabel(New Control() {lblAdminPassword_Acs, lblAdminPasswordConfirm_Acs}, New Control() {})
    End Sub

End Class
End Namespace
