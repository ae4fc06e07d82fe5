' Stand-in for Windows' Scripting.FileSystemObject, which CreateObject finds by its full name in this
' library beside the program: only the members that the program calls. A drive is the mounted file
' system that holds a path; its serial number comes from that file system's id.
Imports System.IO
Imports Mono.Unix.Native

Namespace Scripting

    Public Class FileSystemObject
        ''' <summary>The mount point of the file system that holds the path.</summary>
        Public Function GetDriveName(ByVal path As String) As String
            Dim full As String = IO.Path.GetFullPath(path)
            Dim name As String = "/"
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                Dim root As String = drive.Name.TrimEnd("/"c) & "/"
                If full.StartsWith(root) AndAlso root.Length > name.Length Then name = drive.Name
            Next
            Return name
        End Function

        Public Function GetDrive(ByVal driveSpec As String) As Drive
            Return New Drive(driveSpec)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly path As String

        Friend Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return Directory.Exists(path)
            End Get
        End Property

        ''' <summary>The file system id, folded into the 32 bits of a volume serial number.</summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim stat As Statvfs
                If Syscall.statvfs(path, stat) <> 0 Then Throw New IOException("Drive not ready: " & path)
                Return BitConverter.ToInt32(BitConverter.GetBytes(stat.f_fsid Xor (stat.f_fsid >> 32)), 0)
            End Get
        End Property
    End Class
End Namespace
