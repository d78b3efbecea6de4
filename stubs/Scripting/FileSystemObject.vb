' Stand-in for Windows' Scripting.FileSystemObject COM server, which is not to be had off Windows.
' CreateObject("Scripting.FileSystemObject") finds this class by its ProgId when this dll sits
' beside XPMultiTool.exe. Only the members Form3.DExists calls are here. Drive X is the entry
' named "X:" in the working directory (the program runs with MONO_IOMAP=all, which maps X:\ to
' it): a folder is a ready drive, a plain file is a drive with no media.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Private Shared Function DrivePath(ByVal driveSpec As String) As String
        Return Path.Combine(Directory.GetCurrentDirectory(), driveSpec.Substring(0, 1).ToUpperInvariant() & ":")
    End Function

    Public Function DriveExists(ByVal driveSpec As String) As Boolean
        Dim entry As String = DrivePath(driveSpec)
        Return Directory.Exists(entry) OrElse File.Exists(entry)
    End Function

    Public Function GetDrive(ByVal driveSpec As String) As Drive
        Return New Drive(Directory.Exists(DrivePath(driveSpec)))
    End Function
End Class

Public Class Drive
    Public ReadOnly Property IsReady As Boolean

    Friend Sub New(ByVal ready As Boolean)
        IsReady = ready
    End Sub
End Class
