' Stands in for the MediaCatalog sample's MetadataEditor (WMA attributes): reads Length and Bitrate through TagLibSharp.
Namespace Microsoft.Samples.MediaCatalog
    Public Class MetadataEditor
        Implements IDisposable
        Private f As TagLib.File

        Public Sub New(ByVal FileName As String)
            f = TagLib.File.Create(FileName)
        End Sub

        ' Length in 100-nanosecond units, Bitrate in bit/s.
        Public Function GetAttributeByName(ByVal name As String) As Object
            Select Case name
                Case "Length" : Return f.Properties.Duration.Ticks
                Case "Bitrate" : Return f.Properties.AudioBitrate * 1000
            End Select
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            f.Dispose()
        End Sub
    End Class
End Namespace
