' Provides the form's logging controls: turning logging on or off swaps the log text box for the
' "no log" labels and updates the status labels, the tray tooltip and the controls that only apply
' while logging. The save button and the forced save write the log text box to a .log file in the
' application folder. The file name comes from the save-name box, the first character of Seldrive
' and the current time. Each successful save records the path in LastSavedLOG and in the
' "LastSavedLog" setting under SettingsSet. A failed save in SaveLog puts both back to the
' previous path.
Imports ActivityIndicator.Module1

Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

#Region "LOGGING"

    ''' <summary>
    ''' Enabling logging shows the log and enables its options. Disabling hides them and only
    ''' recolours StatLbl3, leaving its logged-count text as it was.
    ''' </summary>
    Private Sub CheckEnableLog_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEnableLog.CheckedChanged
        If CheckEnableLog.Checked = True Then
            LblNoLog.Visible = False
            LblEnableLog.Visible = False
            LogTextBox.Visible = True
            NotifyIcon1.Text = "Indicating and logging drive: " & Seldrive
            StatLbl1.ForeColor = Color.Blue
            StatLbl2.ForeColor = Color.Blue
            StatLbl3.ForeColor = Color.Red
            StatLbl1.Text = "Indicating and logging"
            StatLbl2.Text = "drive: " & Seldrive
            StatLbl3.Text = "   Logged activities: " & LinesLogged
            CheckHold.Visible = True
            CheckLimitLog.Enabled = True
            CheckAutoSave.Enabled = True
            Label10.ForeColor = Color.Black
            UpDn1.Enabled = True
            ' Calls the limit-log handler with the same arguments so that its own state is applied
            ' again now that CheckLimitLog is enabled.
            CheckLimitLog_CheckedChanged(sender, e)
            CheckSaveOnExit.Enabled = True
        Else
            LblNoLog.Visible = True
            LblEnableLog.Visible = True
            LogTextBox.Visible = False
            NotifyIcon1.Text = "Indicating drive: " & Seldrive
            StatLbl1.ForeColor = Color.CadetBlue
            StatLbl2.ForeColor = Color.CadetBlue
            StatLbl3.ForeColor = Color.IndianRed
            StatLbl1.Text = "Indicating"
            StatLbl2.Text = "drive: " & Seldrive
            ' Hold is unchecked before it is hidden, so it cannot stay on while the user can't see
            ' or change it.
            CheckHold.Checked = False
            CheckHold.Visible = False
            CheckLimitLog.Enabled = False
            CheckAutoSave.Enabled = False
            Label10.ForeColor = Color.Gray
            UpDn1.Enabled = False
            CheckSaveOnExit.Enabled = False
        End If
    End Sub

    Public Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        On Error GoTo CheckBtn2
        ' Turning Timer2 off and on again restarts its interval from this click.
        Timer2.Enabled = False
        Timer2.Enabled = True
        ' An empty log writes no file, yet the button and menu item below are still disabled.
        If LinesLogged >= 1 Then
            SaveLog("normal")
        End If
        Button2.Enabled = False
        SaveLogToolStripMenuItem1.Enabled = False
        Exit Sub
CheckBtn2:
        ' Shows any error that reaches this handler with its description and number, and leaves
        ' the save controls enabled because the lines that disable them were skipped.
        MsgBox("Error saving log file - " & Err.Description & " . Error code: " & Err.Number, vbExclamation)
    End Sub

    Private Sub LogClearButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogClearButton.Click
        Reset()
        ' Save and clear stay disabled after clearing, because there is nothing left to save or
        ' clear.
        StatLblSave.Text = "log cleared"
        Button2.Enabled = False
        LogClearButton.Enabled = False
        SaveLogToolStripMenuItem1.Enabled = False
        ClearLogToolStripMenuItem1.Enabled = False
    End Sub

    Public Sub ForceSaveLog()
        On Error Resume Next
        Dim aux As Object = LastSavedLOG
        ' A file that can't be written leaves the last saved log as it was. Otherwise the success
        ' text appears only if no step raised an error, e.g. "C force saved log 140509.log".
        LastSavedLOG = Application.StartupPath & "\" & Microsoft.VisualBasic.Left(Seldrive, 1) & " force saved log " & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
        If SaveTextToFile(LogTextBox.Text, LastSavedLOG, "") = False Then
            LastSavedLOG = aux
            StatLblSave.Text = "            Save Failed"
            Exit Sub
        End If
        ' Reached only when the write reported success. The stored setting then matches
        ' LastSavedLOG, and LinkLabel3 is shown.
        SaveSetting("Activity Indicator", SettingsSet, "LastSavedLog", LastSavedLOG)
        LinkLabel3.Visible = True
        If Err.Number = 0 Then
            StatLblSave.Text = "            Successfully saved"
        End If
    End Sub

    ''' <summary>
    ''' FName "exiting" selects the exit file name, and any other value takes the name from
    ''' TextSave. SaveTextToFile reports a write failure through ErrInfo, which is then raised as an
    ''' error so that every failure takes the same restore path.
    ''' </summary>
    Public Sub SaveLog(ByVal FName)
        On Error GoTo CheckSave
        ' Keeps the previous path so a failed save can put LastSavedLOG and its stored setting back
        ' to it. ErrInfo gets the reason a write failed.
        Dim aux As Object = LastSavedLOG
        Dim ErrInfo As String = ""
        If FName <> "exiting" Then

            ' "default", "time" and "datetime" are matched without regard to case. With Seldrive
            ' "C:\" at 09:03:07, this case gives "C drive log saved at 090307.log".
            If LCase(TextSave.Text) = "default" Then
                LastSavedLOG = Application.StartupPath & "\" & Microsoft.VisualBasic.Left(Seldrive, 1) & " drive log saved at " & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
                SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
            Else

                If LCase(TextSave.Text) = "time" Then
                    ' At 14:05:09 this case gives "140509.log", so saves made within the same
                    ' second share a name.
                    LastSavedLOG = Application.StartupPath & "\" & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
                    SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
                Else

                    If LCase(TextSave.Text) = "datetime" Then
                        LastSavedLOG = Application.StartupPath & "\" & Format(Now, "yyMMdd") & "-" & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
                        SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
                    Else

                        ' Unlike the keywords above, "drive" must match exactly. "Drive" falls
                        ' through to the custom-name case and gives "Drive.log" instead of "C
                        ' drive.log".
                        If TextSave.Text = "drive" Then
                            LastSavedLOG = Application.StartupPath & "\" & Microsoft.VisualBasic.Left(Seldrive, 1) & " drive.log"
                            SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
                        Else

                            If Trim(TextSave.Text) = "" Then
                                LastSavedLOG = Application.StartupPath & "\" & Microsoft.VisualBasic.Left(Seldrive, 1) & " drive log - timestamp " & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
                                SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
                            Else
                                ' Any other non-blank text is used as the file name as typed, with
                                ' ".log" appended.
                                LastSavedLOG = Application.StartupPath & "\" & TextSave.Text & ".log"
                                SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
                            End If
                        End If
                    End If
                End If
            End If
        Else

            ' if program exiting, save in program directory
            LastSavedLOG = Application.StartupPath & "\saved on program exit " & Format(Now, "yyMMdd") & "-" & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00") & ".log"
            SaveTextToFile(LogTextBox.Text, LastSavedLOG, ErrInfo)
        End If
        ' Raising error 75 sends control to CheckSave, so the setting below is stored only after a
        ' write that reported no error.
        If ErrInfo <> "" Then Err.Raise(75, , ErrInfo)
        SaveSetting("Activity Indicator", SettingsSet, "LastSavedLog", LastSavedLOG)
        LinkLabel3.Visible = True
        If Err.Number = 0 Then
            StatLblSave.Text = "            Successfully saved"
        End If
        Exit Sub
CheckSave:
        ' Names the path that failed, then puts the previous path back in both the field and the
        ' stored setting.
        MsgBox("Can't save the " & LastSavedLOG & vbCrLf & "Reason: " & Err.Description)
        LastSavedLOG = aux
        SaveSetting("Activity Indicator", SettingsSet, "LastSavedLog", CStr(aux))
        StatLblSave.Text = "            Save Failed"
        Exit Sub
    End Sub


    Private Sub HotSpotForm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' Label8 is refreshed from IconIndex on every repaint of the form.
        Label8.Text = CStr(IconIndex)
    End Sub


#End Region

End Class
