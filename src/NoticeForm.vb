''' <summary>
''' A text with an OK button that closes it: the About box, the first-run notice and the
''' second-instance guide each set their own title and text.
''' </summary>
Public Class NoticeForm

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
