''' <summary>
''' Checks how the form picks the folder it watches and what its information tab reports. StartForm
''' points the watcher at a fresh temporary folder, read back here as Seldrive. Choosing a folder
''' from ComboBox1 must move HotSpotFileSystemWatcher, clear the log and retitle the tabs. A path
''' that can't be watched must give exactly one error box and leave everything on the old folder.
''' </summary>
Public Class DriveTests

    <Fact>
    Public Sub PickingAFolderWatchesItAndRetitlesTheTabs()
        Dim Form As HotSpotForm = StartForm()
        Assert.Equal(Directory.GetLogicalDrives(), Form.ComboBox1.Items.Cast(Of String)())
        Form.LogChange("Create: /old")
        ' Appending b to the watched folder's path gives a new folder name. The folder is created
        ' and added to the list by hand because it isn't among the logical drives.
        Dim Other As String = Form.Seldrive & "b"
        Directory.CreateDirectory(Other)
        Form.ComboBox1.Items.Add(Other)
        Form.ComboBox1.SelectedItem = Other
        Assert.Equal(Other, Form.HotSpotFileSystemWatcher.Path)
        Assert.Equal("", Form.LogTextBox.Text)
        Assert.Equal(Other & " activity log", Form.TabPage2.Text)
        Assert.Equal(Other & " Information", Form.TabPage3.Text)
        Assert.Matches("^Serial Number: \d+$", Form.LblSerialNumber.Text)

        ClickLink(Form.LinkLabel2)
        Assert.DoesNotContain(Other, Form.ComboBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AFolderThatCantBeWatchedGivesTheErrorBoxAndTheWatcherStaysOnTheOldOne()
        Dim Form As HotSpotForm = StartForm()
        Dim Watched As String = Form.Seldrive
        ' Answering accepts the error box that opening the missing subfolder raises, and returns
        ' that box's title.
        Dim Titles As List(Of String) = Answering(Sub() Form.TextBox1.Text = Watched & "/missing")
        Assert.Equal({"ActivityIndicator - Error opening drive " & Watched & "/missing"}, Titles)
        Assert.Equal(Watched, Form.HotSpotFileSystemWatcher.Path)
        Assert.Equal({Watched, Watched}, {Form.TextBox1.Text, Form.Seldrive})
    End Sub

    <Fact>
    Public Sub TheInformationTabShowsTheDriveSpace()
        Dim Form As HotSpotForm = StartForm()
        Dim Df As New Process With {.StartInfo = New ProcessStartInfo("df", "-m --output=size,used,avail " & Form.Seldrive) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        Df.Start()
        ' The second output line holds the figures, because the first is df's header. Its fields
        ' are size, used and available, all in MB.
        Dim Figures As Long() = Df.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(f) CLng(f)).ToArray()
        ' The program's figures may differ from df's by one MB.
        Assert.InRange(TotalSpace, Figures(0) - 1, Figures(0))
        Assert.InRange(UsedSpace, Figures(1) - 1, Figures(1) + 1)
        Assert.Equal("Total Space: " & TotalSpace & " MBs", Form.LblSize.Text)
        Assert.Equal("Used Space: " & UsedSpace & " MBs", Form.LblUsed.Text)
        Assert.Equal("Free Space: " & FreeSpace & " MBs", Form.LblFree.Text)
        ' For example, 250 MB used of 1000 gives "25 %".
        Assert.Equal(Math.Round(UsedSpace / TotalSpace * 100, 3) & " %", Form.Lblprc.Text)
        Assert.Equal(UsedSpace, Form.ProgressBar1.Value)
        Assert.Equal("Drive Letter: " & Form.Seldrive, Form.LblDriveLetter.Text)
    End Sub

End Class
