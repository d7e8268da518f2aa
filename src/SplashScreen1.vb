''' <summary>
''' The startup splash screen, shown by My.Application when the settings set's "Show splash
''' screen" box is checked.
''' </summary>
Public Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LblVersion.Text = "Version " & Application.ProductVersion
    End Sub

End Class
