' Stand-in for the Windows Scripting.FileSystemObject COM object: the members that
' GetDriveSerialNumber calls, answered from this machine's file systems.
Imports System.Runtime.InteropServices
Imports Mono.Unix.Native

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetDrive(ByVal DriveSpec As String) As Drive
        Return New Drive(DriveSpec)
    End Function

    ''' <summary>The root of a path, such as "/".</summary>
    Public Function GetDriveName(ByVal Path As String) As String
        Return IO.Path.GetPathRoot(Path)
    End Function

End Class

Public Class Drive

    Private ReadOnly Root As String

    Friend Sub New(ByVal Root As String)
        Me.Root = Root
    End Sub

    ''' <summary>True when the root can be read.</summary>
    Public ReadOnly Property IsReady As Boolean
        Get
            Dim Stat As Statvfs
            Return Syscall.statvfs(Root, Stat) = 0
        End Get
    End Property

    ''' <summary>The file system's id (statvfs f_fsid), signed as the COM object gives it.</summary>
    Public ReadOnly Property SerialNumber As Long
        Get
            Dim Stat As Statvfs
            Syscall.statvfs(Root, Stat)
            Return BitConverter.ToInt64(BitConverter.GetBytes(Stat.f_fsid), 0)
        End Get
    End Property

End Class
