' When the form loads, it runs the shared form setup with its tooltip, then the shared label
' setup.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Namespace UI.DeviceRegist.AccessControl
Public Class FInputEditPassword

#Region "Form event"
    Private Sub FInputEditPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        ' Only the password label goes in the first list, and the second list is passed empty.
        Utility.UIUtility.CCommonUI.InitLabel(New Control() {Me.lblPassword}, _
                                              New Control() {})

    End Sub

#End Region

End Class
End Namespace
