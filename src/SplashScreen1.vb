''' <summary>
''' The splash screen: the program's name, version and build date.
''' </summary>
Public NotInheritable Class SplashScreen1
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblTitle.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion
        lblBuildDate.Text = "Build Date: " & My.Settings.BuildDate
    End Sub
End Class
