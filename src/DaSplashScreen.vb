#Region "Imports"
Imports System.Drawing
#End Region

Public NotInheritable Class DaSplashScreen

    ''' <summary>
    ''' Fills the labels from MyApp.Info; the build pads to five digits, so 1.2.42 shows
    ''' "Version 1.2.00042".
    ''' </summary>
    Private Sub DaSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim style As FontStyle = Font.Style
        ' Keeps the current style but takes family and size from the shared default font.
        Font = New Font(Utility.UIUtility.CCommonUI.defaultFont, style)
        ' Set up the dialog text at runtime according to the application's assembly information.  

        'Version 
        Version.Text = System.String.Format("Version {0}.{1}.{2:00000}", MyApp.Info.Version.Major, MyApp.Info.Version.Minor, MyApp.Info.Version.Build)

        'Copyright info
        Copyright.Text = MyApp.Info.Copyright

        frmByPass.Show()

    End Sub
End Class
