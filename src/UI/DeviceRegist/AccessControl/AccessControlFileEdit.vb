Namespace UI.DeviceRegist.AccessControl
''' <summary>
''' A dialog that edits one device record held in TargetData, which must be set before the form
''' loads. On load it fills the group list from MyApp.RegistGroupList and copies the record's values
''' into the fields. On OK it writes back host address, registration name, group and administrator
''' password. Model name and sysName are shown but never written back.
''' </summary>
Public Class AccessControlFileEdit

    Public Property TargetData As DataContainer.BeanDefine.Bean

    Private Sub AccessControlFileEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        ' The bound 4 is the last index, giving five slots; another label needs a larger bound.
        Dim ctrl(4) As Control
        ctrl(0) = Me.lblHostAddress
        ctrl(1) = Me.lblGroupName_Acs
        ctrl(2) = Me.lblRegistName_Acs
        ctrl(3) = Me.lblAdminPassword_Acs
        ctrl(4) = Me.lblAdminPasswordConfirm_Acs
        Utility.UIUtility.CCommonUI.InitLabel(ctrl, New Control() {})

        For Each aGroup As AppOption.RegistGroup.CRegistGroup In MyApp.RegistGroupList
            Me.cmbGroupName.Items.Add(aGroup.GroupName)
        Next
        Me.txtHostAddress.Text = TargetData.GetValueAsString("HostAddress")
        Me.txtModelName_No.Text = TargetData.GetValueAsString("ModelName")
        Me.txtSysName_No.Text = TargetData.GetValueAsString("sysName")
        Me.txtRegisterName.Text = TargetData.GetValueAsString("RegistrationName")
        ' Setting Text rather than a selected item lets a stored group name that is missing from
        ' the list still appear.
        Me.cmbGroupName.Text = TargetData.GetValueAsString("GroupName")
        Me.txtAdminPassword.Text = TargetData.GetValueAsString("AdministratorPassword")
        ' Seeding the confirm box lets an unchanged password pass the match check on OK.
        Me.txtAdminPassword_Confirm.Text = Me.txtAdminPassword.Text
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The comparison is exact and case-sensitive.
        If Me.txtAdminPassword.Text.Equals(Me.txtAdminPassword_Confirm.Text) = False Then
            ' None keeps the dialog open after a mismatch, and TargetData stays untouched.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Me.txtAdminPassword.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        TargetData.SetValue("HostAddress", Me.txtHostAddress.Text)
        TargetData.SetValue("RegistrationName", Me.txtRegisterName.Text)
        TargetData.SetValue("GroupName", Me.cmbGroupName.Text)
        TargetData.SetValue("AdministratorPassword", Me.txtAdminPassword.Text)
    End Sub
End Class
End Namespace
