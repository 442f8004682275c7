Imports Duplicate_Finder_2009

Public Class ScanTests
    ''' <summary>
    ''' Scans a folder with the project's ScanPath, sorts the rows as the test chooses (the
    ''' program's own sort expression is hidden) and hands them on as BackgroundWorker2 does.
    ''' </summary>
    Private Function Scan(ByVal f As DupesFrm, ByVal folder As String, ByVal sort As String) As DataTable
        CallMember(f, "ResetCounters")
        CallMember(f, "ScanPath", folder, "*.*")
        Dim rows As DataRow() = CType(Member(f, "FilesDb"), DataTable).Select("", sort)
        f.BackgroundWorker2.RunWorkerAsync(rows)
        WaitFor(Function() Not f.BackgroundWorker2.IsBusy AndAlso f.ResultList.DataSource IsNot Nothing)
        Return f.DupesDb
    End Function

    <Fact>
    Public Sub ByteByByteGroupsFilesWithTheSameBytes()
        Dim d = NewFolder()
        File.WriteAllText(Path.Combine(d, "a.txt"), "same content")
        File.WriteAllText(Path.Combine(d, "b.txt"), "same content")
        File.WriteAllText(Path.Combine(d, "c.txt"), "same contenT")
        File.WriteAllText(Path.Combine(d, "d.txt"), "other")
        Dim f = StartMain()
        Try
            f.opt_ByteByByte.Checked = True
            Dim db = Scan(f, d, "InternalSize")
            Assert.Equal(2, db.Rows.Count)
            Assert.Equal({"a", "b"}, db.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).OrderBy(Function(n) n).ToArray)
            Assert.Equal(2, f.ResultList.Rows.Count)
        Finally
            CloseMain()
        End Try
    End Sub
End Class
