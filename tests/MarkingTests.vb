Imports Duplicate_Finder_2009

Public Class MarkingTests
    ''' <summary>
    ''' Makes one file per spec {group, size, day[, subfolder]}, reads it with the program's
    ''' ScanPath and hands it to AddToList in that order, then binds the grid as a scan does.
    ''' </summary>
    Private Function Fill(ByVal f As DupesFrm, ParamArray specs()() As Object) As String
        Dim d = NewFolder()
        CallMember(f, "ResetCounters")
        For i = 0 To specs.Length - 1
            Dim s = specs(i), dir = Path.Combine(d, If(s.Length > 3, CStr(s(3)), ""))
            Directory.CreateDirectory(dir)
            File.WriteAllText(Path.Combine(dir, "f" & i & ".txt"), New String("x"c, CInt(s(1))))
            File.SetLastWriteTime(Path.Combine(dir, "f" & i & ".txt"), New Date(2020, 1, 1).AddDays(CInt(s(2))))
            CallMember(f, "ScanPath", dir, "f" & i & ".txt")
            Dim fd = CType(Member(f, "FilesDb"), DataTable)
            CallMember(f, "AddToList", fd.Rows(fd.Rows.Count - 1), "100", CInt(s(0)), "")
        Next
        f.ResultList.DataSource = f.DupesDb
        Return d
    End Function

    Private Function Marks(ByVal f As DupesFrm) As String
        Return String.Join("", f.DupesDb.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Marked"))))
    End Function

    Private Sub SelectRows(ByVal f As DupesFrm, ParamArray rows() As Integer)
        f.ResultList.ClearSelection()
        For Each r In rows
            f.ResultList.Rows(r).Selected = True
        Next
    End Sub

    ''' <summary>A left click on the File Name header, as the grid takes it from the mouse.</summary>
    Private Sub HeaderClick(ByVal f As DupesFrm)
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ResultList, {New DataGridViewCellMouseEventArgs(2, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
    End Sub

    <Fact>
    Public Sub MarkMenusMarkRowsAndTheStatusShowsCountAndSize()
        Dim f = StartMain()
        Try
            Fill(f, {1, 10, 0}, {1, 20, 1, "sub"}, {2, 30, 2, "sub"}, {2, 40, 3, "sub2"})
            f.mnu_MarkAll.PerformClick()
            Assert.Equal("0101", Marks(f))
            Assert.Equal("Marked: 2 Duplicates Total: 60 Bytes", f.lblProgress.Text)
            f.mnu_None.PerformClick()
            Assert.Equal("0000", Marks(f))
            Assert.Equal("Marked: 0 Duplicates Total: 0 Bytes", f.lblProgress.Text)
            f.mnu_Invert.PerformClick()
            Assert.Equal("1111", Marks(f))
            Assert.Equal("Marked: 4 Duplicates Total: 100 Bytes", f.lblProgress.Text)
            f.mnu_None.PerformClick()
            ' Grid sorted by name descending (f3..f0): grid row 1 is DupesDb row 2.
            HeaderClick(f)
            SelectRows(f, 1)
            f.mnu_MarkFolder.PerformClick()
            Assert.Equal("0110", Marks(f))
            f.mnu_None.PerformClick()
            SelectRows(f, 3)
            f.mnu_MarkSubFolders.PerformClick()
            Assert.Equal("1111", Marks(f))
            ' Check column click and Space toggle the rows' own DupesDb records.
            CallMember(f, "ResultList_CellMouseUp", f.ResultList, New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            Assert.Equal("1110", Marks(f))
            Assert.Equal("Marked: 3 Duplicates Total: 60 Bytes", f.lblProgress.Text)
            SelectRows(f, 0, 2)
            CallMember(f, "ResultList_KeyUp", f.ResultList, New KeyEventArgs(Keys.Space))
            Assert.Equal("1011", Marks(f))
            Assert.Equal("Marked: 3 Duplicates Total: 80 Bytes", f.lblProgress.Text)
            ' Mark/Unmark Selected name their column by hidden strings 11200/11250; a table column
            ' under that name lets the path behind them run.
            f.DupesDb.Columns.Add("11200", GetType(Integer))
            f.DupesDb.Columns.Add("11250", GetType(Integer))
            SelectRows(f, 0, 1)
            f.mnu_MarkSelected.PerformClick()
            f.mnu_UnMarkSelected.PerformClick()
            Assert.Equal({"", "", "1", "1"}, f.DupesDb.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("11200") & "")).ToArray)
            Assert.Equal({"", "", "0", "0"}, f.DupesDb.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("11250") & "")).ToArray)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub MarkingRulesSkipOtherColumnsButtonsAndKeys()
        Dim f = StartMain()
        Try
            Fill(f, {1, 10, 0}, {1, 20, 1})
            CallMember(f, "ResultList_CellMouseUp", f.ResultList, New DataGridViewCellMouseEventArgs(2, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            CallMember(f, "ResultList_CellMouseUp", f.ResultList, New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
            CallMember(f, "ResultList_CellMouseUp", f.ResultList, New DataGridViewCellMouseEventArgs(0, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            SelectRows(f, 0)
            CallMember(f, "ResultList_KeyUp", f.ResultList, New KeyEventArgs(Keys.Enter))
            Assert.Equal("00", Marks(f))
            ' Mark Folder takes the selected row's folder only, Mark Subfolders also the folders below
            ' but not the sibling "ab".
            Fill(f, {1, 10, 0, "a"}, {1, 20, 1, Path.Combine("a", "b")}, {2, 30, 2, "ab"})
            SelectRows(f, 0)
            f.mnu_MarkFolder.PerformClick()
            Assert.Equal("100", Marks(f))
            f.mnu_MarkSubFolders.PerformClick()
            Assert.Equal("110", Marks(f))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedMarkingKeepsOneFilePerGroup()
        Dim f = StartMain()
        Try
            Fill(f, {1, 10, 2}, {1, 30, 0}, {1, 20, 1}, {2, 5, 5}, {2, 50, 4})
            f.KryptonContextMenuItem2.PerformClick()   ' newer: the oldest stays
            Assert.Equal("10110", Marks(f))
            Assert.Equal("Marked: 3 Duplicates Total: 35 Bytes", f.lblProgress.Text)
            f.KryptonContextMenuItem5.PerformClick()   ' bigger: the smallest stays
            Assert.Equal("01101", Marks(f))
            Assert.Equal("Marked: 3 Duplicates Total: 100 Bytes", f.lblProgress.Text)
            f.KryptonContextMenuItem6.PerformClick()   ' smaller: the biggest stays
            Assert.Equal("10110", Marks(f))
            Assert.Equal("Marked: 3 Duplicates Total: 35 Bytes", f.lblProgress.Text)
            ' Older names its columns by hidden strings: it stops at the first row's Item("11480").
            Dim ex = Assert.Throws(Of ArgumentException)(Sub() f.KryptonContextMenuItem3.PerformClick())
            Assert.Contains("11480", ex.Message)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub ResultsViewSortsColoursGroupsAndFormatsSizes()
        Dim d = NewFolder()
        For Each n In {"a", "b", "c", "d"}
            File.WriteAllText(Path.Combine(d, n & ".txt"), New String(If(n < "c", "x"c, "y"c), If(n < "c", 2048, 3000)))
        Next
        Dim f = StartMain()
        Try
            f.m_thumbnail.Checked = True
            f.m_grp_color1.BackColor = Drawing.Color.Red
            f.m_grp_color2.BackColor = Drawing.Color.Blue
            f.opt_ByteByByte.Checked = True
            ' A scan as ScanTests drives it (the program's sort expression is hidden).
            RunScan(f, d, "InternalSize")
            Dim rows = f.ResultList.Rows.Cast(Of DataGridViewRow)
            Assert.All(rows, Sub(r) Assert.Equal(60, r.Height))
            Dim colours = Function() String.Join(",", rows.Select(Function(r) r.Cells(2).Value & r.DefaultCellStyle.BackColor.Name))
            Assert.Equal("aRed,bRed,cBlue,dBlue", String.Join(",", colours().Split(","c).OrderBy(Function(x) x)))
            HeaderClick(f)
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal(SortOrder.Descending, f.ResultList.Columns(2).HeaderCell.SortGlyphDirection)
            Assert.Equal("dBlue,cBlue,bRed,aRed", colours())
            HeaderClick(f)
            Assert.Equal(SortOrder.Ascending, f.ResultList.Columns(2).HeaderCell.SortGlyphDirection)
            Assert.Equal("a", f.ResultList.Rows(0).Cells(2).Value)
            f.m_ShowInKB.PerformClick()
            Assert.Equal(Format(2, "0.00") & " KB", f.ResultList.Rows(0).Cells(5).FormattedValue)
            f.m_ShowInBytes.PerformClick()
            Assert.Equal("2048 Bytes", f.ResultList.Rows(0).Cells(5).FormattedValue)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub PreviewShowsTheEnteredGroupAndFollowsLayoutCollapseAndZoom()
        Dim f = StartMain()
        Try
            Dim d = Fill(f, {5, 10, 0}, {5, 20, 1}, {7, 30, 2}, {9, 40, 3})
            For Each i In {0, 2}
                Using b As New Drawing.Bitmap(40, 30)
                    b.Save(Path.Combine(d, "f" & i & ".txt"), Drawing.Imaging.ImageFormat.Png)
                End Using
                ' Mono's GDI+ reads no "\" path (MONO_IOMAP stops at managed IO): pictures get the native one.
                f.DupesDb.Rows(i)("FullName") = Path.Combine(d, "f" & i & ".txt")
            Next
            ' Previews need Status to hold "Delete Protection Try Again" and Ext values among the
            ' placeholder names; neither is ever given from the UI, so the test sets both.
            SetMember(f, "Status", "Delete Protection Try Again")
            f.DupesDb.Rows(0)("Ext") = "image-type-01"
            f.DupesDb.Rows(1)("Ext") = "media-type-01"
            f.DupesDb.Rows(2)("Ext") = "image-type-05"
            f.DupesDb.Rows(3)("Ext") = "image-type-05"
            f.grp_Preview.Collapsed = False
            SetMember(f, "pWidth", "100")
            SetMember(f, "pHeight", "80")
            Dim flow = CType(Member(f, "Flow_Preview"), FlowLayoutPanel)
            Dim shown = Function() String.Join(",", flow.Controls.Cast(Of Control).Select(Function(c) c.GetType.Name & c.Width & "x" & c.Height))
            f.ResultList.CurrentCell = f.ResultList.Rows(1).Cells(2)
            Assert.Equal("PictureBox100x80,AxWindowsMediaPlayer100x80", shown())
            Assert.Equal(CStr(f.DupesDb.Rows(1)("FullName")), CType(flow.Controls(1), AxWMPLib.AxWindowsMediaPlayer).URL)
            f.ResultList.CurrentCell = f.ResultList.Rows(2).Cells(2)
            Assert.Equal("PictureBox100x80", shown())
            f.btn_ZoomIn.PerformClick()
            Assert.Equal("PictureBox125x105", shown())
            f.btn_ZoomOut.PerformClick()
            f.btn_ZoomOut.PerformClick()
            Assert.Equal("PictureBox75x55", shown())
            f.btn_ZoomOut.PerformClick()
            Assert.Equal("PictureBox50x50", shown())
            ' Collapsed: entering another group clears the previews; restored: they come back.
            Dim arrow = f.btn_Preview.Type
            f.t_preview.PerformClick()
            Assert.True(f.grp_Preview.Collapsed)
            f.ResultList.CurrentCell = f.ResultList.Rows(0).Cells(2)
            Assert.Equal("", shown())
            f.t_preview.PerformClick()
            Assert.False(f.grp_Preview.Collapsed)
            Assert.Equal(arrow, f.btn_Preview.Type)
            f.ResultList.CurrentCell = f.ResultList.Rows(3).Cells(2)
            Assert.Equal("", shown())   ' f3 is no picture: Image.FromFile fails, the preview stays empty
            f.ResultList.CurrentCell = f.ResultList.Rows(2).Cells(2)
            Assert.Equal("PictureBox50x50", shown())
            ' Layout: below (horizontal, header on top) and beside (vertical, header on the left).
            f.btn_tp1.Checked = False
            f.btn_tp1.PerformClick()
            Assert.Equal({"Horizontal", "Top", "False"}, {f.Split2.Orientation.ToString, f.grp_Preview.HeaderPositionPrimary.ToString, f.btn_tp2.Checked.ToString})
            f.btn_tp1.PerformClick()
            Assert.Equal({"Vertical", "Left", "True"}, {f.Split2.Orientation.ToString, f.grp_Preview.HeaderPositionPrimary.ToString, f.btn_tp2.Checked.ToString})
            ' btn_tp2 hides the preview pane beside the results and shows it again.
            f.btn_tp2.PerformClick()
            Assert.Equal({"False", "ArrowRight"}, {f.grp_Preview.Visible.ToString, f.btn_Preview.Type.ToString})
            f.btn_tp2.PerformClick()
            Assert.Equal({"True", "ArrowUp"}, {f.grp_Preview.Visible.ToString, f.btn_Preview.Type.ToString})
        Finally
            CloseMain()
        End Try
        Assert.Equal({50, 50}, {Duplicate_Finder_2009.My.MySettings.Default.PWidth, Duplicate_Finder_2009.My.MySettings.Default.PHeight})
    End Sub
End Class
