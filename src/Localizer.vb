''' <summary>
''' The program's English texts, read by key from the embedded Language.txt (one key=text a line).
''' </summary>
Module Localizer
    ''' <summary>
    ''' Stays Nothing until the first Dictionary call fills it.
    ''' </summary>
    Private Texts As Hashtable

    Public Function Dictionary(ByVal Key As String) As String
        If Texts Is Nothing Then
            Texts = New Hashtable
            Using r As New IO.StreamReader(GetType(Localizer).Assembly.GetManifestResourceStream("Language.txt"))
                Do While Not r.EndOfStream
                    ' Each line is split at '='. The key is the part before the first '=', and the
                    ' text is only the part up to any second '='. A line with no '=' throws at
                    ' Line(1).
                    Dim Line() As String = r.ReadLine.Split("="c)
                    Texts(Line(0)) = Line(1)
                Loop
            End Using
        End If
        ' A key that is not in the file gives Nothing.
        Return CStr(Texts(Key))
    End Function

    Public ReadOnly Property ConfirmStopScan As String
        Get
            Return Dictionary("ConfirmStopScan")
        End Get
    End Property

    Public ReadOnly Property Confirm_Stop_Scan As String
        Get
            Return Dictionary("Confirm_Stop_Scan")
        End Get
    End Property
End Module
