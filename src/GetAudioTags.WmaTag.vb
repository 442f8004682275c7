Imports System.IO

Partial Public Class GetAudioTags

    Partial Private Class WmaTag

        ''' <summary>
        ''' Reads the objects of the ASF header: the content block gives title and artist, the
        ''' extended content block the album and the genre.
        ''' </summary>
        Public Sub New(ByVal FileName As String)
            Dim objGUID As Guid
            Dim objSize As Long
            Title = ""
            Artist = ""
            Attrs = New Hashtable
            AttrValues = New ArrayList
            ' The first 16 bytes of the file must match hdrGUID. The other two GUIDs select, among
            ' the header's child objects, the two blocks that get parsed.
            hdrGUID = New Guid("75B22630-668E-11CF-A6D9-00AA0062CE6C")
            contentGUID = New Guid("75B22633-668E-11CF-A6D9-00AA0062CE6C")
            extendedContentGUID = New Guid("D2D0A440-E307-11D2-97F0-00A0C95EA850")
            Stream = New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Br = New BinaryReader(Stream)
            Try
                ' A mismatch throws out of the constructor, but the Finally block still closes the
                ' reader and the file.
                If New Guid(Br.ReadBytes(16)) <> hdrGUID Then Throw New Exception("Not a WMA file")
                ' After the header GUID come its 64-bit size, which is read and dropped, then the
                ' 32-bit count of child objects, then two bytes that are skipped.
                Br.ReadInt64()
                Dim objCount As Integer = Br.ReadInt32()
                Br.ReadBytes(2)
                For i As Integer = 1 To objCount
                    ' Each object's size counts from its own first byte, so seeking to objStart +
                    ' objSize reaches the next object however much of the block the processing
                    ' routines read.
                    Dim objStart As Long = Stream.Position
                    objGUID = New Guid(Br.ReadBytes(16))
                    objSize = Br.ReadInt64()
                    If objGUID = contentGUID Then
                        ProcessContentBlock()
                    ElseIf objGUID = extendedContentGUID Then
                        processExtendedContentBlock()
                    End If
                    Stream.Position = objStart + objSize
                Next
            Finally
                Br.Close()
            End Try
            ' These are looked up only after the loop, once every extended content block has been
            ' read.
            Album = getStringAttribute("WM/AlbumTitle")
            Genre = getStringAttribute("WM/Genre")
        End Sub

    End Class

End Class
