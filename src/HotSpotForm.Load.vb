' Restores the form's saved state from the Visual Basic registry settings area, selects the
' watched drive and wires up the tray icon and file system watcher. Load reads every option from
' the settings section named on the command line (or "Settings1"), fills the controls, assigns
' Path, and then calls FSInit and starts both timers. FSInit raises inLoad, which the Activated
' handler uses once to hide the window when "Start in tray" is checked. The remaining functions
' are drive and document helpers whose sizes are reported in megabytes through BytesToMegabytes.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Diagnostics

Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' This message is not passed to MyBase.WndProc, so default handling is skipped for it. A
        ' result of 1 lets the session end.
        If m.Msg = WM_QUERYENDSESSION Then
            ' The flag is raised before Close is called, so it is already set while the form
            ' closes because the session is ending.
            inExit = True
            Me.Close()
            m.Result = New IntPtr(1)
        Else
            MyBase.WndProc(m)
        End If
    End Sub


    ''' <summary>
    ''' Returns free space in whole megabytes. A zero return from GetDiskFreeSpaceEx counts as
    ''' failure and is raised as an exception rather than returned as a value.
    ''' </summary>
    Public Function GetFreeSpace(ByVal Drive As String) As Long
        Dim lngRet As Long
        Dim lpFreeBytesAvailableToCaller As Long, lpTotalNumberOfBytes As Long, lpTotalNumberOfFreeBytes As Long
        lngRet = GetDiskFreeSpaceEx _
            (Drive, lpFreeBytesAvailableToCaller, lpTotalNumberOfBytes, lpTotalNumberOfFreeBytes)
        If lngRet > 0 Then
            ' Uses the total free bytes on the volume, not the share available to the calling
            ' user.
            GetFreeSpace = BytesToMegabytes(lpTotalNumberOfFreeBytes)
        Else
            Throw New Exception("Invalid or unreadable drive")
        End If
    End Function

    ''' <summary>
    ''' Makes the same call as GetFreeSpace but returns the volume's total size in megabytes as
    ''' text, and throws on the same failure.
    ''' </summary>
    Public Function GetTotalSpace(ByVal Drive As String) As String
        Dim lngRet As Long
        Dim lpFreeBytesAvailableToCaller As Long, lpTotalNumberOfBytes As Long, lpTotalNumberOfFreeBytes As Long
        lngRet = GetDiskFreeSpaceEx _
            (Drive, lpFreeBytesAvailableToCaller, lpTotalNumberOfBytes, lpTotalNumberOfFreeBytes)
        If lngRet > 0 Then
            GetTotalSpace = CStr(BytesToMegabytes(lpTotalNumberOfBytes))
        Else
            Throw New Exception("Invalid or unreadable drive")
        End If
    End Function
    ''' <summary>
    ''' Reads the volume serial through a late-bound FileSystemObject. An empty letter means the
    ''' drive holding the application's startup folder. A drive that is not ready gives -1, and
    ''' errors never reach the caller because of Resume Next.
    ''' </summary>
    Public Function GetDriveSerialNumber(ByVal DriveLetter As String)
        On Error Resume Next
        Dim objFSO, objDrive

        objFSO = CreateObject("Scripting.FileSystemObject")

        If DriveLetter <> "" Then
            objDrive = objFSO.GetDrive(DriveLetter)
        Else
            objDrive = objFSO.GetDrive(objFSO.GetDriveName(Application.StartupPath))
        End If

        With objDrive
            If .IsReady = True Then
                ' Abs keeps the result non-negative, so -1 stays distinguishable as the not-ready
                ' marker.
                GetDriveSerialNumber = Math.Abs(.SerialNumber)
            Else
                GetDriveSerialNumber = -1 'Drive not ready
            End If
        End With

        objDrive = Nothing
        objFSO = Nothing

    End Function
    ''' <summary>
    ''' Divides by 1024 twice, formats to two decimals and lets the implicit conversion back to Long
    ''' drop the fraction. For example, 5,368,709,120 bytes gives 5120.00, stored as 5120, while
    ''' 1,572,864 bytes gives "1.50" and is stored as a whole number.
    ''' </summary>
    Private Function BytesToMegabytes _
         (ByVal Bytes As Long) As Long
        Dim MBytes As Double
        MBytes = Bytes / 1024 / 1024
        BytesToMegabytes = Format(MBytes, "###,###,##0.00")
    End Function
    ''' <summary>
    ''' Opens the file or link with its associated program through the shell. Any exception from
    ''' Process.Start yields False instead of propagating.
    ''' </summary>
    Public Function OpenDocument(ByVal DocName As String) _
    As Boolean
        Try
            System.Diagnostics.Process.Start(DocName)
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Each entry is a root string such as "C:\".
    ''' </summary>
    Public Function ListAllDrives() As String()
        Return Directory.GetLogicalDrives()
    End Function
    Public Property Path As String
        Get
            Return _Path
        End Get
        'Path() A informação da pasta ou unidade observada.  
        Set(ByVal value As String)
            ' Execution falls into L0 on success too, so Err.Number 0 is what marks a good
            ' assignment and clears DriveError.
            On Error GoTo L0
            _Path = value
            TextBox1.Text = value
            ' The watcher rejects a folder that does not exist or cannot be reached. By this point
            ' _Path and TextBox1 already hold the new value, even when the watcher keeps its old
            ' one.
            HotSpotFileSystemWatcher.Path = value
L0:
            If Err.Number = 0 Then
                DriveError = False
            Else
                ' Error 5 (invalid argument) is the case the watcher's rejection produces, and it
                ' gets the drive-availability advice. Every other error shows its number and text.
                ' Both branches stop the polling timer.
                If Err.Number = 5 Then
                    DriveError = True
                    Timer1.Enabled = False
                    MsgBox("The selected drive is not responding!" & vbCrLf & "Please check the drive availability and try again." & vbCrLf & vbCrLf & "1. If you drive letter selected represents a removable drive be sure that a medium is inserted." & vbCrLf & "2. If the drive letter selected represents an external disk please be sure that the disk is available." & vbCrLf & "3. Ensure that the drive is not used exclusively from any other software." & vbCrLf & " ", MsgBoxStyle.Critical, Application.ProductName & " - Error opening drive " & Seldrive)
                    Exit Property
                End If
                DriveError = True
                Timer1.Enabled = False
                MsgBox("Error number:" & Err.Number & "- Error description:" & Err.Description, MsgBoxStyle.Critical, Application.ProductName & "- Error selecting drive")
                Exit Property
            End If
        End Set
    End Property

    Private Sub HotSpotForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' inLoad is set by FSInit. With "Start in tray" checked, the first activation after that
        ' hides the window, then the flag is cleared so later activations leave it alone.
        If inLoad = True And CheckBox1.Checked = True Then Me.Visible = False
        inLoad = False
    End Sub


    Private Sub HotSpotForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Starting = True
        Me.Visible = False

        Dim oldvers As String

        ' The previous version is read before the current one is saved. The single-space default
        ' trims to empty, which is how a first run is detected at the end of Load.
        oldvers = GetSetting("Activity Indicator", "General", "Version", " ")
        SaveSetting("Activity Indicator", "General", "Version", Application.ProductVersion)

        ' A name passed on the command line selects an alternative settings section, so several
        ' configurations can be kept side by side.
        If Trim(PassedCommand) <> "" Then
            SettingsSet = PassedCommand
        Else
            SettingsSet = "Settings1"
        End If

        'Show status Icon in system tray and the window
        CheckBox1.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "Intray", CStr(False)))
        If CheckBox1.Checked = True Then
            Me.Hide()
        Else
            Me.Visible = True
            TmrSpace.Enabled = True
        End If


        ' This value lives in the shared "Smartie" section, not in the selected settings set, so
        ' it is the same for every configuration.
        LogExtreme = GetSetting("Activity Indicator", "Smartie", "LogExtreme", 0)
        LastExtremeState = (LogExtreme <> 0)
        If LogExtreme = 1 Then
            CheckBox3.Checked = True
        Else
            ' Numeric negation of a Boolean gives 1 for True and 0 for False, so this line leaves
            ' the box as it was.
            CheckBox3.Checked = -CheckBox3.Checked
        End If
        StatLblSave.Text = ""
        StatLbl1.Text = ""
        StatLbl2.Text = ""
        StatLbl3.Text = ""
        LinesLogged = 0 'Initialize Log counter
        Me.Text = "Activity Indicator ver. " & Application.ProductVersion
        Me.Icon = My.Resources.activityindicator3


        SaveLogToolStripMenuItem1.Enabled = False
        ClearLogToolStripMenuItem1.Enabled = False

        'Maximum Hold Time.
        MaxHoldTime = GetSetting("Activity Indicator", SettingsSet, "Maxholdtime", CStr(60))

        'Icon Type
        IconIndex = GetSetting("Activity Indicator", SettingsSet, "IconIndex", CStr(1))

        'Sensibility
        HScrollBar1.Value = GetSetting("Activity Indicator", SettingsSet, "Response", CStr(200))
        ' The scrollbar value doubles as the polling period in milliseconds. With Resume Next, a
        ' stored value outside the scrollbar's range is skipped and the interval takes the current
        ' value.
        Timer1.Interval = HScrollBar1.Value

        'Drive selected
        TextBox1.Text = GetSetting("Activity Indicator", SettingsSet, "Drive", "C:\")

        'Position of the window
        Me.Width = GetSetting("Activity Indicator", SettingsSet, "Width", CStr(312))
        Me.Height = GetSetting("Activity Indicator", SettingsSet, "Height", CStr(371))
        Me.Top = GetSetting("Activity Indicator", SettingsSet, "Top", CStr(150))
        Me.Left = GetSetting("Activity Indicator", SettingsSet, "Left", CStr(250))

        CheckReal.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckReal", CStr(True)))
        CheckChanged.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckChanged", CStr(False)))
        CheckDeleted.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckDeleted", CStr(False)))
        CheckTime.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckTime", CStr(False)))
        CheckOmit.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckOmit", CStr(False)))
        TextOmit.Text = GetSetting("Activity Indicator", SettingsSet, "TextOmit", "")

        'Drive unavailability Management
        CheckRemovable.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckRemovable", CStr(True)))

        'Splash screen
        CheckSplash.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckSplash", CStr(True)))

        'Enable/diable logging
        CheckEnableLog.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckEnableLog", CStr(True)))

        'Interact with other software
        CheckBox2.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "InteractWithSmartie", CStr(False)))


        'Limit of Log Lines
        TransactionsLimit = GetSetting("Activity Indicator", SettingsSet, "TransactionsLimit", CStr(5000))
        UpDn1.Value = TransactionsLimit
        'Log Save Settings
        CheckLimitLog.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "LogLimit", CStr(True)))
        CheckAutoSave.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "AutoSave", CStr(True)))
        TextSave.Text = GetSetting("Activity Indicator", SettingsSet, "Textsave", "default")

        LastSavedLOG = GetSetting("Activity Indicator", SettingsSet, "LastSavedLog", "")

        'Stay on top
        CheckOntop.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "StayOnTop", CStr(False)))
        ' Both the option checkbox and the menu item are loaded from the same key so they start in
        ' agreement.
        StayOnTopToolStripMenuItem.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "StayOnTop", CStr(False)))


        CheckSaveOnExit.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckSaveOnExit", CStr(False)))
        WhichKey = GetSetting("Activity Indicator", SettingsSet, "WhichKey", "false")

        'Increment strings
        TextInc.Text = GetSetting("Activity Indicator", SettingsSet, "TextInc", "")
        CheckInc.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "CheckInc", CStr(False)))

        ' Any value other than "caps" or "num", including the "false" default, selects the third
        ' button.
        If WhichKey = "caps" Then
            RadioButton1.Checked = True
        ElseIf WhichKey = "num" Then
            RadioButton2.Checked = True
        ElseIf WhichKey = "scroll" Then
            RadioButton3.Checked = True
        Else
            RadioButton3.Checked = True
        End If

        JustGetKeys()
        CheckKeyboard.Checked = CBool(GetSetting("Activity Indicator", SettingsSet, "InteractKeyboard", CStr(False)))
        If CheckEnableLog.Checked = True Then
            LblNoLog.Visible = False
            LblEnableLog.Visible = False
            CheckHold.Visible = True
            LogTextBox.Visible = True
        Else
            LblNoLog.Visible = True
            LblEnableLog.Visible = True
            CheckHold.Visible = False
            LogTextBox.Visible = False
        End If

        If Trim(LastSavedLOG) <> "" Then
            LinkLabel3.Visible = True
            LinkLabel5.Visible = True
        End If
        ' Path is assigned after the drive text and options are loaded and before FSInit sets the
        ' watcher's filter and the timers start.
        Path = Seldrive
        GetDrives()
        FSInit()
        Timer1.Enabled = True
        Timer2.Enabled = True
        ' The handler is invoked directly so the loaded log-limit state is applied, since loading
        ' the checkbox value alone may not have triggered it.
        CheckLimitLog_CheckedChanged(sender, e)


        ' Shown only when no earlier version string was stored.
        If Trim(oldvers) = "" Then NewInstallation.Show()

        Starting = False

    End Sub


    Public Sub FSInit()
        On Error Resume Next
        ' Raised here rather than at the start of Load so that the first Activated event after
        ' loading sees it.
        inLoad = True
        IconActive()
        NotifyIcon1.Visible = True
        ' Watches directory and file names, attributes, last access and last write. Size, creation
        ' time and security changes are left out.
        HotSpotFileSystemWatcher.NotifyFilter = IO.NotifyFilters.DirectoryName Or IO.NotifyFilters.FileName Or IO.NotifyFilters.Attributes Or IO.NotifyFilters.LastAccess Or IO.NotifyFilters.LastWrite
    End Sub

End Class
