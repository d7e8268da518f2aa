Namespace My

    'The start: My.Application runs HotSpotForm as the main form, after the splash screen when
    'the settings set chosen by the command line has "Show splash screen" checked.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ActivityIndicator.HotSpotForm
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Dim SetName As String = If(Trim(PassedCommand) <> "", PassedCommand, "Settings1")
            If CBool(GetSetting("Activity Indicator", SetName, "CheckSplash", CStr(True))) Then
                Me.SplashScreen = Global.ActivityIndicator.SplashScreen1
            End If
        End Sub

    End Class

End Namespace
