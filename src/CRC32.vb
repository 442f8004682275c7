''' <summary>
''' Computes a table-driven CRC-32 of a stream's remaining bytes. The constructor fills the lookup
''' table from the reflected polynomial &amp;HEDB88320, and GetCrc32 reads 1024-byte chunks until
''' Read returns 0, folding each byte through that table.
''' </summary>
Public Class CRC32
    Dim CRC32Table() As Integer
    Const BUFFER_SIZE As Integer = 1024

#Region " GetCrc32 "
    Public Function GetCrc32(ByRef stream As System.IO.Stream) As Integer
        Dim crc32Result As Integer = &HFFFFFFFF

        Dim buffer(BUFFER_SIZE) As Byte
        Dim readSize As Integer = BUFFER_SIZE
        Dim count As Integer = stream.Read(buffer, 0, readSize)
        Dim i As Integer
        Dim iLookup As Integer
        Do While count > 0
            For i = 0 To count - 1
                iLookup = (crc32Result And &HFF) Xor buffer(i)
                ' Emulates an unsigned shift right by 8 on a signed Integer: clearing the low byte
                ' makes the division exact, and the mask drops the sign bits that division keeps.
                crc32Result = ((crc32Result And &HFFFFFF00) \ &H100) And &HFFFFFF
                crc32Result = crc32Result Xor CRC32Table(iLookup)
            Next i
            count = stream.Read(buffer, 0, readSize)
        Loop
        ' An empty stream leaves the register at all ones, so the result is 0.
        Return Not (crc32Result)
    End Function
#End Region

#Region " New "
    Public Sub New()
        Const dwPolynomial As Integer = &HEDB88320
        Dim i, j As Integer
        ReDim CRC32Table(256)
        Dim dwCrc As Integer
        For i = 0 To 255
            dwCrc = i
            For j = 8 To 1 Step -1
                If (dwCrc And 1) <> 0 Then
                    dwCrc = ((dwCrc And &HFFFFFFFE) \ 2&) And &H7FFFFFFF
                    dwCrc = dwCrc Xor dwPolynomial
                Else
                    dwCrc = ((dwCrc And &HFFFFFFFE) \ 2&) And &H7FFFFFFF
                End If
            Next j
            CRC32Table(i) = dwCrc
        Next i
    End Sub
#End Region

End Class
