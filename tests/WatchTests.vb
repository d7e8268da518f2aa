''' <summary>
''' Checks the form against real file system activity in its watched folder. The watcher's events
''' must reach the log as Create, Change, Rename and Delete lines and turn the indicators and tray
''' icon to the active image. Timer1 must then turn them back to idle.
''' </summary>
Public Class WatchTests

    <Fact>
    Public Sub CreatingAFileTurnsTheIndicatorsOnUntilTimer1()
        ' A Response of 500 sets Timer1's interval short enough to stop within the 2-second wait
        ' below.
        Dim Form As HotSpotForm = StartForm({"Response", "500"})
        Dim NewFile As String = Path.Combine(Form.Seldrive, "new.txt")
        File.WriteAllText(NewFile, "x")
        ' Watcher events arrive through the message loop, so Pump runs the loop until the line
        ' shows up.
        Assert.True(Pump(3000, Function() Form.LogTextBox.Text.Contains("Create: " & NewFile)))
        Assert.Equal("hd2", ImageName(Form.HotSpotPictureBox2.Image))
        Assert.Equal("hd2", ImageName(Form.NotifyIcon1.Icon))
        Assert.Same(Form.HotSpotPictureBox2.Image, Form.ExtraInd.Image)

        Assert.True(Pump(2000, Function() Not Form.Timer1.Enabled))
        Assert.Equal("hd1", ImageName(Form.HotSpotPictureBox2.Image))
        Assert.Equal("hd1", ImageName(Form.NotifyIcon1.Icon))
        Assert.Equal("Indicating and logging", Form.StatLbl1.Text)
        Assert.Equal("drive: " & Form.Seldrive, Form.StatLbl2.Text)
        Assert.Equal("   Logged activities: " & LinesLogged, Form.StatLbl3.Text)
    End Sub

    <Fact>
    Public Sub EveryKindOfActivityIsLogged()
        Dim Form As HotSpotForm = StartForm()
        Dim First As String = Path.Combine(Form.Seldrive, "a.txt"), Second As String = Path.Combine(Form.Seldrive, "b.txt")
        File.WriteAllText(First, "x")
        ' Pumping between steps lets each event reach the log before the next one happens.
        Pump(500)
        File.AppendAllText(First, "y")
        Pump(500)
        'Mono's watcher reports a move as a create and a delete, so the rename is raised as a watcher would.
        Raise(Form.HotSpotFileSystemWatcher, "OnRenamed", New RenamedEventArgs(WatcherChangeTypes.Renamed, Form.Seldrive, "b.txt", "a.txt"))
        Pump(500)
        ' a.txt still exists at this point, because the rename was only raised and never
        ' performed.
        File.Delete(First)
        Assert.True(Pump(3000, Function() Form.LogTextBox.Text.Contains("Delete: " & First)))
        Assert.Contains("Create: " & First, Form.LogTextBox.Lines)
        Assert.Contains("Change: " & First, Form.LogTextBox.Lines)
        Assert.Contains("Rename: " & Second, Form.LogTextBox.Lines)
    End Sub

End Class
