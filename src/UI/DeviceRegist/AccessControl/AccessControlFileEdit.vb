Namespace UI.DeviceRegist.AccessControl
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
    End Sub
End Class
End Namespace
