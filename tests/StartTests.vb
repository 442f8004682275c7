Imports Duplicate_Finder_2009
Imports ComponentFactory.Krypton.Toolkit
Imports System.Drawing

''' <summary>The program's start: the main window, its settings, search folders, filters, engines and the View menu.</summary>
Public Class StartTests
    ''' <summary>
    ''' Every test reads and resets this one shared settings object, so each test restores the
    ''' defaults at its start and end.
    ''' </summary>
    Private ReadOnly S As Duplicate_Finder_2009.My.MySettings = Duplicate_Finder_2009.My.MySettings.Default

    ''' <summary>Back to the default settings; Mono's Reset skips settings not yet read, so one is read first.</summary>
    Private Sub Defaults()
        ' The value read is never used; reading it only loads the settings.
        Dim read As String = S.SearchLocation
        S.Reset()
    End Sub

    Private Shared Function Items(ByVal f As DupesFrm, ByVal list As String) As String()
        ' The lists hold folder paths as plain strings.
        Return CType(Member(f, list), ListBox).Items.Cast(Of String).ToArray
    End Function

    ''' <summary>Collects the files of the listed folders as a scan does (BackgroundWorker1_DoWork), gives their names.</summary>
    Private Shared Function Scanned(ByVal f As DupesFrm) As String()
        ' Calling this collector twice in a row gives fewer names the second time, so each call
        ' starts again from an empty FilesDb.
        CallMember(f, "ResetCounters")
        ' Validate_All turns the size boxes into the limits the filter uses.
        CallMember(f, "Validate_All")
        ' Start_Scanning's own values; the part of the mask text it cuts by hidden strings is not applied.
        SetMember(f, "vDateOption", CByte(f.cmb_DateOptions.SelectedIndex))
        ' The mask text is copied as typed.
        SetMember(f, "vFileMask", f.cmb_Mask.Text)
        ' DoWork runs on the test thread with no worker and no arguments, so the collection has
        ' finished when this call returns.
        CallMember(f, "BackgroundWorker1_DoWork", Nothing, Nothing)
        ' The Name column has no extension, so ".h.txt" gives ".h".
        Return CType(Member(f, "FilesDb"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).OrderBy(Function(n) n).ToArray
    End Function

    Private Shared Function AddFolder(ByVal f As DupesFrm, ByVal handler As String, ByVal folder As String, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        ' The path is set before the dialog opens, and the dialog returns it when Answering
        ' presses the given button.
        f.FD.SelectedPath = folder
        ' The returned list holds one entry for each dialog or message box that Answering
        ' answered.
        Return Answering(Sub() Click(f, handler), answer)
    End Function

    <Fact>
    Public Sub ClosingSavesTheSettingsAndTheNextStartShowsThem()
        Dim d = NewFolder(), x = NewFolder(), f As DupesFrm
        Try
            ' Starting from defaults means every restored value below can only have come from this
            ' test.
            Defaults()
            f = StartMain()
            Try
                Assert.Equal(Licensing.ModuleLoader.DecryptString(14644), f.Text) ' the evaluation branch: its title, Buy Now hidden
                Assert.True(Not f.m_BuyNow.Available AndAlso f.opt_MusicDuplicates.Enabled)
                CType(Member(f, "lst_Folders"), ListBox).Items.Add(d)
                f.lst_Exclusions.Items.Add(x)
                f.chk_SubFolders.Checked = False : f.chk_HiddenFiles.Checked = True : f.chk_SystemFiles.Checked = True
                ' Index 2 comes back after the restart as the text "Created Between".
                f.cmb_Mask.Text = "*.txt" : f.cmb_DateOptions.SelectedIndex = 2
                ' VB date literals are month first, so #3/4/2021# is the fourth of March.
                f.cmb_DateFrom.Value = #3/4/2021# : f.cmb_DateTo.Value = #5/6/2022# : f.cmb_DateTo.Checked = True
                f.txt_FileSize1.Text = "3" : f.txt_FileSize2.Text = "9"
                f.opt_PatternDuplicates.Checked = True : f.txt_pPatern.Text = "ab*" : f.chk_pFileSize.Checked = True
                f.chk_mArtist.Checked = True : f.txt_mArtist.Value = 55 : f.chk_cZipArchives.Checked = True
                ' Each click toggles once: filters collapse, search options collapse and fix
                ' Split1, and tp1 turns Split2 horizontal.
                f.btn_FilterPanel.PerformClick() : f.btn_Search_Panel.PerformClick() : f.btn_tp1.PerformClick()
                ' Show in MB is the third size item, which gives FileSizeFormat 3.
                Click(f, "m_ShowInMB_Click") : Click(f, "m_Silver2_Click") : Click(f, "m_AlwaysOnTop_Click")
                f.ColorDialog1.Color = Color.Red
                Answering(Sub() Click(f, "m_grp_color1_Click"))
            Finally
                ' Closing the window saves the settings.
                CloseMain()
            End Try
            S.Reload() ' the next start reads the saved user.config
            f = StartMain()
            Try
                Assert.Equal({d}, Items(f, "lst_Folders"))
                Assert.Equal({x}, Items(f, "lst_Exclusions"))
                Assert.Equal({False, True, True}, {f.chk_SubFolders.Checked, f.chk_HiddenFiles.Checked, f.chk_SystemFiles.Checked})
                Assert.Equal({"*.txt", "Created Between", "3", "9", "ab*"}, {f.cmb_Mask.Text, f.cmb_DateOptions.Text, f.txt_FileSize1.Text, f.txt_FileSize2.Text, f.txt_pPatern.Text})
                ' .Date drops the time of day that the pickers keep.
                Assert.Equal({#3/4/2021#, #5/6/2022#}, {f.cmb_DateFrom.Value.Date, f.cmb_DateTo.Value.Date})
                Assert.True(f.cmb_DateTo.Checked AndAlso f.opt_PatternDuplicates.Checked AndAlso f.chk_pFileSize.Checked AndAlso f.chk_mArtist.Checked AndAlso f.chk_cZipArchives.Checked)
                Assert.Equal(55D, f.txt_mArtist.Value)
                Assert.True(f.grp_Filters.Collapsed AndAlso f.grp_SearchOptions.Collapsed AndAlso Not f.grp_Exclusions.Collapsed)
                Assert.True(f.Split1.IsSplitterFixed)
                Assert.Equal(PaletteButtonSpecStyle.ArrowDown, f.btn_FilterPanel.Type)
                Assert.Equal(PaletteButtonSpecStyle.ArrowRight, f.btn_Search_Panel.Type)
                Assert.True(f.btn_tp1.Checked AndAlso f.Split2.Orientation = Orientation.Horizontal)
                Assert.True(f.m_ShowInMB.Checked AndAlso Not f.m_Automatic.Checked)
                ' The size items number from 1 in the order Automatic, GB, MB, KB, Bytes, so MB is
                ' 3.
                Assert.Equal(3S, Member(f, "FileSizeFormat"))
                Assert.Equal(PaletteModeManager.Office2010Silver, CType(Member(f, "KM"), KryptonManager).GlobalPaletteMode)
                Assert.True(f.TopMost AndAlso f.m_AlwaysOnTop.Checked)
                Assert.Equal(Color.Red.ToArgb, f.m_grp_color1.BackColor.ToArgb)
                ' Colour 2 was never changed, so it keeps its LightCyan default.
                Assert.Equal(Color.LightCyan.ToArgb, f.m_grp_color2.BackColor.ToArgb)
                Assert.NotNull(f.DupesDb) ' Load went through to ResetCounters
            Finally
                CloseMain()
            End Try
        Finally
            ' The outer Finally restores the defaults even if the first start throws.
            Defaults()
        End Try
    End Sub

    <Fact>
    Public Sub SearchFoldersAreAddedOnceRemovedAndDropped()
        Dim d1 = NewFolder(), d2 = NewFolder(), s2 = Path.Combine(d2, "sub")
        Directory.CreateDirectory(s2)
        File.WriteAllText(Path.Combine(d2, "a.txt"), "a")
        File.WriteAllText(Path.Combine(s2, "b.txt"), "b")
        Defaults()
        Dim f = StartMain()
        Try
            ' Only one dialog appears, the folder picker, and it is answered OK.
            Assert.Single(AddFolder(f, "lnk_AddPath_LinkClicked", d1)) ' the folder dialog, answered OK
            ' Adding the same folder a second time leaves one entry.
            AddFolder(f, "lnk_AddPath_LinkClicked", d1)
            ' A cancelled dialog adds nothing.
            AddFolder(f, "lnk_AddPath_LinkClicked", d2, DialogResult.Cancel)
            Assert.Equal({d1}, Items(f, "lst_Folders"))
            ' The drop holds two folders, one of them already listed, and a file. It allows every
            ' effect but starts at None.
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {d1, d2, Path.Combine(d2, "a.txt")}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            Dim text As New DragEventArgs(New DataObject(DataFormats.Text, d2), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy)
            CallMember(f, "MainFrm_DragEnter", f, drop)
            CallMember(f, "MainFrm_DragEnter", f, text)
            ' Only a file drop is accepted, with Copy; dropped text stays at None.
            Assert.Equal({DragDropEffects.Copy, DragDropEffects.None}, {drop.Effect, text.Effect})
            CallMember(f, "MainFrm_DragDrop1", f, drop)
            ' The dropped file is not added, and d1 is not listed twice.
            Assert.Equal({d1, d2}, Items(f, "lst_Folders"))
            CType(Member(f, "lst_Folders"), ListBox).SelectedItem = d1
            Click(f, "lnk_Remove_LinkClicked")
            Assert.Equal({d2}, Items(f, "lst_Folders"))
            ' With subfolders ticked, b.txt in sub is collected as well.
            Assert.Equal({"a", "b"}, Scanned(f))
            f.chk_SubFolders.Checked = False
            Assert.Equal({"a"}, Scanned(f))
        Finally
            CloseMain() : Defaults()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusionsAndFiltersLimitTheFilesScanned()
        Dim d = NewFolder(), ex = Path.Combine(d, "ex"), other = NewFolder() ' as the folder dialog gives it
        Directory.CreateDirectory(Path.Combine(d, "ex"))
        For Each n In {"a.txt", "b.txt", "c.log", ".h.txt", "ex/e.txt", "old.txt"}
            ' New Byte(n) {} has n+1 elements, so a.txt is 1001 bytes and every other file 5001.
            File.WriteAllBytes(Path.Combine(d, n), New Byte(If(n = "a.txt", 1000, 5000)) {})
        Next
        File.SetLastWriteTime(Path.Combine(d, "old.txt"), #6/1/2001#)
        Defaults()
        Dim f = StartMain()
        Try
            CType(Member(f, "lst_Folders"), ListBox).Items.Add(d)
            ' Two exclusions are added and then the unrelated one is removed, leaving only ex.
            AddFolder(f, "lnk_eAddPath_LinkClicked", ex)
            AddFolder(f, "lnk_eAddPath_LinkClicked", other)
            f.lst_Exclusions.SelectedItem = other
            Click(f, "lnk_eRemove_LinkClicked")
            Assert.Equal({ex}, Items(f, "lst_Exclusions"))
            ' e.txt is left out by the exclusion, while .h.txt is still collected because the
            ' hidden box is unticked.
            Assert.Equal({".h", "a", "b", "c", "old"}, Scanned(f))
            ' The range is 2 to 10 KB. At 5001 bytes (about 4.9 KB) b and old pass, and a at 1001
            ' bytes (about 0.98 KB) fails. c.log fails the mask and .h.txt the hidden tick.
            f.chk_HiddenFiles.Checked = True : f.cmb_Mask.Text = "*.txt" : f.txt_FileSize1.Text = "2" : f.txt_FileSize2.Text = "10"
            Assert.Equal({"b", "old"}, Scanned(f))
            Assert.False(f.cmb_DateFrom.Visible)
            ' Index 1 shows both pickers and both labels.
            f.cmb_DateOptions.SelectedIndex = 1
            Assert.True(f.cmb_DateFrom.Visible AndAlso f.cmb_DateTo.Visible AndAlso f.lbl_From.Visible AndAlso f.lbl_To.Visible)
            f.cmb_DateFrom.Value = #1/1/2001# : f.cmb_DateTo.Value = #1/1/2002# : f.cmb_DateTo.Checked = True
            ' Only old.txt, written in June 2001, falls inside 2001 to 2002.
            Assert.Equal({"old"}, Scanned(f))
            f.cmb_DateTo.Checked = False ' no upper bound
            Assert.Equal({"b", "old"}, Scanned(f))
            ' Index 0 hides the date range again.
            f.cmb_DateOptions.SelectedIndex = 0
            Assert.False(f.cmb_DateTo.Visible OrElse f.lbl_To.Visible)
        Finally
            CloseMain() : Defaults()
        End Try
    End Sub

    <Fact>
    Public Sub EachEngineShowsItsOwnOptionsAndEachNameBoxFollowsItsCheckBox()
        Defaults()
        Dim f = StartMain()
        Try
            Dim opts = {f.opt_ByteByByte, f.opt_CRC32, f.opt_MusicDuplicates, f.opt_SameFileName, f.opt_PatternDuplicates}
            ' own(i) is an option that only engine i shows.
            Dim own As Control() = {f.chk_bFileExt, f.chk_cZipArchives, f.txt_mAlbum, f.txt_sFileName, f.txt_pPatern}
            For i = 0 To 4
                opts(i).Checked = True
                For j = 0 To 4
                    ' Exactly one engine's own option is visible, the one just chosen.
                    Assert.Equal(i = j, own(j).Visible)
                Next
            Next
            Dim boxes = {f.txt_bFileName, f.txt_cFileName, f.txt_mTitle, f.txt_mArtist, f.txt_mAlbum, f.txt_sFileName}
            Dim checks = {f.chk_bFileName, f.chk_cFileName, f.chk_mTitle, f.chk_mArtist, f.chk_mAlbum, f.chk_sFileName}
            For i = 0 To 5
                Assert.Equal(checks(i).Checked, boxes(i).Enabled) ' as the start left them
                ' Flipping each box flips the enabled state of its value box.
                checks(i).Checked = Not checks(i).Checked
                Assert.Equal(checks(i).Checked, boxes(i).Enabled)
            Next
        Finally
            CloseMain() : Defaults()
        End Try
    End Sub

    <Fact>
    Public Sub ViewMenuSetsSkinTopSizeFormatColoursPanelsAndExits()
        Defaults()
        Dim f = StartMain()
        Try
            Dim km = CType(Member(f, "KM"), KryptonManager)
            Dim skins = {"m_Black1", "m_Black2", "m_Blue1", "m_Blue2", "m_Silver1", "m_Silver2", "m_Sparkle"}
            ' modes(i) is the palette that skins(i) must set.
            Dim modes = {PaletteModeManager.Office2007Black, PaletteModeManager.Office2010Black, PaletteModeManager.Office2007Blue, PaletteModeManager.Office2010Blue,
                         PaletteModeManager.Office2007Silver, PaletteModeManager.Office2010Silver, PaletteModeManager.SparkleBlue}
            For i = 0 To 6
                Click(f, skins(i) & "_Click")
                Assert.Equal(modes(i), km.GlobalPaletteMode)
            Next
            Click(f, "m_AlwaysOnTop_Click")
            ' The handler writes the setting at once, not only when the window closes.
            Assert.True(f.TopMost AndAlso f.m_AlwaysOnTop.Checked AndAlso S.AlwaysOnTop, "on top")
            Click(f, "m_AlwaysOnTop_Click")
            Assert.False(f.TopMost OrElse f.m_AlwaysOnTop.Checked OrElse S.AlwaysOnTop)
            Dim sizes = {f.m_Automatic, f.m_ShowInGB, f.m_ShowInMB, f.m_ShowInKB, f.m_ShowInBytes}
            ' 1536 bytes: Automatic and KB both give 1536/1024 = 1.50 KB; GB gives about 0.0000014
            ' and MB about 0.0015, both shown as 0.00; Bytes shows the whole number.
            Dim shown = {"1.50 KB", "0.00 GB", "0.00 MB", "1.50 KB", "1536 Bytes"}
            For i = 0 To 4
                sizes(i).PerformClick()
                Assert.Equal(CShort(i + 1), Member(f, "FileSizeFormat"))
                Assert.Equal(shown(i), CallMember(f, "ConvertFS", 1536.0))
                ' Only the item just clicked stays checked.
                Assert.Equal(Enumerable.Range(0, 5).Select(Function(j) j = i), sizes.Select(Function(m) m.Checked))
            Next
            f.ColorDialog1.Color = Color.Red
            Answering(Sub() Click(f, "m_grp_color1_Click"))
            f.ColorDialog1.Color = Color.Blue
            Answering(Sub() Click(f, "m_grp_color2_Click"))
            Assert.Equal({Color.Red.ToArgb, Color.Blue.ToArgb}, {f.m_grp_color1.BackColor.ToArgb, f.m_grp_color2.BackColor.ToArgb})
            ' The pixel at (8, 8) of each menu image is painted with the chosen colour.
            Assert.Equal({Color.Red.ToArgb, Color.Blue.ToArgb}, {CType(f.m_grp_color1.Image, Bitmap).GetPixel(8, 8).ToArgb, CType(f.m_grp_color2.Image, Bitmap).GetPixel(8, 8).ToArgb})
            f.ColorDialog1.Color = Color.Green
            Dim seen = Answering(Sub() Click(f, "m_grp_color1_Click"), DialogResult.Cancel)
            Assert.Equal(Color.Red.ToArgb, f.m_grp_color1.BackColor.ToArgb) ' a cancelled dialog changes nothing
            Assert.Contains(seen, Function(t) t.StartsWith("Group colour|")) ' the note that no colour was chosen
            For Each p In {f.btn_ExclusionPanel, f.btn_FilterPanel, f.btn_SearchEngine}
                p.PerformClick()
            Next
            Assert.True(f.grp_Exclusions.Collapsed AndAlso f.grp_Filters.Collapsed AndAlso CType(Member(f, "grp_SearchEngine"), KryptonHeaderGroup).Collapsed, "groups")
            ' The distance is kept to prove that reopening the panel restores it exactly.
            Dim w = f.Split1.SplitterDistance
            f.btn_Search_Panel.PerformClick()
            ' Collapsing the options narrows the left pane and fixes Split1.
            Assert.True(f.grp_SearchOptions.Collapsed AndAlso f.Split1.IsSplitterFixed AndAlso f.Split1.SplitterDistance < w, "options")
            f.btn_Search_Panel.PerformClick()
            Assert.False(f.grp_SearchOptions.Collapsed OrElse f.Split1.IsSplitterFixed)
            Assert.Equal(w, f.Split1.SplitterDistance)
            ' The distance is read back because the control may adjust the value it is given.
            f.Split2.SplitterDistance = 300 : Dim h = f.Split2.SplitterDistance
            f.btn_Preview.PerformClick()
            ' Collapsing the preview pushes the splitter further and fixes Split2.
            Assert.True(f.grp_Preview.Collapsed AndAlso f.Split2.IsSplitterFixed AndAlso f.Split2.SplitterDistance > h, "preview")
            f.btn_Preview.PerformClick()
            Assert.False(f.grp_Preview.Collapsed OrElse f.Split2.IsSplitterFixed)
            Assert.Equal(h, f.Split2.SplitterDistance)
            Click(f, "m_close_Click")
            ' Closing goes through the form's own close path, so the test waits until it is
            ' disposed.
            WaitFor(Function() f.IsDisposed)
            S.Reload()
            ' The last size item clicked was Bytes, which is 5.
            Assert.Equal(5, S.FileSizeFormat) ' closing saved
        Finally
            CloseMain() : Defaults()
        End Try
    End Sub
End Class
