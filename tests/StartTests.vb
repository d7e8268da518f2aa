Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Reflection

Public Class StartTests

    <Fact>
    Public Sub LoadAppliesTheStoredSettingsOfTheNamedSet()
        ' The Response setting of 350 must become Timer1's interval.
        Dim Form As HotSpotForm = StartForm({"CheckTime", "True", "TextOmit", "tmp;log", "Response", "350"})
        Raise(Form, "OnActivated", EventArgs.Empty)
        ' The settings set used is the one named on the command line, which here is PassedCommand.
        Assert.Equal(PassedCommand, SettingsSet)
        Assert.True(Form.Visible)
        Assert.True(Form.CheckTime.Checked)
        Assert.Equal("tmp;log", Form.TextOmit.Text)
        Assert.Equal(350, Form.Timer1.Interval)
        Assert.Equal(GetSetting("Activity Indicator", SettingsSet, "Drive"), Form.HotSpotFileSystemWatcher.Path)

        ' A fresh settings set starts with CheckTime off and no omit terms, so no value carries
        ' over from the previous set.
        Form = StartForm()
        Assert.False(Form.CheckTime.Checked)
        Assert.Equal("", Form.TextOmit.Text)
    End Sub

    <Fact>
    Public Sub StartInTrayShowsOnlyTheTrayIcon()
        Dim Form As HotSpotForm = StartForm({"Intray", "True"})
        'Xvfb has no window manager here to activate the window, as the desktop does after Load.
        Raise(Form, "OnActivated", EventArgs.Empty)
        Assert.False(Form.Visible)
        Assert.True(Form.NotifyIcon1.Visible)
        ' Starting in the tray also leaves TmrSpace off.
        Assert.False(Form.TmrSpace.Enabled)
    End Sub

    <Fact>
    Public Sub OnlyTheFirstRunShowsTheNewInstallationNotice()
        ' Removing the General section makes this start look like a first run.
        DeleteSetting("Activity Indicator", "General")
        StartForm()
        ' Single requires exactly one notice.
        Dim Notice As NewInstallation = Application.OpenForms.OfType(Of NewInstallation).Single()
        Assert.True(Notice.Visible)
        Notice.OKButton.PerformClick()
        ' The second start, with General as the first start left it, opens no notice.
        StartForm()
        Assert.Empty(Application.OpenForms.OfType(Of NewInstallation))
    End Sub

    <Fact>
    Public Sub TheSplashScreenShowsOnlyWhenTheSettingsSetAsksForIt()
        Dim App As New ActivityIndicator.My.MyApplication()
        ' OnCreateSplashScreen is protected, so it is called by reflection on a new MyApplication.
        Dim CreateSplash As MethodInfo = GetType(WindowsFormsApplicationBase).GetMethod("OnCreateSplashScreen", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A new set name has no stored CheckSplash, and in that case the splash screen is created.
        PassedCommand = "Splash" & Guid.NewGuid().ToString("N")
        CreateSplash.Invoke(App, Nothing)
        Assert.IsType(Of SplashScreen1)(App.SplashScreen)

        SaveSetting("Activity Indicator", PassedCommand, "CheckSplash", "False")
        ' Clearing SplashScreen first means a null result can only come from the second call.
        App.SplashScreen = Nothing
        CreateSplash.Invoke(App, Nothing)
        Assert.Null(App.SplashScreen)
    End Sub

End Class
