''' <summary>
''' Checks the activity values the form stores in the Smartie settings section when CheckBox3 is
''' ticked. It also checks how Timer1 resets them and how CheckBox2 switches CheckBox3 and
''' LogExtreme together.
''' </summary>
Public Class SmartieTests

    ''' <summary>
    ''' Reads from the fixed Smartie section, not from the test's own settings set.
    ''' </summary>
    Private Shared Function Smartie(ByVal Key As String) As String
        Return GetSetting("Activity Indicator", "Smartie", Key)
    End Function

    <Fact>
    Public Sub ActivityIsExportedUntilTimer1ResetsIt()
        Dim Form As HotSpotForm = StartForm({"InteractWithSmartie", "True"})
        Form.CheckBox3.Checked = True
        Form.LogChange("Create: /x/one.txt")
        ' For Create: /x/one.txt, the action word and the full path are stored separately, and
        ' Detailed holds "/".
        Assert.Equal({"1", "/", "/x/one.txt", "Create"}, {Smartie("Activity"), Smartie("Detailed"), Smartie("ExtremeLine"), Smartie("ExtremeLine2")})
        Assert.True(Pump(2000, Function() Not Form.Timer1.Enabled))
        ' Detailed is trimmed, so after the reset it only has to be blank.
        Assert.Equal({"0", ""}, {Smartie("Activity"), Smartie("Detailed").Trim()})
    End Sub

    <Fact>
    Public Sub LinesThatAreNotLoggedStillReachSmartie()
        Dim Form As HotSpotForm = StartForm({"InteractWithSmartie", "True", "CheckEnableLog", "False"})
        Form.CheckBox3.Checked = True
        Form.LogChange("Delete: /y/two.txt")
        Assert.Equal({"/", "/y/two.txt", "Delete"}, {Smartie("Detailed"), Smartie("ExtremeLine"), Smartie("ExtremeLine2")})
    End Sub

    <Fact>
    Public Sub LineInfoIsOffWhileSmartieIsOffAndComesBackWithIt()
        Dim Form As HotSpotForm = StartForm({"InteractWithSmartie", "True"})
        Form.CheckBox3.Checked = True
        Form.CheckBox2.Checked = False
        Assert.False(Form.CheckBox3.Checked)
        Assert.Equal(0, LogExtreme)
        Form.CheckBox2.Checked = True
        Assert.True(Form.CheckBox3.Checked)
        Assert.Equal(1, LogExtreme)
    End Sub

End Class
