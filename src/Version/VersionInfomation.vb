Option Strict On
Option Explicit On

Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility


Namespace Version
Public NotInheritable Class VersionInfomation
    Inherits System.Windows.Forms.Form

#Region "Method"
    Private Sub VersionInfomation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)

        Dim sTitle As String

        ' If title is not blank
        If Not MainModule.MyApp.Info.Title = "" Then
            ' Get the description from assembly info
            sTitle = MainModule.MyApp.Info.Title

        Else
            ' Get the name from assembly info
            sTitle = System.IO.Path.GetFileNameWithoutExtension(MainModule.MyApp.Info.AssemblyName)
        End If

        ' Title of the dialog is taken from resources
        Me.Text = My.Resources.Resources.Version_VersionInfomation

        ' Version of the assembly is used as Version
        Me.LabelVersion.Text = System.String.Format("Version {0}.{1}.{2:00000}.{3:00000}", _
                                                    MainModule.MyApp.Info.Version.Major, _
                                                    MainModule.MyApp.Info.Version.Minor, _
                                                    MainModule.MyApp.Info.Version.Build, _
                                                    MainModule.MyApp.Info.Version.Revision)

        ' Get company and copyright
        Me.LabelCopyright.Text = MainModule.MyApp.Info.Copyright
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "Event"
    Private Sub btnPluginVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPluginVersion.Click
        Dim dlg As PluginVersion = New PluginVersion

        '' ダイアログを表示する
        dlg.StartPosition = FormStartPosition.Manual
        ' Location is used only because StartPosition is Manual; the 15-pixel offset from this
        ' dialog's top-left corner opens the list cascaded over it.
        dlg.Location = New Point(Me.Left + 15, Me.Top + 15)
        ' Passing Me makes this form the owner, so the list stays above it while modal.
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub
#End Region

End Class
End Namespace
