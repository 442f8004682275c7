' Labels and sizes the result grid's columns to suit whichever duplicate-search mode is selected
' on the form. AssignNames checks the mode controls in a fixed order and passes column names,
' header texts and widths to SetColName, which writes them onto the ResultList grid. After the
' mode-specific step, a shared step sets the Compare_Data header last. The file also holds an
' error-text helper, a menu handler that opens another form, and the form's disposal.
Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm



    Public Sub AssignNames()

        ' Select Case True runs only the first Case whose Checked value is True, so the order of
        ' these cases decides the winner if more than one is set; Case Else runs when none is.
        Select Case True
            Case opt_MusicDuplicates.Checked
                SetColName("TAG_TITLE", "Title", 100)
                SetColName("TAG_ARTIST", "Artist", 100)
                DisableNormalColumns(True)
            Case opt_ByteByByte.Checked
                SetColName("compare_totalbytes", Dictionary("comparead"), 100)

            Case opt_PatternDuplicates.Checked
                SetColName("Compare_Data", Dictionary("comparead"), 150)

            Case YesContact.Checked
                SetColName("Contact_first", "First name", 50)
                SetColName("Contact_last", "Last name", 100)
            Case YesImages.Checked
                SetColName("compare_width", "Width", 50)
                SetColName("compare_height", "Height", 50)
            Case Me.YesWord.Checked
                SetColName("Compare_Totalbytes", "Size", 100)
            Case Me.ret_ArchiveFiles.Checked

            Case Me.YesPDF.Checked

                ' In PDF text mode, Compare_Data is shown and headed Content; otherwise it is
                ' hidden, and the Extension column is headed File Type instead.
                If Me.PdftextToolStripMenuItem.Checked = True Then
                    Me.ResultList.Columns("Compare_Data").Visible = True
                    SetColName("Compare_data", "Content", 150)

                Else
                    Me.ResultList.Columns("Compare_Data").Visible = False
                    SetColName("Extension", "File Type", 150)

                End If

            Case Me.opt_DupeMp3.Checked
                ' Indexes 0 to 2 share the tag layout and index 3 uses the size layout; any other
                ' index, including -1 for no selection, sets no headers here.
                Select Case Me.DuplicateMP3s.SelectedIndex
                    Case 2, 0, 1
                        SetColName("TAG_ARTIST", "Artist", 150)
                        SetColName("TAG_ALBUM", "Album", 150)
                        SetColName("TAG_TITLE", "Title", 150)
                    Case 3
                        SetColName("Compare_Totalbytes", "Bit Rate", 150)
                        SetColName("Compare_Totalbytes", "Size", 150)
                        SetColName("TAG_ARTIST", "Artist", 150)
                        SetColName("TAG_ALBUM", "Album", 150)

                End Select

            Case Me.opt_DupeVideo.Checked
                SetColName("video_height", "Pixel height", 100)
                SetColName("video_width", "Pixel width", 100)

            Case Else
                SetColName("Compare_path", "Folder", 250)
                DisableNormalColumns(True)

        End Select

        ' Runs after every mode. The header is cleared only where no case above has named this
        ' column, so the pattern and PDF text headers stay.
        If Me.DeepAnalyzeRadio.Checked Then
            ' This comes after the Select, so in deep-analyze mode it replaces the Compare_Data
            ' header even in pattern and PDF text modes.
            SetColName("Compare_Data", "2nd Folder Match, Copy", 30)
        ElseIf Not (opt_PatternDuplicates.Checked OrElse (YesPDF.Checked AndAlso PdftextToolStripMenuItem.Checked)) Then
            SetColName("Compare_Data", "", 30)
        End If
    End Sub

    ''' <summary>
    ''' Each name must match a column in ResultList, because the result of the lookup is used
    ''' without a check.
    ''' </summary>
    Private Sub SetColName(ByVal ColName As String, ByVal ColText As String, ByVal ColSize As Integer)
        Dim ColDetails As System.Windows.Forms.DataGridViewColumnCollection
        ColDetails = ResultList.Columns
        ColDetails(ColName).HeaderText = ColText
        ColDetails(ColName).Width = ColSize
        ColDetails = Nothing
    End Sub

    Private Sub DisableNormalColumns(ByVal Disable As Boolean)
    End Sub

    Private Function GetErrLine(ByVal ErrorMsg As String) As String
        Try
            Return ErrorMsg.Substring(ErrorMsg.LastIndexOf(" in "))

        Catch ex As Exception
            Return "Error"
        End Try

    End Function

    Private Sub ShowHardwareIDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.Form2.Show()
    End Sub

#Region " Dispose "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            If disposing Then
                If Not components Is Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub
#End Region
End Class
