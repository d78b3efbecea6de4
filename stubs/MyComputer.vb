' Stand-in for one member of the Visual Basic run-time, compiled into the program only off Windows.
' Mono's My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption) calls DeleteDirectory
' and throws DirectoryNotFoundException for a file. This FileSystem shadows My.Computer's and hands
' the call on to Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile, which works there.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As New FileSystemDeleter

        Friend Class FileSystemDeleter
            Public Sub DeleteFile(ByVal file As String, ByVal showUI As Global.Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Global.Microsoft.VisualBasic.FileIO.RecycleOption)
                Global.Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
            End Sub
        End Class
    End Class
End Namespace
