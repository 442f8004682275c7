' Reads basic tag data (title, artist, album, genre, play length and bit rate) from an audio file
' and exposes it as public string fields. The constructor picks a reader from the lowercased file
' extension. MP3 files go through the UltraID3 library. WMA files go through the nested WmaTag
' parser for text fields and through a metadata editor for length and bit rate. Any other
' extension throws. WmaTag keeps one BinaryReader whose position every read helper depends on, so
' its blocks must be read in file order.
Imports System.IO

Partial Public Class GetAudioTags
    Public Title As String
    Public Artist As String
    Public Album As String
    Public Genre As String
    Public Length As String
    Public BitRate As String

    ''' <summary>
    ''' Formats a second count as mm:ss, or as hh:mm:ss once it reaches an hour, padding each part
    ''' to two digits. For 3725 seconds there are 62 whole minutes and 5 seconds left over, then 1
    ''' hour and 2 minutes, giving "01:02:05". For 185 seconds the result is "03:05".
    ''' </summary>
    Private Function ConvertSeconds(ByVal sec As Integer) As String
        ' Int floors the division, so 185 / 60 = 3.08 becomes 3 minutes.
        Dim TotalMins As Integer = Int(sec / 60)
        Dim TotalHours As Integer
        Dim NewMins As String
        Dim NewHours As String
        Dim NewSecs As String

        ' Seconds and minutes are each reduced to a remainder only after the larger unit has been
        ' taken from them.
        sec = sec Mod 60
        TotalHours = Int(TotalMins / 60)
        TotalMins = TotalMins Mod 60

        If sec > 9 Then
            NewSecs = sec.ToString
        Else
            NewSecs = ("0" & sec.ToString)
        End If
        If TotalMins > 9 Then
            NewMins = TotalMins.ToString
        Else
            NewMins = ("0" & TotalMins.ToString)
        End If
        If TotalHours > 9 Then
            NewHours = TotalHours.ToString
        Else
            NewHours = ("0" & TotalHours.ToString)
        End If

        If TotalHours > 0 Then
            Return NewHours & ":" & NewMins & ":" & NewSecs
        Else
            Return NewMins & ":" & NewSecs
        End If
    End Function
    Public Sub New(ByVal FileName As String)
        Dim Name As String
        Dim id3 As HundredMilesSoftware.UltraID3Lib.UltraID3 = New HundredMilesSoftware.UltraID3Lib.UltraID3()
        Dim sec As Integer = 0

        ' Every field starts as an empty string, so a tag the file lacks reads as "" rather than
        ' Nothing.
        Title = ""
        Artist = ""
        Album = ""
        Genre = ""
        Length = ""
        BitRate = ""

        ' Keeps the text from the last backslash onward and lowercases it, so the Like patterns
        ' below match extensions in any case. For example, "C:\Music\Song.MP3" becomes
        ' "\song.mp3".
        Name = LCase(Mid(FileName, InStrRev(FileName, "\")))

        Select Case True
            Case Name Like "*.mp3"
                id3.Read(FileName)

                Title = New String(CType(id3.Title, Char()))

                Artist = New String(CType(id3.Artist, Char()))

                Album = id3.Album

                Genre = id3.Genre

                BitRate = id3.FirstMPEGFrameInfo.Bitrate

                Dim ts As System.TimeSpan = id3.FirstMPEGFrameInfo.Duration
                ' Assigning the Double total to an Integer rounds to whole seconds, and Duration
                ' makes the span non-negative first.
                sec = ts.Duration.TotalSeconds
                ' TotalHours is fractional, so any positive duration, even a few seconds, goes
                ' through ConvertSeconds. Only a zero duration falls back to TimeSpan formatting,
                ' which gives "00:00:00".
                If ts.TotalHours > 0 Then
                    Length = ConvertSeconds(sec)
                Else
                    Length = ts.ToString
                End If
            Case Name Like "*.wma"
                Dim wmatag As New WmaTag(FileName)

                Title = wmatag.Title.ToString

                Artist = wmatag.Artist.ToString

                Album = wmatag.Album.ToString

                Genre = wmatag.Genre.ToString

                Dim mdEd As New Microsoft.Samples.MediaCatalog.MetadataEditor(FileName)

                ' The Length attribute is in 100-nanosecond units, so dividing by 10,000,000 gives
                ' seconds: 1,850,000,000 becomes 185, which formats as "03:05". A zero length sets
                ' Length to "0".
                If mdEd.GetAttributeByName("Length") > 0 Then

                    sec = mdEd.GetAttributeByName("Length") / 10000000

                    Length = ConvertSeconds(mdEd.GetAttributeByName("Length") / 10000000)
                Else
                    sec = 0
                    Length = "0"
                End If

                ' Bitrate is in bits per second, and Int drops the fraction of the thousands, so
                ' 128,000 becomes "128" and 127,999 becomes "127".
                BitRate = CStr(Int(mdEd.GetAttributeByName("Bitrate") / 1000))
                mdEd.Dispose()
            Case Else
                ' Any other extension ends construction with an exception, so callers must be
                ' ready to catch it.
                Throw (New Exception("Audio File Type Not Recognized"))

        End Select
    End Sub


    Partial Private Class WmaTag
        Public Title As String
        Public Artist As String
        Public Album As String
        Public Genre As String
        Private Stream As FileStream
        Private Br As BinaryReader
        ''' <summary>
        ''' Attrs maps each descriptor name to a Value holding its type code and its position in
        ''' AttrValues. The two collections are filled together and must stay in step.
        ''' </summary>
        Private Attrs As Hashtable
        Private AttrValues As ArrayList
        Private hdrGUID As Guid
        Private contentGUID As Guid
        Private extendedContentGUID As Guid

        ''' <summary>
        ''' Value is a structure, so each Attrs.Add stores its own boxed copy, and reusing one
        ''' variable across the loop leaves earlier entries unchanged.
        ''' </summary>
        Private Structure Value
            Public dataType As Short
            Public index As Integer
        End Structure
        ''' <summary>
        ''' len counts 16-bit words including the trailing null, so len - 1 characters are kept and
        ''' the terminator is read and dropped. A 12-byte string is 6 words, which gives 5
        ''' characters.
        ''' </summary>
        Private Function readUnicodeString(ByVal len As Short) As String
            Dim chars(len - 2) As Char
            Dim i As Integer
            Dim c As Short
            For i = 0 To len - 2
                c = Br.ReadInt16
                chars(i) = ChrW(c)
            Next
            'read null terminator at end
            c = Br.ReadInt16
            Return New String(chars)
        End Function
        Private Function readUnicodeString() As String
            Dim len As Short = Br.ReadInt16
            ' The stored length is in bytes, and halving it gives the word count the other
            ' overload expects.
            Dim wordsToRead As Short = Math.Round(len / 2)
            Return readUnicodeString(wordsToRead)
        End Function

        Private Sub processExtendedContentBlock()
            Dim descriptor As String
            Dim boolValue As Boolean
            Dim binary() As Byte
            Dim valueLen As Short
            Dim valueDataType As Short
            Dim i As Integer
            Dim valueIndex As Integer
            Dim dword As Integer
            Dim wmax As System.Int64
            Dim strValue As String
            Dim wordx As Short
            Dim v As Value

            ' Each descriptor is read as name, then type code, then value, so every value's bytes
            ' must be consumed for the reader to land on the next descriptor.
            Dim attrCount As Short = Br.ReadInt16()

            For i = 0 To attrCount - 1
                descriptor = readUnicodeString()
                valueDataType = Br.ReadInt16()

                Select Case valueDataType
                    Case 0
                        'Unicode String
                        strValue = readUnicodeString()
                        v.dataType = 0
                        v.index = valueIndex
                        ' Hashtable.Add throws if a descriptor name appears twice.
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(strValue)
                        ' valueIndex rises once per stored value, so it always equals the index
                        ' that AttrValues.Add just used.
                        valueIndex += 1
                    Case &H1
                        'BYTE Array
                        valueLen = Br.ReadInt16()
                        ReDim binary(valueLen - 1)
                        binary = Br.ReadBytes(valueLen)
                        v.dataType = 1
                        v.index = valueIndex
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(binary)
                        valueIndex += 1
                    Case &H2
                        'BOOL (4 byte)
                        valueLen = Br.ReadInt16()
                        ' The flag is read as a four-byte integer, and any nonzero value counts as
                        ' True.
                        dword = Br.ReadInt32()
                        If dword = 0 Then
                            boolValue = False
                        Else
                            boolValue = True
                        End If
                        v.dataType = 2
                        v.index = valueIndex
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(boolValue)
                        valueIndex += 1
                    Case &H3
                        'DWORD
                        valueLen = Br.ReadInt16()
                        dword = Br.ReadInt32()
                        v.dataType = 3
                        v.index = valueIndex
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(dword)
                        valueIndex += 1
                    Case &H4
                        'QWORD
                        valueLen = Br.ReadInt16()
                        wmax = Br.ReadInt64()
                        v.dataType = 4
                        v.index = valueIndex
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(wmax)
                        valueIndex += 1
                    Case &H5
                        'WORD
                        valueLen = Br.ReadInt16()
                        wordx = Br.ReadInt16()
                        v.dataType = 5
                        v.index = valueIndex
                        Attrs.Add(descriptor, v)
                        AttrValues.Add(wordx)
                        valueIndex += 1
                    Case Else
                        Throw New System.Exception("Unrecognized type " & valueDataType)
                End Select
            Next
        End Sub

        Private Sub ProcessContentBlock()
            Dim titleLen As Short
            Dim authorLen As Short
            Dim copyrightLen As Short
            Dim descriptionLen As Short
            Dim ratingLen As Short
            Dim wordCount As Short

            ' All five byte lengths come before the strings, so they are read first, and the
            ' strings then follow in that order.
            titleLen = Br.ReadInt16() ' Get the length of the title string

            authorLen = Br.ReadInt16()

            copyrightLen = Br.ReadInt16()
            descriptionLen = Br.ReadInt16()
            ratingLen = Br.ReadInt16()

            If titleLen > 0 Then
                wordCount = Math.Round(titleLen / 2)
                Title = readUnicodeString(wordCount)
            End If
            If authorLen > 0 Then
                wordCount = Math.Round(authorLen / 2)
                Artist = readUnicodeString(wordCount)
            End If

        End Sub


        ''' <summary>
        ''' Returns "" both when the descriptor is absent and when it holds a non-string type, so
        ''' callers cannot tell these cases apart. Hashtable keys compare case-sensitively by
        ''' default, so the name must match exactly.
        ''' </summary>
        Public Function getStringAttribute(ByVal Name As String) As String
            Dim val As Value
            If Not Attrs.Contains(Name) Then
                Return ""
            End If
            val = CType(Attrs.Item(Name), Value)
            If (val.dataType <> 0) Then
                Return ""
            End If
            Return CType(AttrValues.Item(val.index), String)
        End Function

    End Class
End Class
