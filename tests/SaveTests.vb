Imports System.Text.RegularExpressions

Public Class SaveTests

    ''' <summary>
    ''' Each row gives a Textsave scheme and the pattern the file name must match inside the program
    ''' folder. The keywords give fixed names with time stamps, while any other text is used as the
    ''' name itself. Drive with a capital is treated as a plain name, so the keywords are matched
    ''' with case.
    ''' </summary>
    <Theory>
    <InlineData("default", "/ drive log saved at \d{6}")>
    <InlineData("time", "\d{6}")>
    <InlineData("datetime", "\d{6}-\d{6}")>
    <InlineData("drive", "/ drive")>
    <InlineData(" ", "/ drive log - timestamp \d{6}")>
    <InlineData("Drive", "Drive")>
    Public Sub SaveLogNamesTheFileByTheFilenameBox(ByVal Scheme As String, ByVal Name As String)
        Dim Form As HotSpotForm = StartForm({"Textsave", Scheme})
        Form.LogChange("Create: /one")
        Form.Button2.PerformClick()
        ' The folder part is escaped and anchored, so only the file name is matched as a pattern.
        Assert.Matches("^" & Regex.Escape(Application.StartupPath & "\") & Name & "\.log$", LastSavedLOG)
        Assert.Equal({"Create: /one"}, File.ReadAllLines(LastSavedLOG))
        File.Delete(LastSavedLOG)
    End Sub

    <Fact>
    Public Sub EditSaveLogSavesAndRemembersTheFile()
        Dim Form As HotSpotForm = StartForm()
        Form.LogChange("Create: /one")
        Form.SaveLogToolStripMenuItem1.PerformClick()
        Assert.Equal({"Create: /one"}, File.ReadAllLines(LastSavedLOG))
        ' The saved path is also stored as LastSavedLog in the settings set.
        Assert.Equal(LastSavedLOG, GetSetting("Activity Indicator", SettingsSet, "LastSavedLog"))
        Assert.Equal("            Successfully saved", Form.StatLblSave.Text)
        Assert.False(Form.Button2.Enabled)
        Form.TabControl1.SelectedTab = Form.TabPage1
        Assert.True(Form.LinkLabel3.Visible)

        ' A file that can't be written is reported, and the last saved log stays the one before.
        Dim Saved As String = LastSavedLOG
        ' Its subfolder doesn't exist, so writing the file fails.
        Form.TextSave.Text = "missing/name"
        Form.LogChange("Create: /two")
        Dim Titles As List(Of String) = Answering(Sub() Form.Button2.PerformClick())
        ' Answering returns exactly one title, so the failure opens exactly one dialog.
        Assert.Single(Titles)
        Assert.Equal("            Save Failed", Form.StatLblSave.Text)
        ' The earlier file is checked both in the variable and in the stored setting.
        Assert.Equal({Saved, Saved}, {LastSavedLOG, GetSetting("Activity Indicator", SettingsSet, "LastSavedLog")})
        File.Delete(LastSavedLOG)
    End Sub

    <Fact>
    Public Sub SaveLogOnExitWritesTheLogOnExit()
        Dim Form As HotSpotForm = StartForm({"CheckSaveOnExit", "True"})
        Form.LogChange("Create: /one")
        Form.ExitButton.PerformClick()
        ' The exit save adds a stamp of two six-digit groups to the name "saved on program exit".
        Assert.Matches(Regex.Escape(Application.StartupPath & "\saved on program exit ") & "\d{6}-\d{6}\.log$", LastSavedLOG)
        Assert.Equal({"Create: /one"}, File.ReadAllLines(LastSavedLOG))
        File.Delete(LastSavedLOG)
    End Sub

    <Fact>
    Public Sub DeleteAllLogsRemovesTheSavedLogs()
        Dim Form As HotSpotForm = StartForm({"Textsave", "first"})
        Form.LogChange("Create: /one")
        Form.Button2.PerformClick()
        Assert.True(File.Exists(LastSavedLOG))
        ClickLink(Form.LinkLabel5)
        Assert.False(File.Exists(LastSavedLOG))
    End Sub

    <Fact>
    Public Sub BrowseProgramFolderOpensItInExplorer()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' A script named Explorer.exe writes its first argument into a file named opened in the
        ' same folder.
        File.WriteAllText(Path.Combine(Folder, "Explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Folder & "/opened""" & vbLf)
        Shell("chmod +x " & Folder & "/Explorer.exe", AppWinStyle.Hide, True)
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the script's folder first on PATH makes the program's Explorer.exe launch run
        ' the script.
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)
        Try
            ClickLink(StartForm().LinkLabel4)
            ' The launch isn't awaited, so the test polls for up to 5 seconds.
            Assert.True(Pump(5000, Function() File.Exists(Folder & "/opened")))
            Assert.Equal(Application.StartupPath, File.ReadAllText(Folder & "/opened").Trim())
        Finally
            ' PATH is restored even on failure, since every test shares the process environment.
            Environment.SetEnvironmentVariable("PATH", OldPath)
        End Try
    End Sub

    <Fact>
    Public Sub ClearLogEmptiesTheLogFromTheButtonAndTheMenu()
        Dim Form As HotSpotForm = StartForm()
        Form.LogChange("Create: /one")
        Form.LogClearButton.PerformClick()
        Assert.Equal("", Form.LogTextBox.Text)
        Assert.Equal(0, LinesLogged)
        Assert.Equal("log cleared", Form.StatLblSave.Text)
        ' Clearing leaves LogClearButton disabled.
        Assert.False(Form.LogClearButton.Enabled)
        Form.LogChange("Create: /two")
        ' The Edit menu item clears the log the same way.
        Form.ClearLogToolStripMenuItem1.PerformClick()
        Assert.Equal("", Form.LogTextBox.Text)
    End Sub

End Class
