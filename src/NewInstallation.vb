''' <summary>
''' The first-run notice: what the program does and where its settings are.
''' </summary>
Public Class NewInstallation
    Inherits NoticeForm

    Private Sub NewInstallation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = "Welcome to Activity Indicator"
        LblText.Text = "Activity Indicator watches the selected drive or folder and flashes its indicators, the tray icon and optionally a keyboard light on every file activity. It can also keep a log of that activity." & vbCrLf & vbCrLf & "Choose the drive and all other options on the Program settings tab. They are kept when you exit the program."
    End Sub

End Class
