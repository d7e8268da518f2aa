''' <summary>
''' The first-run notice: what the program does and where its settings are.
''' </summary>
Public Class NewInstallation

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
