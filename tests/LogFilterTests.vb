''' <summary>
''' Checks the filters LogChange applies before a line reaches LogTextBox: the repeat filter, the
''' Change and Delete switches, the omit and include terms, and the time stamp. It also checks that
''' a disabled log keeps nothing. Logged returns the whole log, so later results include the lines
''' kept earlier.
''' </summary>
Public Class LogFilterTests

    Private Shared Function Logged(ByVal Form As HotSpotForm, ParamArray Lines As String()) As String()
        For Each Line As String In Lines
            Form.LogChange(Line)
        Next
        Return Form.LogTextBox.Lines
    End Function

    <Fact>
    Public Sub FilterMultipleLogsDropsOnlyARepeatOfTheLastLoggedLine()
        Dim Form As HotSpotForm = StartForm()
        ' Only a line equal to the one logged just before is dropped, so a, a, b, a keeps a, b, a.
        Assert.Equal({"Change: /a", "Change: /b", "Change: /a"}, Logged(Form, "Change: /a", "Change: /a", "Change: /b", "Change: /a"))
        Form.CheckReal.Checked = False
        ' With CheckReal off the repeated a is kept, giving 4 lines.
        Assert.Equal(4, Logged(Form, "Change: /a").Length)
    End Sub

    <Fact>
    Public Sub DontLogChangeAndDontLogDeleteDropTheirLines()
        Dim Form As HotSpotForm = StartForm({"CheckChanged", "True"})
        Assert.Equal({"Delete: /a", "Create: /a"}, Logged(Form, "Change: /a", "Delete: /a", "Create: /a"))
        Form.CheckChanged.Checked = False
        Form.CheckDeleted.Checked = True
        ' After the switches change, Delete: /b is dropped and Change: /b is kept.
        Assert.Equal({"Delete: /a", "Create: /a", "Change: /b"}, Logged(Form, "Delete: /b", "Change: /b"))
    End Sub

    <Fact>
    Public Sub OmitTermsDropTheLinesThatContainThem()
        Dim Form As HotSpotForm = StartForm({"CheckOmit", "True", "TextOmit", "Secret"})
        ' Matching ignores case, so the term Secret drops secret.txt.
        Assert.Equal({"Create: /x/open.txt"}, Logged(Form, "Create: /x/secret.txt", "Create: /x/open.txt"))
        ' Terms are split on semicolons, and one matching term is enough to drop a line.
        Form.TextOmit.Text = "zzz;secret"
        Assert.Equal({"Create: /x/open.txt", "Create: /y/open.txt"}, Logged(Form, "Create: /x/secret.txt", "Create: /y/open.txt"))
        Form.TextOmit.Text = "/tmp;/var;/home;/opt;/srv;/usr;/etc;/mnt;/media;/run"
        ' The /tmp/a line is dropped, so the log keeps its earlier 2 lines.
        Assert.Equal(2, Logged(Form, "Create: /tmp/a").Length)
    End Sub

    <Fact>
    Public Sub IncludeTermsKeepOnlyTheLinesThatContainThem()
        Dim Form As HotSpotForm = StartForm({"CheckInc", "True", "TextInc", "keep"})
        Assert.Equal({"Create: /x/keep.txt"}, Logged(Form, "Create: /x/other.txt", "Create: /x/keep.txt"))
        Form.TextInc.Text = "keep;also"
        Assert.Equal({"Create: /x/keep.txt", "Create: /y/also.txt"}, Logged(Form, "Create: /y/other.txt", "Create: /y/also.txt"))
        Form.TextInc.Text = "create;rename"
        ' The terms create;rename keep Rename: /z and drop Delete: /z, regardless of case.
        Assert.Equal("Rename: /z", Logged(Form, "Rename: /z", "Delete: /z").Last())
    End Sub

    <Fact>
    Public Sub TimeStampPrefixesTheLine()
        Dim Form As HotSpotForm = StartForm({"CheckTime", "True"})
        ' The stamp is hours, minutes and seconds, followed by two spaces.
        Assert.Matches("^\d\d:\d\d:\d\d  Create: /x$", Logged(Form, "Create: /x").Single())
    End Sub

    <Fact>
    Public Sub DisabledLogKeepsNothingUntilTheQuickEnableLabel()
        Dim Form As HotSpotForm = StartForm({"CheckEnableLog", "False"})
        Form.TabControl1.SelectedTab = Form.TabPage2
        Assert.True(Form.LblNoLog.Visible)
        Form.LogChange("Create: /x")
        Assert.Equal("", Form.LogTextBox.Text)

        ' LblEnableLog has no PerformClick, so its OnClick is raised instead.
        Raise(Form.LblEnableLog, "OnClick", EventArgs.Empty)
        Assert.True(Form.CheckEnableLog.Checked)
        Assert.True(Form.LogTextBox.Visible)
        Assert.False(Form.LblEnableLog.Visible)
        Assert.Equal({"Create: /y"}, Logged(Form, "Create: /y"))
        ' The count of logged lines is read from the status label after Timer1 stops.
        Assert.True(Pump(2000, Function() Not Form.Timer1.Enabled))
        Assert.Equal("   Logged activities: 1", Form.StatLbl3.Text)
    End Sub

End Class
