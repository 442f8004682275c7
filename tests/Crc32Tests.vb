''' <summary>
''' Checks GetCrc32 against the well-known CRC-32 check value of the nine ASCII digits "123456789".
''' </summary>
Public Class Crc32Tests
    <Fact>
    Public Sub GetCrc32GivesTheKnownCheckValue()
        Using s As New MemoryStream(Text.Encoding.ASCII.GetBytes("123456789"))
            Assert.Equal(&HCBF43926, New Duplicate_Finder_2009.CRC32().GetCrc32(s))
        End Using
    End Sub
End Class
