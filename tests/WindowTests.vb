Imports System.Reflection

Public Class WindowTests

    <Fact>
    Public Sub StayOnTopKeepsTheBoxAndTheTrayMenuInStep()
        Dim Form As HotSpotForm = StartForm()
        ' CheckOntop and the tray menu's StayOnTop item follow each other in both directions.
        Form.CheckOntop.Checked = True
        Assert.True(Form.TopMost)
        Assert.True(Form.StayOnTopToolStripMenuItem.Checked)
        Form.StayOnTopToolStripMenuItem.PerformClick()
        Assert.False(Form.TopMost)
        Assert.False(Form.CheckOntop.Checked)
    End Sub

    <Fact>
    Public Sub TrayHidesTheWindowAndTheTrayIconBringsItBack()
        Dim Form As HotSpotForm = StartForm()
        ' MyCancelButton sends the form to the tray instead of closing it.
        Form.MyCancelButton.PerformClick()
        Assert.False(Form.Visible)
        Assert.True(Form.NotifyIcon1.Visible)
        Form.PropertiesToolStripMenuItem.PerformClick()
        Assert.True(Form.Visible)
        ' This tray menu item hides the window again.
        Form.ExitToolStripMenuItem2.PerformClick()
        Assert.False(Form.Visible)
        ' A line logged while the window is hidden must show in the log once the window is back.
        Form.LogChange("Create: /while-hidden")
        ' NotifyIcon has no PerformClick, so a left double-click is raised through
        ' OnMouseDoubleClick.
        Raise(Form.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(Form.Visible)
        Assert.Equal({"Create: /while-hidden"}, Form.LogTextBox.Lines)
    End Sub

    <Fact>
    Public Sub ExitSavesEverySettingAndLoadReadsThemBack()
        Dim Form As HotSpotForm = StartForm()
        ' Each control below is given a value so that the restart can show it was stored.
        Form.HScrollBar1.Value = 300
        Form.CheckReal.Checked = False
        Form.CheckChanged.Checked = True
        Form.CheckDeleted.Checked = True
        Form.CheckTime.Checked = True
        Form.CheckOmit.Checked = True
        Form.TextOmit.Text = "a;b"
        Form.CheckInc.Checked = True
        Form.TextInc.Text = "c"
        Form.CheckRemovable.Checked = False
        Form.CheckSplash.Checked = False
        Form.CheckBox2.Checked = True
        Form.CheckAutoSave.Checked = False
        Form.UpDn1.Value = 1234
        Form.TextSave.Text = "time"
        Form.CheckOntop.Checked = True
        Form.RadioButton1.Checked = True
        Form.CheckKeyboard.Checked = True
        ' ExitButton stores the settings and disposes the form.
        Form.ExitButton.PerformClick()
        Assert.True(Form.IsDisposed)

        ' SameSet keeps PassedCommand, so the new form reads the set that was just written.
        Form = StartForm(SameSet:=True)
        Assert.Equal({300, 1234}, {Form.HScrollBar1.Value, Form.UpDn1.Value})
        ' The expected values follow the order of the controls on the right. The four False
        ' entries are CheckReal, CheckRemovable, CheckSplash and CheckAutoSave, the ones unticked
        ' above.
        Assert.Equal({False, True, True, True, True, True, False, False, True, False, True, True, True}, {Form.CheckReal.Checked, Form.CheckChanged.Checked, Form.CheckDeleted.Checked, Form.CheckTime.Checked, Form.CheckOmit.Checked, Form.CheckInc.Checked, Form.CheckRemovable.Checked, Form.CheckSplash.Checked, Form.CheckBox2.Checked, Form.CheckAutoSave.Checked, Form.CheckOntop.Checked, Form.RadioButton1.Checked, Form.CheckKeyboard.Checked})
        Assert.Equal({"a;b", "c", "time"}, {Form.TextOmit.Text, Form.TextInc.Text, Form.TextSave.Text})
        Form.ExitButton.PerformClick()
    End Sub

    <Fact>
    Public Sub TheEndOfTheSessionExitsAndSaves()
        Dim Form As HotSpotForm = StartForm()
        Form.CheckTime.Checked = True
        ' WndProc is protected and takes the Message by reference, so it is called through
        ' reflection with the message in an array. Reflection copies the changed Message back into
        ' that array, which lets its Result be read afterwards.
        Dim Query As Object() = {Message.Create(Form.Handle, 17, IntPtr.Zero, IntPtr.Zero)}
        GetType(Form).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, Query)
        Assert.True(Form.IsDisposed)
        ' The form must answer with a Result of 1.
        Assert.Equal(New IntPtr(1), CType(Query(0), Message).Result)
        ' CheckTime, ticked above, must reach the settings set before the form is disposed.
        Assert.Equal("True", GetSetting("Activity Indicator", SettingsSet, "CheckTime"))
    End Sub

    <Fact>
    Public Sub AboutOpensFromTheButtonTheTrayMenuAndTheHelpMenu()
        Dim Form As HotSpotForm = StartForm()
        ' Each of the three About entry points opens a modal box, which Answering accepts before
        ' the next click.
        Dim Titles As List(Of String) = Answering(Sub()
                                                      Form.Button1.PerformClick()
                                                      Form.AboutToolStripMenuItem.PerformClick()
                                                      Form.AboutToolStripMenuItem2.PerformClick()
                                                  End Sub)
        Assert.Equal(Enumerable.Repeat("About Activity Indicator", 3), Titles)
    End Sub

    <Fact>
    Public Sub HelpTellsHowToMakeASecondInstance()
        Dim Form As HotSpotForm = StartForm()
        ' The menu item opens exactly one box, with this title.
        Assert.Equal({"How to make a second instance"}, Answering(Sub() Form.HowToMakeASecondInstanceToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub CheckForNewVersionFetchesTheSiteIntoIpTxt()
        Dim Form As HotSpotForm = StartForm()
        Dim IpFile As String = Path.Combine(Application.StartupPath, "ip.txt")
        ' Deleting ip.txt first keeps a file left by an earlier run from passing the test.
        File.Delete(IpFile)
        Form.CheckForNewVersionToolStripMenuItem.PerformClick()
        Assert.Equal("127.0.0.1", File.ReadAllText(IpFile))
        File.Delete(IpFile)
    End Sub

End Class
