''' <summary>
''' Checks that logging activity lights the lock key named by WhichKey and that Timer1 switching off
''' puts the light out. Changing the key or exiting must also put the light back.
''' </summary>
Public Class KeyboardTests

    <Fact>
    Public Sub TheChosenLockLightFlashesOnActivity()
        Dim Form As HotSpotForm = StartForm({"WhichKey", "caps"})
        Form.CheckKeyboard.Checked = True
        Assert.Equal(0, HotSpotForm.GetKeyState(VK_CAPSLOCK))
        Form.LogChange("Create: /one")
        Assert.Equal(1, HotSpotForm.GetKeyState(VK_CAPSLOCK))
        Assert.True(Pump(2000, Function() Not Form.Timer1.Enabled))
        Assert.Equal(0, HotSpotForm.GetKeyState(VK_CAPSLOCK))
    End Sub

    <Fact>
    Public Sub TheLightsArePutBackWhenTheChoiceChangesAndOnExit()
        ' Storing InteractKeyboard as True turns the flashing on without ticking CheckKeyboard.
        Dim Form As HotSpotForm = StartForm({"WhichKey", "caps", "InteractKeyboard", "True"})
        Form.LogChange("Create: /one")
        Assert.Equal(1, HotSpotForm.GetKeyState(VK_CAPSLOCK))
        ' RadioButton2 picks the num lock and puts the caps light out at once.
        Form.RadioButton2.Checked = True
        Assert.Equal(0, HotSpotForm.GetKeyState(VK_CAPSLOCK))
        Assert.Equal("num", WhichKey)

        Form.LogChange("Create: /two")
        Assert.Equal(1, HotSpotForm.GetKeyState(VK_NUMLOCK))
        Form.ExitButton.PerformClick()
        Assert.Equal(0, HotSpotForm.GetKeyState(VK_NUMLOCK))
    End Sub

End Class
