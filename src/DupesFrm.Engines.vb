Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ' Search types and menu items of other programs that AssignNames and Reset_To_Default_Settings
    ' still name; this program has none of them, so they are never checked.
    Private YesContact, YesImages, YesWord, ret_ArchiveFiles, YesPDF, opt_DupeMp3, opt_DupeVideo, DeepAnalyzeRadio As New RadioButton
    ''' <summary>
    ''' As New on a multi-name declaration gives each name its own instance, none of them added to
    ''' the form.
    ''' </summary>
    Private PdftextToolStripMenuItem, RestoreDefaultToolStripMenuItem As New ToolStripMenuItem
    ''' <summary>
    ''' With no items its SelectedIndex stays -1.
    ''' </summary>
    Private DuplicateMP3s As New ComboBox

#Region "Scan"

    ''' <summary>
    ''' Adds the files of one folder that pass the filters to FilesDb, then walks its subfolders
    ''' when asked. A file's path joins the folder and the name with "\" as everywhere else in the
    ''' program; a subfolder is walked into by the path that GetDirectories gives, the form in which
    ''' the folder dialog writes an excluded folder.
    ''' </summary>
    Private Sub ScanPath(ByVal vPath As String, ByVal vMask As String)
        Dim fi As FileInfo
        Dim vDate As Date
        ' The exclusion check comes before the folder count, so an excluded folder and everything
        ' below it add nothing to vTotalFolders.
        If DoCancel OrElse isDirExcluded(vPath) Then Exit Sub
        vCurrentFolder = vPath
        If vCountFolders Then vTotalFolders += 1
        Try
            ' An unreadable folder throws here and is logged below; since each recursive call has
            ' its own Try, the parent's loop goes on with the next sibling folder.
            For Each f As String In Directory.GetFiles(vPath, vMask)
                If DoCancel Then Exit Sub
                fi = New FileInfo(f)
                ' A ticked hidden-files or system-files box drops such files from the scan rather
                ' than adding them.
                If chk_HiddenFiles.Checked AndAlso (fi.Attributes And FileAttributes.Hidden) <> 0 Then Continue For
                If chk_SystemFiles.Checked AndAlso (fi.Attributes And FileAttributes.System) <> 0 Then Continue For
                ' The size boxes hold kilobytes, so "10" in the lower box skips files under 10240
                ' bytes; a non-numeric box sets no bound.
                If IsNumeric(txt_FileSize1.Text) AndAlso fi.Length < CDbl(txt_FileSize1.Text) * 1024 Then Continue For
                If IsNumeric(txt_FileSize2.Text) AndAlso fi.Length > CDbl(txt_FileSize2.Text) * 1024 Then Continue For
                If vDateOption > 0 Then
                    ' Option 1 filters on the last write time and any higher option on the
                    ' creation time; an option of 0 or less disables the date filter.
                    vDate = If(vDateOption = 1, fi.LastWriteTime, fi.CreationTime).Date
                    ' Dates compare by day only, and the upper bound applies only while cmb_DateTo
                    ' is checked.
                    If vDate < cmb_DateFrom.Value.Date OrElse (cmb_DateTo.Checked AndAlso vDate > cmb_DateTo.Value.Date) Then Continue For
                End If
                ' Only files that pass every filter are counted, and the count becomes the row's
                ' Number, giving 1, 2, 3 in scan order.
                vTotalFiles += 1
                ' dtrRow is the form-level row that AddToList also uses, and it is reassigned here
                ' for every file.
                dtrRow = FilesDb.NewRow
                dtrRow("Name") = Path.GetFileNameWithoutExtension(fi.Name)
                dtrRow("FullName") = vPath & "\" & fi.Name
                dtrRow("FullNameLower") = LCase(dtrRow("FullName"))
                dtrRow("Size") = ConvertFS(fi.Length)
                dtrRow("InternalSize") = fi.Length
                dtrRow("Ext") = GetFileExt(fi.Name)
                dtrRow("InternalExt") = LCase(dtrRow("Ext"))
                dtrRow("Number") = vTotalFiles
                dtrRow("Folder") = vPath
                ' The date goes into a text column, so MatchOptions later compares the formatted
                ' texts, which match only when date and time print identically.
                dtrRow("Modified") = fi.LastWriteTime
                dtrRow("Created") = fi.CreationTime
                ' The row is added before the zip check, so an archive is listed itself and its
                ' entries follow it.
                FilesDb.Rows.Add(dtrRow)
                If opt_CRC32.Checked AndAlso chk_cZipArchives.Checked AndAlso dtrRow("InternalExt") = ".zip" Then
                    ' FilesDb has no primary key, so Merge appends the archive's entry rows, whose
                    ' CRC column is filled.
                    FilesDb.Merge(GetZipDetails(CStr(dtrRow("FullName"))))
                End If
            Next
            If chk_SubFolders.Checked Then
                ' Subfolders are walked depth-first, only after every file of this folder has been
                ' added.
                For Each d As String In Directory.GetDirectories(vPath)
                    ScanPath(d, vMask)
                Next
            End If
        Catch ex As Exception
            ' The log entry carries the folder path; this folder has already been counted in
            ' vTotalFolders.
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), Err.Description, Err.GetException.ToString, vPath)
        End Try
    End Sub

    Private Sub UpdateMp3WmaTags()
        Dim Tags As GetAudioTags
        For Each r As DataRow In FilesDb.Rows
            Try
                ' A file whose tags cannot be read keeps DBNull in the tag columns, and the loop
                ' moves on to the next row.
                Tags = New GetAudioTags(CStr(r("FullName")))
                r("Title") = Tags.Title
                r("Artist") = Tags.Artist
                r("Album") = Tags.Album
                r("Genre") = Tags.Genre
                ' FullDetails takes the title, the same text as the Title column.
                r("FullDetails") = Tags.Title
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Puts each row that IsDupe pairs with an earlier one into that row's group. IsDupe gets the
    ''' two indexes and gives the similarity, or -1 when they are not duplicates.
    ''' </summary>
    Private Sub GroupDupes(ByVal vTable() As DataRow, ByVal IsDupe As Func(Of Integer, Integer, Integer), Optional ByVal vCrc() As String = Nothing)
        ' VB sizes the array by upper bound, so it has one slot more than vTable; vHit(X) marks a
        ' row already placed in a group.
        Dim vHit(vTable.Length) As Boolean
        Dim vFirst As Boolean
        Dim vSimilarity As Integer
        For I As Integer = 0 To vTable.Length - 2
            ' The anchor row enters DupesDb only at its first match, so a row without matches is
            ' never listed.
            vFirst = True
            For X As Integer = I + 1 To vTable.Length - 1
                If DoCancel Then Exit Sub
                vCurrentNo = X
                If vHit(I) Or vHit(X) Then Continue For
                vSimilarity = IsDupe(I, X)
                If vSimilarity < 0 Then Continue For
                If vFirst Then
                    vFirst = False
                    vGrp = vGrp + 1
                    ' The anchor is always listed at similarity 100.
                    AddToList(vTable(I), "100", vGrp, If(vCrc Is Nothing, "", vCrc(I)))
                End If
                AddToList(vTable(X), CStr(vSimilarity), vGrp, If(vCrc Is Nothing, "", vCrc(X)))
                ' Only the extra copies are counted, so three 1 MB copies give a count of 2 and a
                ' size of 2 MB.
                vDupesCnt = vDupesCnt + 1
                vDupesSize = vDupesSize + vTable(X).Item("InternalSize")
                vHit(X) = True
            Next
        Next
    End Sub

    ''' <summary>
    ''' The options that all engines share: name similarity, extension, size and date. A check box
    ''' given as Nothing is not an option of that engine.
    ''' </summary>
    Private Function MatchOptions(ByVal a As DataRow, ByVal b As DataRow, ByVal vName As KryptonCheckBox, ByVal vMin As KryptonNumericUpDown, ByVal vExt As KryptonCheckBox, ByVal vSize As KryptonCheckBox, ByVal vDate As KryptonCheckBox) As Integer
        ' Starting at 100 makes engines without name comparison report full similarity.
        Dim vSimilarity As Integer = 100
        If vName IsNot Nothing AndAlso vName.Checked Then
            vSimilarity = GetSimilarity(CStr(a("Name")), CStr(b("Name")))
            ' A name similarity of 80 against a minimum of 85 rejects the pair.
            If vSimilarity < vMin.Value Then Return -1
        End If
        ' vExt and vDate are used without a Nothing check, so every caller must pass real check
        ' boxes for them.
        If vExt.Checked AndAlso LCase(a("Ext")) <> LCase(b("Ext")) Then Return -1
        If vSize IsNot Nothing AndAlso vSize.Checked AndAlso a("InternalSize") <> b("InternalSize") Then Return -1
        If vDate.Checked AndAlso a("Modified") <> b("Modified") Then Return -1
        Return vSimilarity
    End Function

    Private Function SameBytes(ByVal File1 As String, ByVal File2 As String) As Boolean
        ' An upper bound of 65535 gives 64 KB buffers.
        Dim b1(65535), b2(65535) As Byte
        Dim n As Integer
        Using s1 As Stream = File.OpenRead(File1), s2 As Stream = File.OpenRead(File2)
            Do
                n = s1.Read(b1, 0, b1.Length)
                ' The second file must give as many bytes as the first; when the first is
                ' exhausted, n is 0 and the loop ends.
                If s2.Read(b2, 0, n) <> n Then Return False
                For i As Integer = 0 To n - 1
                    If b1(i) <> b2(i) Then Return False
                Next
            Loop While n > 0
        End Using
        Return True
    End Function

    Private Sub SearchByteByByte(ByVal vTable() As DataRow)
        ' Sizes are compared first, so SameBytes opens only files of equal length, and vSize is
        ' passed as Nothing because equal size is already required.
        GroupDupes(vTable, Function(I, X) If(vTable(I)("InternalSize") = vTable(X)("InternalSize") AndAlso SameBytes(vTable(I)("FullName"), vTable(X)("FullName")), _
            MatchOptions(vTable(I), vTable(X), chk_bFileName, txt_bFileName, chk_bFileExt, Nothing, chk_bDateTime), -1))
    End Sub

    Private Sub SearchCrc32(ByVal vTable() As DataRow)
        ' vCrc(I) holds the checksum of vTable(I), and both are indexed alike in GroupDupes.
        Dim vCrc(vTable.Length - 1) As String
        Dim Crc As New CRC32
        For I As Integer = 0 To vTable.Length - 1
            If DoCancel Then Exit Sub
            vCurrentNo = I
            If IsDBNull(vTable(I)("CRC")) Then
                Using s As Stream = File.OpenRead(CStr(vTable(I)("FullName")))
                    ' Hex gives uppercase digits without leading zeros, so equal checksums always
                    ' give equal text.
                    vCrc(I) = Hex(Crc.GetCrc32(s))
                End Using
            Else
                ' Entries of zip archives carry the CRC that the archive holds.
                vCrc(I) = Hex(vTable(I)("CRC"))
            End If
        Next
        ' vCrc is passed on so each listed row stores its checksum.
        GroupDupes(vTable, Function(I, X) If(vCrc(I) = vCrc(X), MatchOptions(vTable(I), vTable(X), chk_cFileName, txt_cFileName, chk_cFileExt, Nothing, chk_cDateTime), -1), vCrc)
    End Sub

    Private Sub SearchSimilarNames(ByVal vTable() As DataRow)
        ' With none of its options ticked, every pair matches at 100, so all files fall into one
        ' group.
        GroupDupes(vTable, Function(I, X) MatchOptions(vTable(I), vTable(X), chk_sFileName, txt_sFileName, chk_sFileExt, chk_sFileSize, chk_sDateTime))
    End Sub

    Private Sub PatternSearch(ByVal vTable() As DataRow)
        ' MatchPattern takes the place of name similarity, so vName and vMin are Nothing.
        GroupDupes(vTable, Function(I, X) If(MatchPattern(CStr(vTable(I)("Name")), CStr(vTable(X)("Name"))), _
            MatchOptions(vTable(I), vTable(X), Nothing, Nothing, chk_pFileExt, chk_pFileSize, chk_pDateTime), -1))
    End Sub

#End Region

#Region "Sizes and colours"

    ''' <summary>
    ''' Formats a byte count in the unit that FileSizeFormat names: 1 automatic, 2 GB, 3 MB, 4 KB,
    ''' 5 bytes. The number and the unit are always parted by a space.
    ''' </summary>
    Private Function ConvertFS(ByVal Size As Double) As String
        ' A value of 3 turns 1572864 bytes into "1.50 MB"; any value outside 2 to 5 falls through
        ' to automatic.
        Select Case FileSizeFormat
            Case 2 : Return Format(Size / 1073741824, "0.00") & " GB"
            Case 3 : Return Format(Size / 1048576, "0.00") & " MB"
            Case 4 : Return Format(Size / 1024, "0.00") & " KB"
            Case 5 : Return Format(Size, "0") & " Bytes"
        End Select
        Return ConvertFileSizeAuto(Size)
    End Function

    Private Function ConvertFileSizeAuto(ByVal Size As Double) As String
        ' 1536 gives "1.50 KB" and 500 gives "500 Bytes"; Format uses the current culture's
        ' decimal separator.
        If Size >= 1073741824 Then Return Format(Size / 1073741824, "0.00") & " GB"
        If Size >= 1048576 Then Return Format(Size / 1048576, "0.00") & " MB"
        If Size >= 1024 Then Return Format(Size / 1024, "0.00") & " KB"
        Return Format(Size, "0") & " Bytes"
    End Function

    Private Sub ResultList_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        ' Grid column 5 is reformatted from InternalSize on each paint, so a change of
        ' FileSizeFormat shows without rebuilding DupesDb; header cells have RowIndex -1 and are
        ' skipped.
        If e.ColumnIndex = 5 AndAlso e.RowIndex >= 0 AndAlso TypeOf ResultList.Rows(e.RowIndex).DataBoundItem Is DataRowView Then
            e.Value = ConvertFS(CType(ResultList.Rows(e.RowIndex).DataBoundItem, DataRowView)("InternalSize"))
        End If
    End Sub

    ''' <summary>
    ''' Odd groups take the first group colour and even groups the second.
    ''' </summary>
    Private Sub RefreshColors()
        For Each r As DataGridViewRow In ResultList.Rows
            ' Groups 1 and 3 take the first colour and group 2 the second; cell 7 must hold a
            ' value that CInt accepts.
            r.DefaultCellStyle.BackColor = If(CInt(r.Cells(7).Value) Mod 2 = 1, m_grp_color1.BackColor, m_grp_color2.BackColor)
        Next
    End Sub

#End Region

#Region "Preview size"

    Private Sub btn_ZoomIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ZoomIn.Click
        ZoomPreview(25)
    End Sub

    Private Sub btn_ZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ZoomOut.Click
        ZoomPreview(-25)
    End Sub

    ''' <summary>
    ''' Grows or shrinks the preview pictures and players; they stay 50 pixels or more.
    ''' </summary>
    Private Sub ZoomPreview(ByVal Change As Integer)
        ' A width of 60 zoomed out by 25 stops at 50.
        pWidth = CStr(Math.Max(50, CInt(pWidth) + Change))
        pHeight = CStr(Math.Max(50, CInt(pHeight) + Change))
        For Each c As Control In Flow_Preview.Controls
            ' Every control in the preview panel, picture or player alike, gets the same new size.
            c.Size = New Size(CInt(pWidth), CInt(pHeight))
        Next
    End Sub

#End Region

#Region "Settings and session"

    Private Sub SaveSettings()
        Dim vList As String = ""
        For Each location As String In lst_Folders.Items
            ' Each entry is followed by a comma, so two folders are saved as "A,B,".
            vList = vList & location & ","
        Next
        My.Settings.SearchLocation = vList
        vList = ""
        For Each exclusion As String In lst_Exclusions.Items
            vList = vList & exclusion & ","
        Next
        With My.Settings
            .ExcludeLocation = vList
            .SubFolders = chk_SubFolders.Checked
            .SystemFiles = chk_SystemFiles.Checked
            .HiddenFiles = chk_HiddenFiles.Checked
            .FileMask = cmb_Mask.Text
            .DateOption = cmb_DateOptions.Text
            .DateFrom = cmb_DateFrom.Value.Date
            .DateTo = cmb_DateTo.Value.Date
            .DateToEnabled = cmb_DateTo.Checked
            .FileSize1 = txt_FileSize1.Text
            .FileSize2 = txt_FileSize2.Text
            ' Codes 1 to 4 are byte-by-byte, CRC32, music and same file name; any other engine is
            ' saved as 5.
            .SearchEngine = If(opt_ByteByByte.Checked, 1, If(opt_CRC32.Checked, 2, If(opt_MusicDuplicates.Checked, 3, If(opt_SameFileName.Checked, 4, 5))))
            .chk_bFileName = chk_bFileName.Checked
            .num_bFileName = txt_bFileName.Value
            .chk_bFileExt = chk_bFileExt.Checked
            .chk_bDateTime = chk_bDateTime.Checked
            .chk_cFileName = chk_cFileName.Checked
            .num_cFileName = txt_cFileName.Value
            .chk_cFileExt = chk_cFileExt.Checked
            .chk_cDateTime = chk_cDateTime.Checked
            .chk_cZipArchives = chk_cZipArchives.Checked
            .chk_mTitle = chk_mTitle.Checked
            .num_mTitle = txt_mTitle.Value
            .chk_mArtist = chk_mArtist.Checked
            .num_mArtist = txt_mArtist.Value
            .chk_mAlbum = chk_mAlbum.Checked
            .num_mAlbum = txt_mAlbum.Value
            .chk_sFileName = chk_sFileName.Checked
            .num_sFileName = txt_sFileName.Value
            .chk_sFileExt = chk_sFileExt.Checked
            .chk_sFileSize = chk_sFileSize.Checked
            .chk_sDateTime = chk_sDateTime.Checked
            .txt_pPattern = txt_pPatern.Text
            .chk_pFileExt = chk_pFileExt.Checked
            .chk_pFileSize = chk_pFileSize.Checked
            .chk_pDateTime = chk_pDateTime.Checked
            .PreviewOrientation = btn_tp1.Checked
            ' The Show settings store the groups' Collapsed state as it is.
            .ShowExclusion = grp_Exclusions.Collapsed
            .ShowFilters = grp_Filters.Collapsed
            .ShowSearchEngine = grp_SearchEngine.Collapsed
            .ShowSearchPanel = grp_SearchOptions.Collapsed
            .ShowPreviewPanel = grp_Preview.Collapsed
            .AlwaysOnTop = m_AlwaysOnTop.Checked
            .GroupColor1 = m_grp_color1.BackColor
            .GroupColor2 = m_grp_color2.BackColor
            .FileSizeFormat = FileSizeFormat
            .SelectedSkin = KM.GlobalPaletteMode
            .PHeight = CInt(pHeight)
            .PWidth = CInt(pWidth)
            ' Save writes the user-scoped settings to disk.
            .Save()
        End With
    End Sub

    Private Sub NewSession()
        ' ResetCounters disposes DupesDb and builds a new table, so the grid has to be bound again
        ' right after it, or it would keep the disposed table.
        ResetCounters()
        ResultList.DataSource = DupesDb
        lblProgress.Text = ""
    End Sub

#End Region

End Class
