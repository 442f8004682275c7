Imports Duplicate_Finder_2009
Imports ComponentFactory.Krypton.Toolkit
Imports ICSharpCode.SharpZipLib.Zip

Public Class ScanTests
    ''' <summary>RunScan with the filters left open.</summary>
    Private Function Scan(ByVal f As DupesFrm, ByVal folder As String, ByVal sort As String) As DataTable
        NoFilters(f)
        Return RunScan(f, folder, sort)
    End Function

    Private Sub NoFilters(ByVal f As DupesFrm)
        f.chk_SubFolders.Checked = True : f.chk_HiddenFiles.Checked = False : f.chk_SystemFiles.Checked = False
        f.txt_FileSize1.Text = "" : f.txt_FileSize2.Text = "" : f.lst_Exclusions.Items.Clear()
        SetMember(f, "vDateOption", CByte(0))
    End Sub

    ''' <summary>"group:name.ext" of each result row, sorted.</summary>
    Private Function Groups(ByVal db As DataTable) As String()
        Return db.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Grp") & ":" & r("Name") & r("Ext"))).OrderBy(Function(n) n).ToArray
    End Function

    Private Sub Put(ByVal folder As String, ByVal name As String, ByVal text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, name)))
        File.WriteAllText(Path.Combine(folder, name), text)
    End Sub

    <Fact>
    Public Sub ByteByByteGroupsFilesWithTheSameBytes()
        Dim d = NewFolder()
        Put(d, "a.txt", "same content")
        Put(d, "b.txt", "same content")
        Put(d, "c.txt", "same contenT")
        Put(d, "d.txt", "other")
        Dim f = StartMain()
        Try
            f.opt_ByteByByte.Checked = True : f.chk_bFileName.Checked = False : f.chk_bFileExt.Checked = False : f.chk_bDateTime.Checked = False
            Dim db = Scan(f, d, "InternalSize")
            Assert.Equal(2, db.Rows.Count)
            Assert.Equal({"a", "b"}, db.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).OrderBy(Function(n) n).ToArray)
            Assert.Equal(2, f.ResultList.Rows.Count)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>
    ''' The CRC-32 of "123456789" is CBF43926. With zip archives ticked the archive is read, but
    ''' GetZipDetails writes a column named by a hidden string that FilesDb lacks: the error log
    ''' gets one line and no entry of the archive takes part.
    ''' </summary>
    <Fact>
    Public Sub Crc32GroupsFilesWithTheSameChecksum()
        Dim d = NewFolder()
        Put(d, "a.txt", "123456789") : Put(d, "b.dat", "123456789") : Put(d, "c.txt", "12345678")
        Using z As New ZipOutputStream(File.Create(Path.Combine(d, "z.zip")))
            z.PutNextEntry(New ZipEntry("in.txt"))
            z.Write(Text.Encoding.ASCII.GetBytes("123456789"), 0, 9)
        End Using
        Dim f = StartMain()
        Try
            f.opt_CRC32.Checked = True : f.chk_cZipArchives.Checked = True
            f.chk_cFileName.Checked = False : f.chk_cFileExt.Checked = False : f.chk_cDateTime.Checked = False
            Dim db = Scan(f, d, "Name")
            Assert.Equal({"1:a.txt", "1:b.dat"}, Groups(db))
            Assert.All(db.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("CBF43926", r("CRC")))
            Dim log = Duplicate_Finder_2009.My.MyProject.Forms.ErrorLog.err_lst.Rows
            Assert.Equal(1, log.Count)
            Assert.Contains("16308", CStr(log(0).Cells(3).Value))
        Finally
            CloseMain()
        End Try
    End Sub

    Private Sub Tagged(ByVal folder As String, ByVal name As String, ByVal title As String, ByVal artist As String)
        Dim file As String = Path.Combine(folder, name)
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "silent" & Path.GetExtension(name)), file)
        Using t = TagLib.File.Create(file)
            t.Tag.Title = title : t.Tag.Performers = {artist} : t.Tag.Album = "Revolver"
            t.Save()
        End Using
    End Sub

    ''' <summary>
    ''' The music mask is hidden, so the test scans with "*.*". Title and artist must both reach
    ''' 90%; the WMA file's tags come through the ASF header reader. a is compared with every later
    ''' row, so f joins it past d and e, which fail.
    ''' </summary>
    <Fact>
    Public Sub MusicGroupsSimilarTags()
        Dim d = NewFolder()
        Tagged(d, "a.mp3", "Yellow Submarine", "Beatles")
        Tagged(d, "b.wma", "Yellow Submarine", "Beatles")
        Tagged(d, "c.mp3", "Yellow Submarin", "Beatles")
        Tagged(d, "d.mp3", "Help", "Beatles")
        Tagged(d, "e.mp3", "Yellow Submarine", "Rolling Stones")
        Tagged(d, "f.mp3", "Yellow Submarine", "Beatles")
        Dim f = StartMain()
        Try
            f.opt_MusicDuplicates.Checked = True
            f.chk_mTitle.Checked = True : f.txt_mTitle.Value = 90
            f.chk_mArtist.Checked = True : f.txt_mArtist.Value = 90 : f.chk_mAlbum.Checked = False
            Dim db = Scan(f, d, "Name")
            Assert.Equal({"1:a.mp3", "1:b.wma", "1:c.mp3", "1:f.mp3"}, Groups(db))
            Assert.Equal({"100", "100", "97", "mTitle"}, db.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Similarity"))).OrderBy(Function(s) s).ToArray)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>
    ''' Names alike by 80% or more with the same extension form a group; ticking the size narrows
    ''' it. The groups take the two group colours in turn (BackgroundWorker3).
    ''' </summary>
    <Fact>
    Public Sub SameFileNameGroupsSimilarNames()
        Dim d = NewFolder()
        Put(d, "report.txt", "1") : Put(d, "x\report.txt", "22") : Put(d, "x\Report1.txt", "1")
        Put(d, "report.doc", "1") : Put(d, "zeta.txt", "1") : Put(d, "x\zeta.txt", "1") : Put(d, "alpha.txt", "1")
        Dim f = StartMain()
        Try
            f.opt_SameFileName.Checked = True
            f.chk_sFileName.Checked = True : f.txt_sFileName.Value = 80 : f.chk_sFileExt.Checked = True
            f.chk_sFileSize.Checked = False : f.chk_sDateTime.Checked = False
            f.m_grp_color1.BackColor = Drawing.Color.Red : f.m_grp_color2.BackColor = Drawing.Color.Blue
            Dim db = Scan(f, d, "Name, Ext")
            Assert.Equal({"1:report.txt", "1:report.txt", "1:Report1.txt", "2:zeta.txt", "2:zeta.txt"}, Groups(db))
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal({Drawing.Color.Red, Drawing.Color.Red, Drawing.Color.Red, Drawing.Color.Blue, Drawing.Color.Blue}, f.ResultList.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.BackColor).ToArray)
            f.chk_sFileSize.Checked = True
            Assert.Equal({"1:report.txt", "1:Report1.txt", "2:zeta.txt", "2:zeta.txt"}, Groups(Scan(f, d, "Name, Ext")))
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>
    ''' Validate_All keeps only the hidden pattern characters and appends two hidden strings, so
    ''' MatchPattern (which compares with "" where they stood) cuts nothing: the names must be equal.
    ''' </summary>
    <Fact>
    Public Sub PatternGroupsNamesThatMatch()
        Dim d = NewFolder()
        Put(d, "song.mp3", "1") : Put(d, "song.txt", "22") : Put(d, "Song.doc", "1") : Put(d, "song2.txt", "1")
        Dim f = StartMain()
        Try
            f.opt_PatternDuplicates.Checked = True
            f.chk_pFileExt.Checked = False : f.chk_pFileSize.Checked = False : f.chk_pDateTime.Checked = False
            f.txt_pPatern.Text = "song*"
            CallMember(f, "Validate_All")
            Assert.Equal("1626016272", f.txt_pPatern.Text)
            Assert.Equal({"1:song.mp3", "1:song.txt"}, Groups(Scan(f, d, "Name")))
        Finally
            CloseMain()
        End Try
    End Sub

    Private Function Found(ByVal f As DupesFrm, ByVal folder As String, ByVal mask As String) As String()
        CallMember(f, "ResetCounters")
        CallMember(f, "ScanPath", folder, mask)
        Return CType(Member(f, "FilesDb"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name") & r("Ext"))).OrderBy(Function(n) n).ToArray
    End Function

    ''' <summary>
    ''' The filters of ScanPath: mask, subfolders, excluded folders, hidden files (a dot name is
    ''' hidden under Mono; the system attribute can't be set here), size in KB after Validate_All,
    ''' and the modified date range. A folder that can't be read goes to the error log.
    ''' </summary>
    <Fact>
    Public Sub FiltersLeaveFilesOut()
        Dim d = NewFolder()
        Put(d, "a.txt", "1") : Put(d, ".h.txt", "1") : Put(d, "b.dat", New String("x"c, 1500))
        Put(d, "sub\c.txt", New String("x"c, 3000)) : Put(d, "skip\e.txt", "1")
        File.SetLastWriteTime(Path.Combine(d, "a.txt"), New Date(2001, 1, 1))
        Dim f = StartMain()
        Try
            NoFilters(f)
            Assert.Equal({".h.txt", "a.txt", "b.dat", "c.txt", "e.txt"}, Found(f, d, "*.*"))
            Assert.Equal({".h.txt", "a.txt", "c.txt", "e.txt"}, Found(f, d, "*.txt"))
            f.lst_Exclusions.Items.Add(Path.Combine(d, "skip")) : f.chk_HiddenFiles.Checked = True
            Assert.Equal({"a.txt", "b.dat", "c.txt"}, Found(f, d, "*.*"))
            f.chk_SubFolders.Checked = False
            Assert.Equal({"a.txt", "b.dat"}, Found(f, d, "*.*"))
            f.chk_SubFolders.Checked = True
            f.txt_FileSize1.Text = "x" : f.txt_FileSize2.Text = "2"
            CallMember(f, "Validate_All")
            Assert.Equal({"a.txt", "b.dat"}, Found(f, d, "*.*"))
            f.txt_FileSize1.Text = "1" : f.txt_FileSize2.Text = "0.5"
            CallMember(f, "Validate_All")
            Assert.Equal({"b.dat", "c.txt"}, Found(f, d, "*.*"))
            f.txt_FileSize1.Text = ""
            f.cmb_DateOptions.SelectedIndex = 1 : f.cmb_DateFrom.Value = New Date(2000, 1, 1) : f.cmb_DateTo.Value = New Date(2002, 1, 1)
            SetMember(f, "vDateOption", CByte(f.cmb_DateOptions.SelectedIndex))
            f.cmb_DateTo.Checked = True
            Assert.Equal({"a.txt"}, Found(f, d, "*.*"))
            f.cmb_DateTo.Checked = False
            Assert.Equal({"a.txt", "b.dat", "c.txt"}, Found(f, d, "*.*"))
            Assert.Empty(Found(f, d & "\none", "*.*"))
            Assert.Equal(1, Duplicate_Finder_2009.My.MyProject.Forms.ErrorLog.err_lst.Rows.Count)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>
    ''' The status strip during both phases; Cancel (button, toolbar and menu in turn) stops the
    ''' scan and the grouping, and Escape asks first. With no group the "no duplicates" message
    ''' (a hidden string) shows.
    ''' </summary>
    <Fact>
    Public Sub ProgressAndCancel()
        Dim d = NewFolder()
        Put(d, "a.txt", "same") : Put(d, "b.txt", "same")
        Dim f = StartMain()
        Try
            f.opt_ByteByByte.Checked = True : f.chk_bFileName.Checked = False : f.chk_bFileExt.Checked = False : f.chk_bDateTime.Checked = False
            NoFilters(f)
            SetMember(f, "vCountFolders", True)
            Found(f, d, "*.*")
            Click(f, "Timer1_Tick")
            Assert.Equal({d, "Scanning 2 Files in 1"}, {f.lblProgress.Text, f.lblStatus.Text})
            SetMember(f, "vCurrentNo", 1)
            Click(f, "Timer2_Tick")
            Assert.Equal("Analysing 1/2 (50%) Files in ", f.lblProgress.Text)
            CallMember(f, "LockCtls", False)
            Answering(Sub() CallMember(f, "MainFrm_KeyDown", f, New KeyEventArgs(Keys.Escape)), DialogResult.No)
            Assert.False(Member(f, "DoCancel"))
            Answering(Sub() CallMember(f, "MainFrm_KeyDown", f, New KeyEventArgs(Keys.Escape)), DialogResult.Yes)
            Assert.True(Member(f, "DoCancel"))
            Assert.True(f.m_scan.Enabled)
            SetMember(f, "DoCancel", False)
            CallMember(f, "LockCtls", False)
            Assert.Contains("Stop Scan?", Answering(Sub() Click(f, "btn_Cancel_Click"))(0))
            Assert.True(Member(f, "DoCancel"))
            Dim rows = CType(Member(f, "FilesDb"), DataTable).Select()
            CallMember(f, "ScanPath", d, "*.*")
            Assert.Equal(2, CType(Member(f, "FilesDb"), DataTable).Rows.Count)
            Dim seen = Answering(Sub()
                                     f.BackgroundWorker2.RunWorkerAsync(rows)
                                     WaitFor(Function() Not f.BackgroundWorker2.IsBusy AndAlso f.ResultList.DataSource IsNot Nothing)
                                 End Sub)
            Assert.Equal(0, f.DupesDb.Rows.Count)
            Assert.Equal("18540", f.lblProgress.Text)
            Assert.Contains("18826", seen(0))
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>
    ''' Start_Scanning from the Search button (toolbar, menu): with no folder it says so and opens
    ''' the folder dialog; with one, BackgroundWorker1 scans it with the mask, and its completed
    ''' handler stops at FilesDb.Select("", DecryptString(18212)), a hidden sort expression: the
    ''' grouping never starts and the window stays in the scanning state.
    ''' </summary>
    <Fact>
    Public Sub ScanFromTheUIStopsAtTheHiddenSort()
        Dim d = NewFolder()
        Put(d, "a.txt", "same") : Put(d, "b.txt", "same") : Put(d, "c.dat", "same") : Put(d, "s\x.dat", "")
        Dim d2 = NewFolder()
        Put(d2, "s\y.dat", "")
        Dim f = StartMain()
        Try
            Dim folders = CType(Member(f, "lst_Folders"), KryptonListBox)
            folders.Items.Clear()
            Dim seen = Answering(Sub() Click(f, "btn_Search_Click"), DialogResult.Cancel)
            Assert.Contains("17934", seen(0))
            Assert.Equal(2, seen.Count)
            folders.Items.Add(d) : folders.Items.Add(d2)
            NoFilters(f)
            f.cmb_Mask.Text = "*.txt" : f.cmb_DateOptions.SelectedIndex = 0 : f.opt_ByteByByte.Checked = True
            Click(f, "btn_Search_Click")
            WaitFor(Function() Not f.BackgroundWorker1.IsBusy AndAlso CType(Member(f, "Timer2"), Timer).Enabled)
            Assert.Equal({2, 4}, {CInt(Member(f, "vTotalFiles")), CInt(Member(f, "vTotalFolders"))}) ' each search folder and its subfolder
            Assert.True(f.m_cancel.Enabled)
            Assert.False(f.BackgroundWorker2.IsBusy)
            Dim ex = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() CallMember(f, "BackgroundWorker1_RunWorkerCompleted", Nothing, Nothing))
            Assert.Contains("18212", ex.InnerException.Message)
        Finally
            CloseMain()
        End Try
    End Sub
End Class
