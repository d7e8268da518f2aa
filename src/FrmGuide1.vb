''' <summary>
''' Tells how to run a second instance with a settings set of its own.
''' </summary>
Public Class FrmGuide1

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
