''' <summary>
''' Checks that ticking CheckHold diverts new log lines into HoldTextBox. Unticking it, by hand or
''' when the Maxholdtime countdown ends, must append those lines to the log and empty the hold box.
''' </summary>
Public Class HoldTests

    <Fact>
    Public Sub HeldLinesJoinTheLogWhenHoldIsUnchecked()
        Dim Form As HotSpotForm = StartForm()
        Form.LogChange("Create: /one")
        Form.CheckHold.Checked = True
        ' Without a stored Maxholdtime the countdown starts at 60.
        Assert.Equal("unholding log in 60 secs", Form.StatLblSave.Text)
        Form.LogChange("Create: /two")
        Form.LogChange("Create: /three")
        Assert.Equal({"Create: /one"}, Form.LogTextBox.Lines)
        Assert.Equal({"Create: /two", "Create: /three"}, Form.HoldTextBox.Lines)

        Form.CheckHold.Checked = False
        Assert.Equal({"Create: /one", "Create: /two", "Create: /three"}, Form.LogTextBox.Lines)
        Assert.Equal("", Form.HoldTextBox.Text)
    End Sub

    <Fact>
    Public Sub TheHoldIsReleasedWhenItsSecondsRunOut()
        ' A hold time of 2 seconds lets the countdown reach 1 and then end within the test's
        ' waits.
        Dim Form As HotSpotForm = StartForm({"Maxholdtime", "2"})
        Form.CheckHold.Checked = True
        Form.LogChange("Create: /held")
        Assert.True(Pump(1500, Function() Form.StatLblSave.Text = "unholding log in 1 secs"))
        Assert.True(Pump(2500, Function() Not Form.CheckHold.Checked))
        Assert.Equal("log is free", Form.StatLblSave.Text)
        Assert.Equal({"Create: /held"}, Form.LogTextBox.Lines)
    End Sub

End Class
