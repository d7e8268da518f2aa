''' <summary>
''' The About box: the program's name and version.
''' </summary>
Public Class Form1
    Inherits NoticeForm

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = "About Activity Indicator"
        LblText.Text = "Activity Indicator" & vbCrLf & "Version " & Application.ProductVersion & vbCrLf & vbCrLf & "Shows and logs the file activity of a drive or folder."
    End Sub

End Class
