''' <summary>
''' Checks what happens when the log reaches TransactionsLimit lines. With AutoSave, the lines go to
''' the file named by LastSavedLOG and the log empties; without it, the log only empties. With
''' LogLimit off, the log grows past the limit until UpperLimit forces a save.
''' </summary>
Public Class LimitTests

    <Fact>
    Public Sub AtTheLimitAutosaveSavesTheLogAndClearsIt()
        ' A limit of 2 means the second line reaches it.
        Dim Form As HotSpotForm = StartForm({"TransactionsLimit", "2"})
        Form.LogChange("Create: /one")
        Form.LogChange("Create: /two")
        Assert.Equal("", Form.LogTextBox.Text)
        Assert.Equal(0, LinesLogged)
        Assert.Equal({"Create: /one", "Create: /two"}, File.ReadAllLines(LastSavedLOG))
        File.Delete(LastSavedLOG)
    End Sub

    <Fact>
    Public Sub AtTheLimitWithoutAutosaveTheLogIsOnlyCleared()
        Dim Form As HotSpotForm = StartForm({"TransactionsLimit", "2", "AutoSave", "False"})
        Form.LogChange("Create: /one")
        Form.LogChange("Create: /two")
        Assert.Equal("", Form.LogTextBox.Text)
        Assert.Equal("", LastSavedLOG)
    End Sub

    <Fact>
    Public Sub WithTheLimitOffTheLogGoesPastIt()
        Dim Form As HotSpotForm = StartForm({"TransactionsLimit", "2", "LogLimit", "False"})
        Form.LogChange("Create: /one")
        Form.LogChange("Create: /two")
        Form.LogChange("Create: /three")
        Assert.Equal(3, Form.LogTextBox.Lines.Length)
    End Sub

    <Fact>
    Public Sub TheUpperLimitForceSavesAndClearsBeforeTheNextLine()
        Dim Form As HotSpotForm = StartForm({"LogLimit", "False"})
        ' With UpperLimit at 2, the third line first force-saves and clears the first two lines,
        ' then is logged alone.
        Form.UpperLimit = 2
        Form.LogChange("Create: /one")
        Form.LogChange("Create: /two")
        Form.LogChange("Create: /three")
        Assert.Equal({"Create: /three"}, Form.LogTextBox.Lines)
        Assert.Matches("/ force saved log \d{6}\.log$", LastSavedLOG)
        Assert.Equal({"Create: /one", "Create: /two"}, File.ReadAllLines(LastSavedLOG))
        File.Delete(LastSavedLOG)
    End Sub

End Class
