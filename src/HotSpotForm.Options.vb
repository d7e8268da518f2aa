' Keeps the options side of the form: the idle icon set for the chosen theme, a keyboard lock
' light that is driven and later put back, holding and releasing log text, stay-on-top, log file
' links, and a percentage bar drawn in a picture box. IconInactive turns the shared IconIndex, and
' for one theme Seldrive, into images for three picture boxes, ExtraInd and the tray icon. The
' keyboard routines share snapshot fields: GetKeysStart or JustGetKeys records the lock states in
' CapsLockI, NumLockI and ScrollI, and GetKeysExit presses each key whose live state differs from
' that snapshot, so a snapshot must exist before GetKeysExit runs. CheckHold and Timer3 together
' keep lines in HoldTextBox and move them into LogTextBox when the hold is cleared by hand or by
' the countdown. Several handlers do nothing while Starting is True, so state set during load has
' no side effects.
Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case puts one image on HotSpotPictureBox3 and a second, shared image on
    ''' HotSpotPictureBox, HotSpotPictureBox2 and the tray icon. Cases 1 to 6 share hd1 and differ
    ''' only in the HotSpotPictureBox3 image.
    ''' </summary>
    Public Sub IconInactive()
        ' Any IconIndex outside 1 to 18, including 0, goes to Case Else, which gives the same set
        ' as Case 1.
        Select Case IconIndex
            Case 1
                ' The resources are icons: ToBitmap turns them into images for the picture boxes,
                ' while NotifyIcon1 takes the icon itself.
                HotSpotPictureBox3.Image = My.Resources.hd2.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 2
                HotSpotPictureBox3.Image = My.Resources.hd3.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 3
                HotSpotPictureBox3.Image = My.Resources.hd4.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 4
                HotSpotPictureBox3.Image = My.Resources.hd5.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 5
                HotSpotPictureBox3.Image = My.Resources.hd6.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 6
                HotSpotPictureBox3.Image = My.Resources.hd7.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
            Case 7
                HotSpotPictureBox3.Image = My.Resources.hdon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hdoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hdoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.hdoff
            Case 8
                HotSpotPictureBox3.Image = My.Resources.hdonred.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hdoffred.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hdoffred.ToBitmap
                NotifyIcon1.Icon = My.Resources.hdoffred
            Case 9
                ' The match is on the full root text, so "D:\" picks dhdon. Any value not in this
                ' list falls back to the generic hdon image.
                If Seldrive = "A:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ahdon.ToBitmap
                ElseIf Seldrive = "B:\" Then
                    HotSpotPictureBox3.Image = My.Resources.bhdon.ToBitmap
                ElseIf Seldrive = "C:\" Then
                    HotSpotPictureBox3.Image = My.Resources.chdon.ToBitmap
                ElseIf Seldrive = "D:\" Then
                    HotSpotPictureBox3.Image = My.Resources.dhdon.ToBitmap
                ElseIf Seldrive = "E:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ehdon.ToBitmap
                ElseIf Seldrive = "F:\" Then
                    HotSpotPictureBox3.Image = My.Resources.fhdon.ToBitmap
                ElseIf Seldrive = "G:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ghdon.ToBitmap
                ElseIf Seldrive = "H:\" Then
                    HotSpotPictureBox3.Image = My.Resources.hhdon.ToBitmap
                ElseIf Seldrive = "I:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ihdon.ToBitmap
                ElseIf Seldrive = "J:\" Then
                    HotSpotPictureBox3.Image = My.Resources.jhdon.ToBitmap
                ElseIf Seldrive = "K:\" Then
                    HotSpotPictureBox3.Image = My.Resources.khdon.ToBitmap
                ElseIf Seldrive = "L:\" Then
                    HotSpotPictureBox3.Image = My.Resources.lhdon.ToBitmap
                ElseIf Seldrive = "M:\" Then
                    HotSpotPictureBox3.Image = My.Resources.mhdon.ToBitmap
                ElseIf Seldrive = "N:\" Then
                    HotSpotPictureBox3.Image = My.Resources.nhdon.ToBitmap
                ElseIf Seldrive = "O:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ohdon.ToBitmap
                ElseIf Seldrive = "P:\" Then
                    HotSpotPictureBox3.Image = My.Resources.phdon.ToBitmap
                ElseIf Seldrive = "Q:\" Then
                    HotSpotPictureBox3.Image = My.Resources.qhdon.ToBitmap
                ElseIf Seldrive = "R:\" Then
                    HotSpotPictureBox3.Image = My.Resources.rhdon.ToBitmap
                ElseIf Seldrive = "S:\" Then
                    HotSpotPictureBox3.Image = My.Resources.shdon.ToBitmap
                ElseIf Seldrive = "T:\" Then
                    HotSpotPictureBox3.Image = My.Resources.thdon.ToBitmap
                ElseIf Seldrive = "U:\" Then
                    HotSpotPictureBox3.Image = My.Resources.uhdon.ToBitmap
                ElseIf Seldrive = "V:\" Then
                    HotSpotPictureBox3.Image = My.Resources.vhdon.ToBitmap
                ElseIf Seldrive = "W:\" Then
                    HotSpotPictureBox3.Image = My.Resources.whdon.ToBitmap
                ElseIf Seldrive = "X:\" Then
                    HotSpotPictureBox3.Image = My.Resources.xhdon.ToBitmap
                ElseIf Seldrive = "Y:\" Then
                    HotSpotPictureBox3.Image = My.Resources.yhdon.ToBitmap
                ElseIf Seldrive = "Z:\" Then
                    HotSpotPictureBox3.Image = My.Resources.zhdon.ToBitmap
                Else
                    HotSpotPictureBox3.Image = My.Resources.hdon.ToBitmap
                End If
                ' Only HotSpotPictureBox3 depends on the drive letter. The other two boxes and the
                ' tray icon use hdoff for every drive.
                HotSpotPictureBox.Image = My.Resources.hdoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hdoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.hdoff
            Case 10
                HotSpotPictureBox3.Image = My.Resources.hd1a.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd2a.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd2a.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd2a
            Case 11
                HotSpotPictureBox3.Image = My.Resources.bluegreenon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.bluegreenoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.bluegreenoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.bluegreenoff
            Case 12
                HotSpotPictureBox3.Image = My.Resources.rozon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.rozoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.rozoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.rozoff
            Case 13
                HotSpotPictureBox3.Image = My.Resources.greenon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.greenoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.greenoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.greenoff
            Case 14
                HotSpotPictureBox3.Image = My.Resources.rgreenon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.rgreenoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.rgreenoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.rgreenoff
            Case 15
                HotSpotPictureBox3.Image = My.Resources.onon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.offoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.offoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.offoff
            Case 16
                HotSpotPictureBox3.Image = My.Resources.lightredon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.lightredoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.lightredoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.lightredoff
            Case 17
                HotSpotPictureBox3.Image = My.Resources.activityon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.activityoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.activityoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.activityoff
            Case 18
                HotSpotPictureBox3.Image = My.Resources.twinon.ToBitmap
                HotSpotPictureBox.Image = My.Resources.twinoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.twinoff.ToBitmap
                NotifyIcon1.Icon = My.Resources.twinoff

            Case Else
                HotSpotPictureBox3.Image = My.Resources.hd2.ToBitmap
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1
        End Select
        ' ExtraInd always ends up with the same image as HotSpotPictureBox2, whatever case ran
        ' above.
        ExtraInd.Image = HotSpotPictureBox2.Image
    End Sub

    Private Sub UpDn1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDn1.ValueChanged
        ' TransactionsLimit follows the spin box on every change, so it never lags behind the
        ' control.
        TransactionsLimit = UpDn1.Value
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        ' Opens the file whose path is held in LastSavedLOG.
        OpenDocument(LastSavedLOG)
    End Sub

    Private Sub CheckKeyboard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckKeyboard.CheckedChanged
        ' InteractKeyboard still holds the previous checkbox value here, because it is updated
        ' only at the end. Going from False to True calls GetKeysStart, with or without Starting.
        ' Going from True to False outside startup calls GetKeysExit to restore the lights. During
        ' startup with the old value True, nothing happens.
        If InteractKeyboard = True And Starting = True Then

        ElseIf InteractKeyboard = False And Starting = True Then
            GetKeysStart()
        ElseIf InteractKeyboard = False And Starting = False Then
            GetKeysStart()
        ElseIf InteractKeyboard = True And Starting = False Then
            GetKeysExit()
        End If
        ' This update must stay after the branches, or they would test the new state and not the
        ' old one.
        InteractKeyboard = CheckKeyboard.Checked
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Returns during startup, so restoring the saved selection neither presses keys nor takes
        ' a new snapshot.
        If Starting = True Then
            Exit Sub
        End If
        ' Restores the previous key's light before WhichKey changes. Otherwise that light could be
        ' left toggled. With keyboard interaction off no light was toggled, so none is restored.
        If InteractKeyboard = True Then GetKeysExit()
        ' Changing the selection raises this event on both the old and the new button. Only the
        ' checked one sets WhichKey, but both restore the lights and take a new snapshot.
        If RadioButton1.Checked = True Then
            WhichKey = "caps"
        End If
        ' Takes a new snapshot without pressing anything, so the next GetKeysExit compares against
        ' the states left after the restore.
        JustGetKeys()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If Starting = True Then
            Exit Sub
        End If
        ' Same pattern as RadioButton1, for Num Lock.
        If InteractKeyboard = True Then GetKeysExit()
        If RadioButton2.Checked = True Then
            WhichKey = "num"
        End If
        JustGetKeys()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If Starting = True Then
            Exit Sub
        End If
        ' Same pattern as RadioButton1, for Scroll Lock.
        If InteractKeyboard = True Then GetKeysExit()
        If RadioButton3.Checked = True Then
            WhichKey = "scroll"
        End If
        JustGetKeys()
    End Sub

    ''' <summary>
    ''' Records all three lock states, then switches off the light of the key named by WhichKey if
    ''' it is on. GetKeyState returns 1 only when the key is toggled on and not held down.
    ''' </summary>
    Sub GetKeysStart()
        CapsLockI = GetKeyState(VK_CAPSLOCK)
        NumLockI = GetKeyState(VK_NUMLOCK)
        ScrollI = GetKeyState(VK_SCROLL)
        ' The snapshot is taken before the press. If Caps Lock is on, CapsLockI stays 1 while the
        ' light goes off, so a later GetKeysExit reads 0, sees the mismatch and presses once more
        ' to turn it back on.
        If CapsLockI = 1 And WhichKey = "caps" Then
            ' A key-down followed by a key-up (KEYEVENTF_KEYUP) makes one full keystroke, which
            ' flips the toggle once.
            keybd_event(VK_CAPSLOCK, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_CAPSLOCK, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If
        If NumLockI = 1 And WhichKey = "num" Then
            keybd_event(VK_NUMLOCK, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_NUMLOCK, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If
        If ScrollI = 1 And WhichKey = "scroll" Then
            keybd_event(VK_SCROLL, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_SCROLL, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If

    End Sub

    ''' <summary>
    ''' Reads the live states into the II fields and presses every key whose state differs from the
    ''' snapshot. This covers all three keys, not just WhichKey, so a lock the user toggled by hand
    ''' since the snapshot is flipped back too.
    ''' </summary>
    Sub GetKeysExit()
        CapsLockII = GetKeyState(VK_CAPSLOCK)
        NumLockII = GetKeyState(VK_NUMLOCK)
        ScrollII = GetKeyState(VK_SCROLL)
        ' Example: CapsLockI is 1 and the light is now off (0). The mismatch sends one keystroke,
        ' which restores it to on.
        If CapsLockI <> CapsLockII Then
            keybd_event(VK_CAPSLOCK, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_CAPSLOCK, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If
        If NumLockI <> NumLockII Then
            keybd_event(VK_NUMLOCK, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_NUMLOCK, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If
        If ScrollI <> ScrollII Then
            keybd_event(VK_SCROLL, &H14, KEYEVENTF_EXTENDEDKEY, 0)
            keybd_event(VK_SCROLL, &H14, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
        End If
    End Sub
    ''' <summary>
    ''' Only refreshes the snapshot fields. No key events are sent.
    ''' </summary>
    Sub JustGetKeys()
        CapsLockI = GetKeyState(VK_CAPSLOCK)
        NumLockI = GetKeyState(VK_NUMLOCK)
        ScrollI = GetKeyState(VK_SCROLL)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Any failure to launch Explorer is ignored. The startup path is quoted so that spaces in
        ' it survive the command line.
        On Error Resume Next
        Shell("Explorer.exe """ & Application.StartupPath & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub CheckRemovable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckRemovable.CheckedChanged
        ' Calls GetDrives again on every toggle of the box.
        GetDrives()
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form1.Show()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyExit()
    End Sub

    Private Sub TrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closes the window and makes the tray icon visible, so the program stays reachable from
        ' the tray.
        Me.Close()
        NotifyIcon1.Visible = True
    End Sub

    Private Sub ClearLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Reset()
    End Sub

    Private Sub SaveLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With fewer than one logged line the handler returns, so this item never asks SaveLog to
        ' write an empty log.
        If LinesLogged < 1 Then Exit Sub
        SaveLog("normal")
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
        NotifyIcon1.Visible = True
    End Sub

    Private Sub ExitToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem3.Click
        MyExit()
    End Sub

    Private Sub SaveLogToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLogToolStripMenuItem1.Click
        ' Goes through the button handler, so the menu item and the button share one save path.
        Button2_Click(sender, e)
    End Sub

    Private Sub ClearLogToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearLogToolStripMenuItem1.Click
        ' Shares the clear path with the log clear button.
        LogClearButton_Click(sender, e)
    End Sub

    Private Sub AboutToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem2.Click
        ' Drops TopMost before the modal dialog so this form cannot cover the dialog, and puts it
        ' back after it.
        Me.TopMost = False
        Form1.ShowDialog()
        ' TopMost is set back from CheckOntop, not from a saved value, so the checkbox decides the
        ' final state.
        Me.TopMost = CheckOntop.Checked
    End Sub

    Private Sub CheckHold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckHold.CheckedChanged
        ' Checking starts the Timer3 countdown from the current MaxHoldTime. Clearing moves the
        ' held text into the log, stops the timer and resets the countdown.
        If CheckHold.Checked = True Then
            Timer3.Enabled = True
            StatLblSave.Text = "unholding log in " & MaxHoldTime & " secs"
        Else
            ' A newline goes in only when both texts are non-empty. A log of "a" and held text "b"
            ' gives "a", a newline, then "b", while an empty log just takes "b".
            LogTextBox.Text = LogTextBox.Text & If(LogTextBox.Text <> "" And HoldTextBox.Text <> "", Environment.NewLine, "") & HoldTextBox.Text
            ' Scrolls the log to its last line after the append, so the released text is visible.
            SendMessage(LogTextBox.Handle, WM_VSCROLL, SB_BOTTOM, 0)

            HoldTextBox.Text = ""
            Timer3.Enabled = False

            StatLblSave.Text = ""
            ' Reloads the hold period from the per-user Visual Basic settings store, with 60 as
            ' the default, so the next hold counts down the full period again.
            MaxHoldTime = GetSetting("Activity Indicator", SettingsSet, "Maxholdtime", 60)
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' The label calls each tick one second. Starting from 2, the first two ticks show 1 and
        ' then 0, and the third tick releases, so a value of N takes N+1 ticks.
        If MaxHoldTime > 0 Then
            MaxHoldTime = MaxHoldTime - 1
            StatLblSave.Text = "unholding log in " & MaxHoldTime & " secs"
        Else
            ' Clearing the checkbox raises CheckHold_CheckedChanged, which flushes the held text
            ' and blanks the label. The label is set to "log is free" after that, so the message
            ' stays.
            CheckHold.Checked = False
            Timer3.Enabled = False

            StatLblSave.Text = "log is free"
            MaxHoldTime = GetSetting("Activity Indicator", SettingsSet, "Maxholdtime", 60)
        End If
    End Sub

    Private Sub HoldTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoldTextBox.TextChanged

    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = False Then
            ' CheckBox3's state is saved before it is cleared. In the other order the saved value
            ' would always be False, and re-checking CheckBox2 could never restore it.
            LastExtremeState = CheckBox3.Checked
            CheckBox3.Checked = False
            CheckBox3.Enabled = False
        Else
            CheckBox3.Enabled = True
            CheckBox3.Checked = LastExtremeState
        End If
    End Sub

    Private Sub CheckOntop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOntop.CheckedChanged
        ' While Starting with CheckBox1 checked, TopMost and the menu check mark are left as they
        ' are.
        If Starting = True And CheckBox1.Checked = True Then Exit Sub
        ' Keeps the menu item's check mark in step with the checkbox, so both show the same state.
        If CheckOntop.Checked = True Then
            Me.TopMost = True
            StayOnTopToolStripMenuItem.Checked = True
        Else
            Me.TopMost = False
            StayOnTopToolStripMenuItem.Checked = False
        End If

    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Stores the selected page's ToString text, not its index, under ActiveTab.
        SaveSetting("Activity Indicator", SettingsSet, "ActiveTab", TabControl1.SelectedTab.ToString)
    End Sub

    Private Sub HotSpotForm_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    Private Sub CheckLimitLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLimitLog.CheckedChanged
        ' Clearing this box also clears and locks autosave and the limit spin box, and greys
        ' Label10. Checking it unlocks them but does not tick autosave again.
        If CheckLimitLog.Checked = False Then
            CheckAutoSave.Checked = False
            CheckAutoSave.Enabled = False
            Label10.ForeColor = Color.Gray
            UpDn1.Enabled = False
        Else
            CheckAutoSave.Enabled = True
            Label10.ForeColor = Color.Black
            UpDn1.Enabled = True
            ' Runs the autosave handler directly, so whatever it does for the current autosave
            ' state happens when the limit is switched back on.
            CheckAutoSave_CheckedChanged(sender, e)
        End If
    End Sub

    Private Sub CheckAutoSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAutoSave.CheckedChanged
    End Sub

    Private Sub StayOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StayOnTopToolStripMenuItem.Click
        If Starting = True And CheckBox1.Checked = True Then Exit Sub
        ' Branches on the check mark before the click changes it. Setting CheckOntop.Checked
        ' raises its handler, which writes the same TopMost and check mark again, so the two
        ' controls stay in agreement.
        If StayOnTopToolStripMenuItem.Checked = False Then
            Me.TopMost = True
            CheckOntop.Checked = True
            StayOnTopToolStripMenuItem.Checked = True
        Else
            Me.TopMost = False
            CheckOntop.Checked = False
            StayOnTopToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub btnDeleteLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        On Error Resume Next
        ' Deletes every .log file in the program folder. On Error Resume Next hides the error Kill
        ' raises when no file matches or a file cannot be deleted.
        Kill(Application.StartupPath & "\*.log")
    End Sub

    Private Sub HowToMakeASecondInstanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToMakeASecondInstanceToolStripMenuItem.Click
        ' The guide opens modally and blocks this form until it closes.
        FrmGuide1.ShowDialog()
    End Sub

#Region "Text on progress bar"

    ''' <summary>
    ''' Draws a bar filled from the bottom, at the height given by the percentage stored as text in
    ''' Tag, with the number centred on it. Nothing is drawn when Tag is missing, will not parse, or
    ''' falls outside 0 to 100.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim sng As Double, draw_limit As Integer
        Try
            If IsNothing(PictureBox1.Tag) = True Then Exit Sub
            ' Double.Parse follows the current culture, so the decimal separator in Tag must match
            ' it.
            sng = Double.Parse(PictureBox1.Tag)
            If sng < 0 OrElse sng > 100 Then Exit Sub
        Catch ex As Exception
            Exit Sub  ' Probably no value in Tag
        End Try
        ' draw_limit is the y where the blue fill starts, counted from the top. With Height 100
        ' and Tag "25" it is 75. With Height 50 it is 50 minus CInt(12.5), which rounds to even as
        ' 12, giving 38.
        draw_limit = PictureBox1.Height - CInt(sng * PictureBox1.Height / 100)
        Dim g As Graphics = e.Graphics
        Dim b_TitleBottom As New SolidBrush(PictureBox1.BackColor)
        ' The upper rectangle's height is draw_limit - 1, so the one pixel row just above the fill
        ' is not painted by either rectangle.
        g.FillRectangle(b_TitleBottom, 0, 0, PictureBox1.Width, draw_limit - 1)  'Upper part
        ' The lower rectangle is given the full control height. The part below the control is
        ' clipped.
        g.FillRectangle(Brushes.Blue, 0, draw_limit, PictureBox1.Width, PictureBox1.Height) 'lowerpart
        ' Static keeps one StringFormat across paints. Its alignment is set again on each call.
        Static sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' Centres text such as "25%" over the whole box, across both parts.
        g.DrawString(sng & "%", PictureBox1.Font, Brushes.Red, New RectangleF(0, 0, PictureBox1.Width, PictureBox1.Height), sf)
        b_TitleBottom.Dispose()
    End Sub

#End Region

End Class
