' Shows and logs disk activity on a watched drive. FileSystemWatcher events go to LogChange, which
' filters the line and appends it to a log box, flashes the tray icon and optionally a keyboard
' lock light, writes Smartie values to the registry, and enables Timer1. Timer1's single tick
' undoes that indication and disables itself, so the scroll bar that sets Timer1.Interval controls
' how long each flash lasts. The dirty flag marks unseen new data: DataNew sets it and DataVisited
' clears it, and IconActive is called only when it changes. A close request only hides the form
' unless MyExit has set inExit first, and only that path saves the full settings and disposes the
' tray icon.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

    'automated tasks
    Private Sub HotSpotForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' This runs on every close request, whether the form is only hidden or really exiting, so
        ' the watched path and the dirty flag are saved each time.
        My.Settings.WatchPath = Seldrive
        My.Settings.LastState = dirty
        My.Settings.Save()
        Visible = False
        My.Forms.FrmIcons.Close()
        ' inExit is set only by MyExit. Without it the close is cancelled and the form just stays
        ' hidden, and TmrSpace is stopped until the Properties menu or a tray double-click starts
        ' it again.
        If Not inExit Then
            e.Cancel = True
            My.Forms.Form1.Close()
            TmrSpace.Enabled = False
        Else
            ' Bounds are saved only in the normal window state, so a maximized or minimized window
            ' keeps the last normal size and position in the registry.
            If WindowState = FormWindowState.Maximized Then
            ElseIf WindowState = FormWindowState.Minimized Then
            Else
                SaveSetting("Activity Indicator", SettingsSet, "Height", Height)
                SaveSetting("Activity Indicator", SettingsSet, "Width", Width)
                SaveSetting("Activity Indicator", SettingsSet, "Top", Top)
                SaveSetting("Activity Indicator", SettingsSet, "Left", Left)
            End If
            SaveSetting("Activity Indicator", SettingsSet, "Intray", CheckBox1.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "Response", HScrollBar1.Value)
            SaveSetting("Activity Indicator", SettingsSet, "Drive", TextBox1.Text)
            SaveSetting("Activity Indicator", SettingsSet, "CheckReal", CheckReal.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckChanged", CheckChanged.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckDeleted", CheckDeleted.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckTime", CheckTime.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckOmit", CheckOmit.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "TextOmit", TextOmit.Text)
            SaveSetting("Activity Indicator", SettingsSet, "CheckRemovable", CheckRemovable.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckSplash", CheckSplash.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckEnableLog", CheckEnableLog.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "InteractWithSmartie", CheckBox2.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "LogLimit", CheckLimitLog.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "AutoSave", CheckAutoSave.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "TransactionsLimit", TransactionsLimit)
            SaveSetting("Activity Indicator", SettingsSet, "Textsave", TextSave.Text)
            SaveSetting("Activity Indicator", SettingsSet, "IconIndex", IconIndex)
            SaveSetting("Activity Indicator", SettingsSet, "InteractKeyboard", InteractKeyboard)
            SaveSetting("Activity Indicator", SettingsSet, "WhichKey", WhichKey)
            ' Maxholdtime is always written as 60 and does not come from any control.
            SaveSetting("Activity Indicator", SettingsSet, "Maxholdtime", 60)
            SaveSetting("Activity Indicator", SettingsSet, "StayOnTop", CheckOntop.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "CheckSaveOnExit", CheckSaveOnExit.Checked)
            SaveSetting("Activity Indicator", SettingsSet, "TextInc", TextInc.Text)
            SaveSetting("Activity Indicator", SettingsSet, "CheckInc", CheckInc.Checked)
            'smartie
            SaveSetting("Activity Indicator", "Smartie", "Activity", 0)
            SaveSetting("Activity Indicator", "Smartie", "Detailed", " ")
            SaveSetting("Activity Indicator", "Smartie", "LogExtreme", LogExtreme)
            If CheckKeyboard.Checked Then
                GetKeysExit()
            Else
            End If
            If CheckSaveOnExit.Checked Then
                SaveLog("exiting")
            Else
            End If
            ' The tray icon is hidden and disposed only on a real exit. In the hide path it stays
            ' in the tray.
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
        End If
        ' Timer2 is stopped on both paths, including when the form is only hidden.
        Timer2.Enabled = False
    End Sub

    Friend Sub MyExit()
        ' inExit must be set before Close so that FormClosing takes the save-and-exit branch
        ' instead of cancelling the close.
        inExit = True
        Close()
    End Sub

    'watcher activities
    Private Sub HotSpotFileSystemWatcher_Changed(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles HotSpotFileSystemWatcher.Changed, HotSpotFileSystemWatcher.Created
        ' This handler is bound to both Changed and Created. A create always marks new data, but a
        ' change does so only when the path is not an existing directory. A folder's own change is
        ' still logged but does not set dirty.
        Select Case e.ChangeType
            Case Is = System.IO.WatcherChangeTypes.Created
                LogChange("Create: " & e.FullPath)
                DataNew()
            Case Is = System.IO.WatcherChangeTypes.Changed
                LogChange("Change: " & e.FullPath)
                If Directory.Exists(e.FullPath) = False Then
                    DataNew()
                End If
            Case Is = System.IO.WatcherChangeTypes.All
                LogChange("ALL: " & e.FullPath)
            Case Else
        End Select
    End Sub

    Private Sub HotSpotFileSystemWatcher_Deleted(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles HotSpotFileSystemWatcher.Deleted
        LogChange("Delete: " & e.FullPath)
        ' A deletion clears the dirty flag instead of setting it.
        DataVisited()
    End Sub

    Private Sub HotSpotFileSystemWatcher_Renamed(ByVal sender As Object, ByVal e As RenamedEventArgs) Handles HotSpotFileSystemWatcher.Renamed
        LogChange("Rename: " & e.FullPath)
        DataNew()
    End Sub

    'watch activities
    Public Sub DataNew()
        ' IconActive is called only when dirty actually flips, so a burst of creates calls it only
        ' for the first one.
        If Not dirty Then
            dirty = True
            IconActive()
        End If
    End Sub

    Public Sub DataVisited()
        If dirty Then
            dirty = False
            IconActive()
        End If
    End Sub

    'logging activities
    Public Sub Reset()
        ' Only LogTextBox is cleared. Lines held in HoldTextBox stay, even though the counter
        ' restarts at zero.
        LogClear()
        DataVisited()
        LinesLogged = 0
        StatLbl3.Text = "   Logged activities: " & LinesLogged
    End Sub

    Public Sub LogChange(ByVal s As String)
        Dim tempsplit As Object
        ' A runtime error in this method skips the failing statement and execution carries on. For
        ' example, tempsplit(1) fails when s contains no ": ".
        On Error Resume Next
        ' The hard cap is checked before this line is handled, so when it is reached the log is
        ' force-saved and reset and this line starts the new count.
        If LinesLogged >= UpperLimit Then
            ForceSaveLog()
            Reset()
        End If
        ' This is split before the logging block and the timestamp, so the Smartie values below
        ' get it for every event. For "Create: C:\a.txt", index 0 is "Create" and index 1 is
        ' "C:\a.txt", because the path contains ":\" and not ": ".
        tempsplit = Split(s, ": ", , CompareMethod.Binary)
        If CheckEnableLog.Checked = True Then 'logging process

            'omfind
            Dim OMfind, incfind As Object
            OMfind = 0
            ' A semicolon after the first character turns the text into a term list, so "tmp;bak"
            ' is checked as "tmp" and "bak". A leading semicolon leaves it a single term.
            If LCase(TextOmit.Text).IndexOf(";") > 0 Then
                Dim TextOMar As Object
                Dim Val, index As Integer
                TextOMar = Split(TextOmit.Text, ";", , CompareMethod.Binary)
                Val = UBound(TextOMar)
                For index = 0 To Val
                    ' The furthest match of any term is kept, and a term that is not found
                    ' (-1) leaves it as it was.
                    OMfind = Math.Max(OMfind, LCase(s).IndexOf(LCase(TextOMar(index))))
                Next
            Else
                ' The search is case-insensitive. With the omit text "temp" and s = "Change:
                ' C:\Temp\x", the match index is 11, so the line is dropped below.
                OMfind = LCase(s).IndexOf(LCase(TextOmit.Text))
            End If
            ' Only a match after the start of the line drops it.
            If CheckOmit.Checked = True And OMfind > 0 Then
                GoTo outsub
            End If

            'incfind
            incfind = -1
            If LCase(TextInc.Text).IndexOf(";") > 0 Then
                Dim TextINCar As Object
                Dim Val, index As Integer
                TextINCar = Split(TextInc.Text, ";", , CompareMethod.Binary)
                Val = UBound(TextINCar)
                For index = 0 To Val
                    ' As in the omit filter. Only when every term misses does it stay -1 and
                    ' the line is dropped.
                    incfind = Math.Max(incfind, LCase(s).IndexOf(LCase(TextINCar(index))))
                Next
            Else
                incfind = LCase(s).IndexOf(LCase(TextInc.Text))
            End If

            ' With "docs;pics" and "Create: D:\pics\a.jpg", "pics" is found at 11 and the line is
            ' kept. A path with neither term is dropped when the include filter is on.
            If CheckInc.Checked = True And incfind < 0 Then
                GoTo outsub
            End If


            ' Each of these three skips leaves the line out of the log but still falls through to
            ' the indication below. OldLine is updated only for lines that pass.
            If CheckReal.Checked = True And s = OldLine Then 'ignore activity
            ElseIf CheckChanged.Checked = True And Strings.Left(s, 6) = "Change" Then
            ElseIf CheckDeleted.Checked = True And Strings.Left(s, 6) = "Delete" Then
            Else

                ' OldLine is stored before the time prefix is added, so the repeat test compares
                ' the raw event text and a repeat a second later still counts as the same.
                OldLine = s

                If CheckTime.Checked = True Then
                    ' Each field is padded to two digits, for example "09:05:07  Create:
                    ' C:\a.txt".
                    s = Format(Hour(Now), "00") & ":" & Format(Minute(Now), "00") & ":" & Format(Second(Now), "00") & "  " & s
                Else

                End If

                ' While hold is on, lines go to HoldTextBox without auto-scrolling. Both boxes add
                ' to the same LinesLogged count.
                If CheckHold.Checked = True Then


                    If HoldTextBox.Text <> "" Then
                        HoldTextBox.AppendText(Environment.NewLine)
                    End If
                    HoldTextBox.AppendText(s)
                    LinesLogged = LinesLogged + 1
                Else
                    If LogTextBox.Text <> "" Then
                        LogTextBox.AppendText(Environment.NewLine)
                    End If
                    LogTextBox.AppendText(s)
                    LinesLogged = LinesLogged + 1
                    ' Keeps the newest line in view.
                    SendMessage(LogTextBox.Handle, WM_VSCROLL, SB_BOTTOM, 0)
                End If

                ' With limiting on, reaching TransactionsLimit either saves and then resets, or
                ' resets without saving when AutoSave is off. Without limiting, the log grows
                ' until the UpperLimit check at the top.
                If LinesLogged >= TransactionsLimit Then
                    If CheckAutoSave.Checked = True And CheckLimitLog.Checked = True Then
                        SaveLog("normal")
                        Reset()
                    ElseIf CheckAutoSave.Checked = False And CheckLimitLog.Checked = True Then
                        Reset()
                    End If
                End If

                ' The save and clear controls are enabled once at least one line has been logged.
                Button2.Enabled = True
                LogClearButton.Enabled = True
                SaveLogToolStripMenuItem1.Enabled = True
                ClearLogToolStripMenuItem1.Enabled = True

            End If
        End If
outsub:
        ' Every event reaches this point, including those filtered out or skipped above, so the
        ' icon, keyboard light and Smartie values react to all activity even when nothing is
        ' logged.
        IconActive()

        'interaction with os
        If InteractKeyboard = True Then
            If WhichKey = "caps" Then
                ' The first event presses the key and the second, with KEYEVENTF_KEYUP, releases it,
                ' so each pair toggles the light once.
                keybd_event(VK_CAPSLOCK, 20, KEYEVENTF_EXTENDEDKEY, 0)
                keybd_event(VK_CAPSLOCK, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
            ElseIf WhichKey = "num" Then
                keybd_event(VK_NUMLOCK, 20, KEYEVENTF_EXTENDEDKEY, 0)
                keybd_event(VK_NUMLOCK, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
            Else
                ' Any WhichKey other than "caps" or "num" flashes Scroll Lock.
                keybd_event(VK_SCROLL, 20, KEYEVENTF_EXTENDEDKEY, 0)
                keybd_event(VK_SCROLL, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
            End If
        Else
        End If

        'smartie 
        If CheckBox2.Checked = True Then
            SaveSetting("Activity Indicator", "Smartie", "Activity", 1)
            ' Detailed gets the first character after "Action: ", which is the drive letter for a
            ' path such as "C:\a.txt". ExtremeLine gets the path and ExtremeLine2 gets the action
            ' word.
            SaveSetting("Activity Indicator", "Smartie", "Detailed", Strings.Left(tempsplit(1), 1))

            If LogExtreme = 1 Then
                SaveSetting("Activity Indicator", "Smartie", "ExtremeLine", tempsplit(1))
                SaveSetting("Activity Indicator", "Smartie", "ExtremeLine2", tempsplit(0))
            End If
        Else
        End If

        ' Timer1_Tick undoes this indication after Timer1.Interval milliseconds and then disables
        ' the timer.
        Timer1.Enabled = True

    End Sub

    Public Sub LogClear()
        LogTextBox.Text = ""
    End Sub

    'menu strip activities
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MyExit()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ' This does the same as the tray double-click: show the form, reapply the on-top setting
        ' and restart TmrSpace.
        Visible = True
        Activate()
        CheckOntop_CheckedChanged(sender, e)
        TmrSpace.Enabled = True
    End Sub

    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Reset()
    End Sub

    'notify icon activities
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Show()
        Activate()
        CheckOntop_CheckedChanged(sender, e)
        TmrSpace.Enabled = True
    End Sub

    'button activities
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        MyExit()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' This writes the same idle values that FormClosing writes on exit, ending the activity
        ' signal that LogChange set.
        If CheckBox2.Checked = True Then
            'smartie
            SaveSetting("Activity Indicator", "Smartie", "Activity", 0)
            SaveSetting("Activity Indicator", "Smartie", "Detailed", " ")
        Else
        End If

        'status label
        If CheckEnableLog.Checked = True Then
            ' The same status text is built in TextBox1_TextChanged, so a change to one place
            ' should be made in both.
            NotifyIcon1.Text = "Indicating and logging drive: " & Seldrive
            StatLbl1.ForeColor = Color.Blue
            StatLbl2.ForeColor = Color.Blue
            StatLbl3.ForeColor = Color.Red
            StatLbl1.Text = "Indicating and logging"
            StatLbl2.Text = "drive: " & Seldrive
            StatLbl3.Text = "   Logged activities: " & LinesLogged
        Else
            NotifyIcon1.Text = "Indicating drive: " & Seldrive
            StatLbl1.ForeColor = Color.CadetBlue
            StatLbl2.ForeColor = Color.CadetBlue
            StatLbl3.ForeColor = Color.IndianRed
            StatLbl1.Text = "Indicating"
            StatLbl2.Text = "drive: " & Seldrive
            StatLbl3.Text = ""
        End If

        IconInactive()

        'interact with os
        If InteractKeyboard = True Then
            If WhichKey = "caps" Then
                ' The key is toggled back only when GetKeyState returns 1, meaning it is toggled
                ' on. This undoes the flash from LogChange without switching on a light that was
                ' already off.
                If GetKeyState(VK_CAPSLOCK) = 1 Then
                    keybd_event(VK_CAPSLOCK, 20, KEYEVENTF_EXTENDEDKEY, 0)
                    keybd_event(VK_CAPSLOCK, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
                End If
            ElseIf WhichKey = "num" Then
                If GetKeyState(VK_NUMLOCK) = 1 Then
                    keybd_event(VK_NUMLOCK, 20, KEYEVENTF_EXTENDEDKEY, 0)
                    keybd_event(VK_NUMLOCK, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
                End If
            Else
                If GetKeyState(VK_SCROLL) = 1 Then
                    keybd_event(VK_SCROLL, 20, KEYEVENTF_EXTENDEDKEY, 0)
                    keybd_event(VK_SCROLL, 20, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
                End If
            End If
        Else
        End If

        ' Timer1 fires once per activity. The next LogChange enables it again.
        Timer1.Enabled = False
    End Sub

    'get drives for combobox
    Sub GetDrives()
        ' The list is rebuilt on every call. Removable drives (type 2) are listed only when
        ' CheckRemovable is checked, fixed drives (type 3) are always listed, and every other type
        ' is left out.
        ComboBox1.Items.Clear()
        Dim Drive1 As String
        For Each Drive1 In ListAllDrives()
            Select Case GetDriveType(Drive1)
                Case Is = 2 'removable
                    If CheckRemovable.Checked = True Then
                        ComboBox1.Items.Add(Drive1)
                    End If
                Case Is = 3 'fixed
                    ComboBox1.Items.Add(Drive1)
                Case Is = 4 'remote
                Case Is = 5 'virtual
                Case Is = 6 'unknown
                Case Else
            End Select

        Next
    End Sub

    ''' <summary>
    ''' This tick refreshes the drive list and records the state of the two lock keys not used for
    ''' indication. The save status text is kept while hold is on.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        If CheckHold.Checked Then
            'do not update status label without clearance
        Else
            StatLblSave.Text = ""
        End If
        GetDrives()

        'check toggle keys
        If WhichKey = "caps" Then
            NumLockI = GetKeyState(VK_NUMLOCK)
            ScrollI = GetKeyState(VK_SCROLL)
        ElseIf WhichKey = "scroll" Then
            CapsLockI = GetKeyState(VK_CAPSLOCK)
            NumLockI = GetKeyState(VK_NUMLOCK)
        ElseIf WhichKey = "num" Then
            CapsLockI = GetKeyState(VK_CAPSLOCK)
            ScrollI = GetKeyState(VK_SCROLL)
        Else
            ' JustGetKeys handles any WhichKey value other than the three named ones.
            JustGetKeys()
        End If

    End Sub

    Private Sub MyCancelButton_Click(sender As Object, ByVal e As EventArgs) Handles MyCancelButton.Click
        ' Unless inExit is set, this Close is cancelled by FormClosing and only hides the form.
        ' The tray icon is then made visible.
        Close()
        NotifyIcon1.Visible = True
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, ByVal e As EventArgs) Handles TextBox1.GotFocus
        ' Focus is moved to the combo box, so the drive is chosen from the list rather than typed.
        ComboBox1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' TopMost is dropped first so the modal dialog cannot be covered by this form, and put back
        ' after it.
        TopMost = False
        My.Forms.Form1.ShowDialog()
        TopMost = CheckOntop.Checked
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        On Error Resume Next
        My.Forms.Form1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns False on any exception, whose message goes to ErrInfo. An existing file at FullPath
    ''' is overwritten.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String,
                    ByVal FullPath As String,
                    Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As IO.StreamWriter
        Try
            ' An existing file is replaced, not appended to. The inner Finally closes the writer
            ' even if Write fails, and bAns becomes True only after the close succeeds.
            objWriter = New IO.StreamWriter(FullPath)
            Try
                objWriter.Write(strData)
            Finally
                objWriter.Close()
            End Try
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Setting TextBox1.Text raises TextChanged, which switches the watched drive before
        ' LogClear runs.
        TextBox1.Text = ComboBox1.Text
        LogClear()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
        ' The previous drive is kept so the handler can roll back when the new one reports
        ' DriveError. Timer1 is stopped while the switch is in progress.
        Dim OldSeldrive As String = Seldrive
        Timer1.Enabled = False
        Seldrive = TextBox1.Text
reset_ab:
        Path = Seldrive
        If CheckEnableLog.Checked = True Then
            NotifyIcon1.Text = "Indicating and logging drive: " & Seldrive
            StatLbl1.ForeColor = Color.Blue
            StatLbl2.ForeColor = Color.Blue
            StatLbl3.ForeColor = Color.Red
            StatLbl1.Text = "Indicating and logging"
            StatLbl2.Text = "drive: " & Seldrive
            StatLbl3.Text = "   Logged activities: " & LinesLogged
        Else
            NotifyIcon1.Text = "Indicating drive: " & Seldrive
            StatLbl1.ForeColor = Color.CadetBlue
            StatLbl2.ForeColor = Color.CadetBlue
            StatLbl3.ForeColor = Color.IndianRed
            StatLbl1.Text = "Indicating"
            StatLbl2.Text = "drive: " & Seldrive
        End If

        TabPage2.Text = Seldrive & " activity log"
        TabPage3.Text = Seldrive & " Information"
        ' DriveError is read below, after the serial-number and volume-label lookups.
        LblSerialNumber.Text = "Serial Number: " & GetDriveSerialNumber(Seldrive)
        Label12.Text = Seldrive & "   " & Dir(Seldrive, FileAttribute.Volume)

        If DriveError = False Then
            ' FSInit runs only for a drive without an error. Enabling Timer1 then runs one tick
            ' that refreshes the status and returns the icon to idle.
            FSInit()
            Timer1.Enabled = True
        ElseIf DriveError = True And OldSeldrive <> Seldrive Then
            Timer1.Enabled = False
            Seldrive = OldSeldrive
            ' Assigning the old text raises TextChanged again, so the previous drive is re-applied
            ' through this same handler. When the old drive fails too, the condition above ends the
            ' retries.
            TextBox1.Text = OldSeldrive
            GoTo reset_ab
        End If


    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetDrives()
    End Sub

    Private Sub HScrollBar1_Scroll(sender As Object, ByVal e As ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The value is used directly as milliseconds, so a value of 200 shows each activity flash
        ' for about 200 ms. It is saved as "Response" on exit.
        Timer1.Interval = HScrollBar1.Value
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        My.Forms.FrmIcons.Show()
    End Sub

End Class
