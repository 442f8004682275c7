Imports System.Reflection
Imports Duplicate_Finder_2009

Public Class SessionTests
    ''' <summary>Byte-by-byte scan of a folder, rows sorted by size, handed on as BackgroundWorker2 does.</summary>
    Private Sub Scan(ByVal f As DupesFrm, ByVal folder As String)
        ' Choosing the byte-by-byte engine before RunScan makes the grouping compare file
        ' contents. The name, extension and date ticks of that engine keep whatever the freshly
        ' started window gave them.
        f.opt_ByteByByte.Checked = True
        RunScan(f, folder, "InternalSize")
    End Sub

    ''' <summary>Two groups: c, d (group 1) and a, b (group 2), in a folder whose name XML escapes.</summary>
    Private Function Folder() As String
        ' The ampersand puts a character into every path that XML must escape. The XML check later
        ' reads it back through XmlDocument, which unescapes it, so the expected path is written
        ' raw.
        Dim d = Path.Combine(NewFolder(), "R&D")
        Directory.CreateDirectory(d)
        ' "same content" is 12 bytes and "other" is 5. Sorted by InternalSize, c and d come first
        ' and become group 1, while a and b become group 2.
        For Each n In {"a", "b"} : File.WriteAllText(Path.Combine(d, n & ".txt"), "same content") : Next
        For Each n In {"c", "d"} : File.WriteAllText(Path.Combine(d, n & ".txt"), "other") : Next
        Return d
    End Function

    <Fact>
    Public Sub NewSessionClearsResultsCountersAndFolders()
        Dim d = Folder()
        Dim f = StartMain()
        Try
            ' The collection belongs to the form's own list box, so whatever is added here is what
            ' the new-session handler has to clear.
            Dim folders As ListBox.ObjectCollection = Member(f, "lst_Folders").Items
            folders.Add(d)
            Scan(f, d)
            ' Four rows means two groups of two, and all of them reached the grid.
            Assert.Equal(4, f.ResultList.Rows.Count)
            Click(f, "m_newSession_Click")
            Assert.Equal(0, f.DupesDb.Rows.Count)
            ' The grid stays bound to the very same DupesDb table, so the handler empties that
            ' table rather than replacing it.
            Assert.Same(f.DupesDb, f.ResultList.DataSource)
            Assert.Equal(0, f.ResultList.Rows.Count)
            ' CDbl lets counters of different numeric types be compared as one array.
            Assert.Equal({0.0, 0.0, 0.0, 0.0}, {CDbl(Member(f, "vTotalFiles")), CDbl(Member(f, "vGrp")), CDbl(Member(f, "vDupesCnt")), CDbl(Member(f, "vDupesSize"))})
            Assert.Equal(0, folders.Count)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>The dialog's Filter is the hidden string "8712": setting it throws before the dialog opens.</summary>
    <Fact>
    Public Sub SaveSessionStopsAtItsHiddenFilter()
        Dim f = StartMain()
        Try
            ' Click invokes the handler through reflection, so the real exception arrives wrapped
            ' in a TargetInvocationException.
            Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() Click(f, "m_SaveSession_Click"))
            Assert.IsType(Of ArgumentException)(ex.InnerException)
            ' FileDialog.Filter throws ArgumentException when its text is not a valid filter. The
            ' stack trace shows the failure came from that setter.
            Assert.Contains("set_Filter", ex.InnerException.StackTrace)
            ' The menu strip is still enabled, so nothing locked the window before the throw.
            Assert.True(f.MenuStrip1.Enabled)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>The dialog's Filter is the hidden string "8330": it throws before the lists are cleared.</summary>
    <Fact>
    Public Sub OpenSessionStopsAtItsHiddenFilterAndKeepsTheSearch()
        Dim f = StartMain()
        Try
            Dim folders As ListBox.ObjectCollection = Member(f, "lst_Folders").Items
            ' The path need not exist, because only the list's contents are compared.
            folders.Add("C:\kept")
            Dim before = folders.Cast(Of String).ToArray
            Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() Click(f, "m_OpenSession_Click"))
            Assert.IsType(Of ArgumentException)(ex.InnerException)
            Assert.Contains("set_Filter", ex.InnerException.StackTrace)
            Assert.Equal(before, folders.Cast(Of String).ToArray)
        Finally
            CloseMain()
        End Try
    End Sub

    ''' <summary>Whether the export window showed both its buttons in full.</summary>
    Private ButtonsShown As Boolean

    ''' <summary>
    ''' Opens the export window from the given handler with the choices stored as its Load reads
    ''' them, types the path, presses Export and gives back the message boxes' captions.
    ''' </summary>
    Private Function Export(ByVal f As DupesFrm, ByVal handler As String, ByVal scope As String, ByVal format As String, ByVal sep As String, ByVal open As Boolean, ByVal file As String) As List(Of String)
        ' Each setting is stored under the key the export window's Load reads. SaveSetting stores
        ' the Boolean as its text.
        SaveSetting("Duplicate Finder", "File Types", "pastOptions", scope)
        SaveSetting("Duplicate Finder", "File Types", "Format", format)
        SaveSetting("Duplicate Finder", "File Types", "Seperater", sep)
        SaveSetting("Duplicate Finder", "File Types", "Export", open)
        ' Clearing the default instance makes the next reference build a new window, so Load runs
        ' again and reads these settings.
        Duplicate_Finder_2009.My.MyProject.Forms.ExportFrm = Nothing
        Dim seen As New List(Of String)
        ' Click returns only once the export window closes, so a timer on the UI thread has to
        ' drive the window while it is open.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               Dim x = Duplicate_Finder_2009.My.MyProject.Forms.ExportFrm
                               ' Ticks that come before the window is shown simply wait for a
                               ' later tick.
                               If Not x.Visible Then Return
                               ' Stopping the timer first keeps a later tick from re-entering
                               ' while the export's message boxes run their own loops.
                               t.Stop()
                               ' Each button must lie inside its parent and also inside the
                               ' window's client area, with its bounds mapped from screen to
                               ' window coordinates.
                               ButtonsShown = {x.btn_export, x.btn_cancel}.All(Function(b) b.Parent.ClientRectangle.Contains(b.Bounds) AndAlso x.ClientRectangle.Contains(x.RectangleToClient(b.RectangleToScreen(b.ClientRectangle))))
                               x.txt_path.Text = file
                               seen = Answering(Sub() x.btn_export.PerformClick())
                               ' Closing the window ends its loop, which lets the Click below
                               ' return.
                               x.Close()
                           End Sub
        t.Start()
        Click(f, handler)
        ' The lambda captured seen, so the list returned here is the one Answering produced inside
        ' the tick.
        Return seen
    End Function

    <Fact>
    Public Sub ExportWritesEachFormatForAllMarkedOrSelectedRows()
        Dim d = Folder()
        Dim o = Path.Combine(d, "out")
        Dim f = StartMain()
        Try
            ' Before any scan there is nothing to export, and no file is written.
            Assert.Contains("Nothing to export|OK", Export(f, "m_export_Click", "All", "HTML", ",", False, o))
            Assert.False(File.Exists(o))
            Scan(f, d)
            Dim names = f.DupesDb.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToList
            ' Until the grid is sorted, DupesDb row order and grid row order match, so one index
            ' serves both.
            f.DupesDb.Rows(names.IndexOf("b"))("Marked") = 1
            f.ResultList.ClearSelection()
            f.ResultList.Rows(names.IndexOf("a")).Selected = True

            Assert.Contains("Success|OK", Export(f, "t_export_Click", "All", "HTML", ",", True, o))
            Assert.True(ButtonsShown)
            Dim html = File.ReadAllText(o)
            ' Splitting on the anchor text gives one more piece than there are links, so four
            ' links means all four rows were exported.
            Assert.Equal(4, html.Split({"<a href="}, StringSplitOptions.None).Length - 1)
            Assert.Contains("<td><a href=""" & d & "\c.txt"">", html)
            Assert.Contains("<td bgcolor=""MistyRose""><a href=""" & d & "\a.txt"">", html)

            ' With the Selected scope, only the selected row a follows the header line.
            Export(f, "m_export_Click", "Selected", "Delimited", ";", False, o)
            Dim lines = File.ReadAllLines(o)
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("""File Name"";""File Path"";", lines(0))
            Assert.StartsWith("""a"";""" & d & "\a.txt"";", lines(1))
            ' The separator typed in the window was saved back for the next time.
            Assert.Equal(";", GetSetting("Duplicate Finder", "File Types", "Seperater"))

            ' After this sort, the Marked export must still find b even though grid order no
            ' longer matches table order.
            f.ResultList.Sort(f.ResultList.Columns(2), ComponentModel.ListSortDirection.Ascending) ' b: grid row 1, DupesDb row 3
            Export(f, "m_export_Click", "Marked", "XML", ",", False, o)
            Dim xml As New Xml.XmlDocument
            xml.Load(o)
            Assert.Equal(d & "\b.txt", xml.SelectSingleNode("/results/result/FilePath").InnerText)
            ' Byte-identical files carry a similarity of 100.
            Assert.Equal("100", xml.SelectSingleNode("/results/result/Similarity").InnerText)
            Assert.Equal(1, xml.SelectNodes("//result").Count)

            Export(f, "m_export_Click", "Marked", "Delimited", ",", False, o)
            lines = File.ReadAllLines(o)
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("""b"",", lines(1))
        Finally
            CloseMain()
        End Try
    End Sub
End Class
