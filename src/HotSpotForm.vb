' Holds the designer half of a Windows Forms window: the hosted controls, the Win32 functions the
' form can call, and the state fields shared with the rest of the partial class. The constructor
' runs InitializeComponent and does nothing else. The native declarations read and synthesize key
' states, query drive type and free space, and send window messages. The matching message
' constants are kept beside them. Dispose releases the designer's component container before
' handing off to the base form.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only InitializeComponent runs here, so any further control set-up must happen there or in
    ''' later events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not from the finalizer, so the
        ' component container is released only on that path. The Nothing check covers a form whose
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base Form always gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods elsewhere in the partial class attach to these controls
    ''' through Handles clauses. Assigning a new object to a field moves those handlers to that
    ''' object.
    ''' </summary>
    Friend WithEvents HotSpotFileSystemWatcher As System.IO.FileSystemWatcher
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyCancelButton As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LogTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckRemovable As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HotSpotPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents HotSpotPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSplash As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents StLbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StLbl2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StLbl3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckHold As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckEnableLog As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LogClearButton As System.Windows.Forms.Button
    Friend WithEvents TextOmit As System.Windows.Forms.TextBox
    Friend WithEvents CheckOmit As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTime As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents CheckChanged As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReal As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLimitLog As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents TextSave As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UpDn1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HotSpotPictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForNewVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblEnableLog As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Lblprc As System.Windows.Forms.Label

#Region "Keys state stuff"
    ''' <summary>
    ''' keybd_event synthesizes a key press or release for a virtual-key code. A key-up event is
    ''' sent by setting the KEYEVENTF_KEYUP flag in dwFlags.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    ''' <summary>
    ''' For toggle keys such as Caps Lock, bit 0 of the result holds the on/off state and the high
    ''' bit is set while the key is held down. Testing the value And 1 therefore gives the toggle
    ''' state.
    ''' </summary>
    Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Int32) As Int32
    ''' <summary>
    ''' All of these start at zero. CapsLockI, NumLockI and ScrollI each have a II counterpart, but
    ''' InsertI does not.
    ''' </summary>
    Public CapsLockI, NumLockI, ScrollI, InsertI As Integer
    Public CapsLockII, NumLockII, ScrollII As Integer
#End Region

#Region "Drive stuff"
    ''' <summary>
    ''' The Alias binds to the ANSI entry point, so the drive path string is marshalled as
    ''' single-byte characters.
    ''' </summary>
    Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' The three ByRef Long parameters receive byte counts as 64-bit values, so sizes above 4 GB
    ''' are not truncated.
    ''' </summary>
    Private Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailableToCaller As Long, ByRef lpTotalNumberOfBytes As Long, ByRef lpTotalNumberOfFreeBytes As Long) As Long
#End Region

#Region "Indicators stuff"
    ''' <summary>
    ''' SetLastError:=True lets callers read the failure code with Marshal.GetLastWin32Error
    ''' immediately after a call. wParam and lParam are declared Integer, so only 32-bit values can
    ''' be passed.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg _
     As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    ''' <summary>
    ''' These are the standard Windows values written in decimal: WM_QUERYENDSESSION is 0x11 and
    ''' WM_CANCELMODE is 0x1F.
    ''' </summary>
    Private Const WM_QUERYENDSESSION As Integer = 17
    Private Const WM_CANCELMODE As Integer = 31
    ''' <summary>
    ''' Sending WM_VSCROLL with SB_BOTTOM as wParam to a scrollable control's handle scrolls it to
    ''' the end.
    ''' </summary>
    Private Const WM_VSCROLL As Integer = 277
    Private Const SB_BOTTOM As Integer = 7
#End Region

    ''' <summary>
    ''' TransactionsLimit starts at zero and UpperLimit at 200001. Both are public Decimal fields,
    ''' so other classes can change either.
    ''' </summary>
    Public TransactionsLimit As Decimal

    Public UpperLimit As Decimal = 200001
    Dim _Path As String
    Dim inExit As Boolean = False
    ''' <summary>
    ''' inLoad starts True while inExit and dirty start False, and they keep those values until
    ''' other code changes them.
    ''' </summary>
    Dim inLoad As Boolean = True
    Dim dirty As Boolean = False

    Public Seldrive As String

    ''' <summary>
    ''' OldLine starts as Nothing, MaxHoldTime at zero and DriveError False, so any code reading
    ''' them first must allow for those defaults.
    ''' </summary>
    Dim OldLine As String
    Dim MaxHoldTime As Integer
    Dim DriveError As Boolean

    ''' <summary>
    ''' FromStart starts True. LastExtremeState and Starting start False by default because Boolean
    ''' fields zero-initialize.
    ''' </summary>
    Private FromStart As Boolean = True

    Private LastExtremeState As Boolean

    Public Starting As Boolean
End Class
