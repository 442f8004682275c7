' Stand-in for the file members of My.Computer.FileSystem that the program calls: under Mono,
' its CopyFile with UI options does not copy the file, while FileIO.FileSystem does. Each
' member hands on to FileIO.FileSystem with the same options.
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
            FileIO.FileSystem.CopyFile(source, destination, showUI, onUserCancel)
        End Sub

        Public Sub MoveFile(ByVal source As String, ByVal destination As String, ByVal showUI As FileIO.UIOption, ByVal onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.MoveFile(source, destination, showUI, onUserCancel)
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As FileIO.UIOption, ByVal recycle As FileIO.RecycleOption, ByVal onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
        End Sub
    End Class
End Namespace
