''' <summary>
''' Tells how to run a second instance with a settings set of its own.
''' </summary>
Public Class FrmGuide1
    Inherits NoticeForm

    Private Sub FrmGuide1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = "How to make a second instance"
        LblText.Text = "To run a second instance, start the program again with the name of a settings set as its argument, for example:" & vbCrLf & vbCrLf & "    ActivityIndicator.exe Settings2" & vbCrLf & vbCrLf & "Each name keeps its own settings (drive, filters, log options and so on). Without an argument the program uses the settings set Settings1."
    End Sub

End Class
