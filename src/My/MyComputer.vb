' Stand-in for the file members of My.Computer.FileSystem that the program calls: under Mono,
' CopyFile with UI options copies a folder instead of the file. Each member hands on to the
' runtime where it works there.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As FileSystemStandIn
            Get
                Return New FileSystemStandIn
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Public Sub CopyFile(ByVal source As String, ByVal destination As String, ByVal showUI As FileIO.UIOption, ByVal onUserCancel As FileIO.UICancelOption)
            IO.File.Copy(source, destination)
        End Sub

        Public Sub MoveFile(ByVal source As String, ByVal destination As String, ByVal showUI As FileIO.UIOption, ByVal onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.MoveFile(source, destination, showUI, onUserCancel)
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As FileIO.UIOption, ByVal recycle As FileIO.RecycleOption, ByVal onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
        End Sub
    End Class
End Namespace
