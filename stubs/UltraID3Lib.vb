' Stands in for UltraID3Lib (MP3 tags): reads the tags, bitrate and length through TagLibSharp.
Namespace HundredMilesSoftware.UltraID3Lib
    Public Class UltraID3
        Public Title, Artist, Album, Genre As String
        Public FirstMPEGFrameInfo As MPEGFrameInfo

        Public Sub Read(ByVal FileName As String)
            Using f As TagLib.File = TagLib.File.Create(FileName)
                Title = f.Tag.Title : Artist = f.Tag.FirstPerformer : Album = f.Tag.Album : Genre = f.Tag.FirstGenre
                FirstMPEGFrameInfo = New MPEGFrameInfo With {.Bitrate = f.Properties.AudioBitrate, .Duration = f.Properties.Duration}
            End Using
        End Sub
    End Class

    Public Class MPEGFrameInfo
        Public Bitrate As Integer ' kbit/s
        Public Duration As TimeSpan
    End Class
End Namespace
