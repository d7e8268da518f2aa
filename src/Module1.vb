''' <summary>
''' Program-wide values shared by the forms: the settings set in use, the logging state and the
''' drive figures of the Information tab.
''' </summary>
Module Module1
    ''' <summary>The command-line argument. Load takes it as the name of the settings set.</summary>
    Public PassedCommand As String = Command()
    Public SettingsSet As String
    Public WhichKey As String
    Public LastSavedLOG As String
    Public LinesLogged As Integer
    Public InteractKeyboard As Boolean
    Public LogExtreme As Integer
    Public IconIndex As Integer
    Public TotalSpace, FreeSpace, UsedSpace As Long
    Public PercentUsage As Integer

    'Virtual keys of the lock lights and the keybd_event flags
    Public Const VK_CAPSLOCK As Byte = &H14
    Public Const VK_NUMLOCK As Byte = &H90
    Public Const VK_SCROLL As Byte = &H91
    Public Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Public Const KEYEVENTF_KEYUP As Integer = &H2
End Module
