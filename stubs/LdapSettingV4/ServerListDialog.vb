' Stand-in for the LDAP server list dialog of the LdapSettingV4 library
' (DRADEVIO.bt.psda.Core.Library.LdapSettingV4.UI.ServerListDialog).
' The device manager only opens it and reads no result: a plain dialog with an empty list and a Close button.
Namespace UI
    Public Class ServerListDialog
        Inherits Form

        Public Sub New()
            Text = "LDAP server list"
            ClientSize = New System.Drawing.Size(360, 240)
            StartPosition = FormStartPosition.CenterParent
            Dim list As New ListBox With {.Dock = DockStyle.Fill}
            Dim btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Controls.Add(list)
            Controls.Add(btnClose)
            AcceptButton = btnClose
        End Sub
    End Class
End Namespace
