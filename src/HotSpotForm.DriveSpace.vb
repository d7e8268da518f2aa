' Keeps the form's drive-space readout current. On each TmrSpace tick, CalcSpace refreshes the
' shared TotalSpace, FreeSpace, UsedSpace and PercentUsage fields for the drive in Seldrive. The
' tick handler then copies those fields into the labels, progress bar and picture box, so
' CalcSpace must run first. The other handlers switch tabs, open a web page, save a downloaded
' page and set logging flags.
Imports System.Net
Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

    Sub CalcSpace()
        ' If any step fails, it is skipped and the field keeps its previous value. For example,
        ' total 500 and free 200 give used 300 and PercentUsage 60.
        On Error Resume Next
        TotalSpace = CInt(GetTotalSpace(Seldrive))
        FreeSpace = GetFreeSpace(Seldrive)
        UsedSpace = TotalSpace - FreeSpace
        PercentUsage = CInt(UsedSpace / TotalSpace * 100)
    End Sub


    Private Sub TmrSpace_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrSpace.Tick
        CalcSpace()
        PictureBox1.BorderStyle = BorderStyle.FixedSingle
        ' The percentage is stored on the picture box before Refresh forces an immediate repaint.
        PictureBox1.Tag = PercentUsage
        PictureBox1.Refresh()
        LblFree.Text = "Free Space: " & FreeSpace & " MBs"
        LblUsed.Text = "Used Space: " & UsedSpace & " MBs"
        LblSize.Text = "Total Space: " & TotalSpace & " MBs"
        LblDriveLetter.Text = "Drive Letter: " & Seldrive
        LblVolumeName.Text = "Volume Name: " & Dir(Seldrive, vbVolume)
        ' Maximum is set before Value because Value must stay between Minimum and Maximum.
        ProgressBar1.Maximum = TotalSpace
        ProgressBar1.Value = UsedSpace
        ' This is unrounded, unlike PercentUsage. For example, 300 of 700 shows 42.857 here and 43
        ' there.
        Lblprc.Text = Math.Round(UsedSpace / TotalSpace * 100, 3) & " %"
    End Sub


    Private Sub CheckForNewVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForNewVersionToolStripMenuItem.Click
        Dim client As New WebClient()
        ' The page is saved as ip.txt in the application folder. A second, empty handler is wired
        ' to the same click.
        client.DownloadFile("http://www.cmyip.com", Application.StartupPath & "\ip.txt")
    End Sub
    Private Sub LblUsed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub


    Private Sub CheckChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckChanged.CheckedChanged

    End Sub

    Private Sub GoToWebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToWebSiteToolStripMenuItem.Click
        Process.Start("http://www.vendor.example")
    End Sub


    Private Sub ExtraInd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtraInd.Click
        TabControl1.SelectedTab = TabPage1
    End Sub

    Private Sub LblEnableLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblEnableLog.Click
        CheckEnableLog.Checked = True
        ' Setting Checked raises CheckedChanged only when the value changes, so the direct call
        ' runs the handler even if the box was already checked.
        CheckEnableLog_CheckedChanged(sender, e)
    End Sub

    Private Sub LblEnableLog_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblEnableLog.MouseDown
        ' The label is red only while pressed; MouseUp restores its color.
        LblEnableLog.ForeColor = Color.Red
    End Sub

    Private Sub LblEnableLog_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblEnableLog.MouseUp
        LblEnableLog.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlLightLight)
    End Sub

    Private Sub LogTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LogTextBox.TextChanged

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            LogExtreme = 1
        Else
            LogExtreme = 0
        End If
    End Sub

    Private Sub CheckForNewVersionToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForNewVersionToolStripMenuItem.Click

    End Sub
End Class
