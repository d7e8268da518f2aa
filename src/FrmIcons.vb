''' <summary>
''' The icon set chooser. Picking a set makes it the IconIndex and shows it on the main form at
''' once; the main form saves IconIndex on exit.
''' </summary>
Public Class FrmIcons

    Private Sub ListSets_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListSets.SelectedIndexChanged
        IconIndex = ListSets.SelectedIndex + 1
        HotSpotForm.IconInactive()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
