Imports Duplicate_Finder_2009

''' <summary>Rename, copy, move and delete of marked files, and the clean-up after them.</summary>
Public Class FileOpsTests
    ''' <summary>Fills the results with the byte-by-byte engine, rows in file-name order.</summary>
    Private Function Scan(ByVal f As DupesFrm, ByVal folder As String) As DataTable
        ' With name, extension and date matching off, no subfolders and no size limits, file
        ' content is the only grouping rule. FiveFiles therefore yields the groups a,b and c,d,e.
        f.opt_ByteByByte.Checked = True
        f.chk_bFileName.Checked = False : f.chk_bFileExt.Checked = False : f.chk_bDateTime.Checked = False
        f.chk_SubFolders.Checked = False : f.txt_FileSize1.Text = "" : f.txt_FileSize2.Text = ""
        ' With FiveFiles this gives rows 0 to 4 as a.txt to e.txt, the indexes that Mark and the
        ' asserts use.
        Return RunScan(f, folder, "FullName")
    End Function

    ''' <summary>Clicks the check column of the given grid rows.</summary>
    Private Sub Mark(ByVal f As DupesFrm, ParamArray rows() As Integer)
        For Each r In rows
            ' This is a left-button mouse-up at column 0 of row r, the way a click on a row's
            ' check cell arrives. r counts rows as they stand now, so after rows are removed the
            ' same file can have a lower index.
            CallMember(f, "ResultList_CellMouseUp", f.ResultList, New DataGridViewCellMouseEventArgs(0, r, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Next
    End Sub

    ''' <summary>
    ''' Runs the action while a timer hands the first modal T to drive and answers every other modal
    ''' window but DeadEntriesFrm (it closes itself); gives back the answered windows' messages.
    ''' </summary>
    Private Function Driving(Of T As Form)(ByVal action As Action, ByVal drive As Action(Of T)) As List(Of String)
        Dim seen As New List(Of String), driven As Boolean
        ' A Windows Forms timer ticks on the UI thread, so it keeps running inside the modal
        ' message loop that ShowDialog starts within action. That is how windows opened before
        ' action returns can be reached.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' ToArray takes a snapshot, because answering or driving a window
                                ' can open or close forms while the loop runs.
                                For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray
                                    If TypeOf m Is T Then
                                        ' Only the first T is driven; a later T in the same run is
                                        ' left alone.
                                        If driven Then Continue For
                                        driven = True
                                        ' If drive throws, its message is recorded and the form is
                                        ' closed, so the ShowDialog inside action returns.
                                        Try : drive(CType(m, T)) : Catch ex As Exception : seen.Add(ex.Message) : m.Close() : End Try
                                    ElseIf Not TypeOf m Is DeadEntriesFrm AndAlso m.DialogResult = DialogResult.None Then
                                        seen.Add(If(TypeOf m Is MsgFrm, CType(m, MsgFrm).lbl_Msg.Text, m.Text))
                                        ' Setting DialogResult on a modal form closes it with OK,
                                        ' so the call that showed it returns.
                                        m.DialogResult = DialogResult.OK
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            ' Stopping in Finally keeps the timer from answering a later test's windows when
            ' action throws.
            tm.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>Five files in two groups: a b ("one"), c d e ("two").</summary>
    Private Function FiveFiles() As String
        Dim d = NewFolder()
        ' A string is iterated by characters, so this writes a.txt and b.txt, both with the text
        ' "one".
        For Each n In "ab" : File.WriteAllText(Path.Combine(d, n & ".txt"), "one") : Next
        For Each n In "cde" : File.WriteAllText(Path.Combine(d, n & ".txt"), "two") : Next
        Return d
    End Function

    ''' <summary>51 small duplicates and two of 2.1 MB, all marked.</summary>
    Private Function ScanOverLimits(ByVal f As DupesFrm) As String
        Dim d = NewFolder()
        ' These are n00 to n50: 51 one-byte files with equal content, named so they sort after
        ' big1 and big2.
        For i = 0 To 50 : File.WriteAllText(Path.Combine(d, "n" & i.ToString("00") & ".txt"), "x") : Next
        ' New Byte(2200000) has an upper bound of 2200000, so each file is 2,200,001 bytes, over 2
        ' MB.
        For Each n In {"big1", "big2"} : File.WriteAllBytes(Path.Combine(d, n & ".bin"), New Byte(2200000) {}) : Next
        ' Sorted by FullName, the rows are big1 (0), big2 (1), then n00 to n50 (2 to 52).
        Scan(f, d)
        ' Unmarking all rows and then inverting the marking marks every row.
        Click(f, "btn_tNone_Click") : Click(f, "btn_tInvertMarking_Click")
        Return d
    End Function

    Private Function Names(ByVal db As DataTable) As String
        ' Dt is shown next to each name; the asserts show it numbering the remaining rows 0, 1, 2…
        ' again after rows are removed.
        Return String.Join(",", db.Rows.Cast(Of DataRow).Select(Function(r) r("Name") & "/" & r("Dt")))
    End Function

    <Fact>
    Public Sub RenameAddsThePrefixOrPostfixTheSampleShows()
        Dim d = FiveFiles(), sample As String = Nothing
        Dim f = StartMain()
        Try
            Dim db = Scan(f, d)
            Mark(f, 1)
            Driving(Of RenameFrm)(Sub() Click(f, "t_Rename_Click"),
                                  Sub(r)
                                      ' The sample is built from a fixed example name, not from
                                      ' the marked file, so it reads "old_song.mp3" while b.txt
                                      ' becomes old_b.txt.
                                      r.opt_1.Checked = True : r.txt_PreFix.Text = "old_" : sample = r.lbl_Sample.Text
                                      r.btn_start.PerformClick()
                                  End Sub)
            Assert.Equal("old_song.mp3", sample)
            Assert.True(File.Exists(Path.Combine(d, "old_b.txt")) AndAlso Not File.Exists(Path.Combine(d, "b.txt")))
            ' The rename updates FullName in the bound DataTable row and the grid's third cell,
            ' which holds the name without extension.
            Assert.Equal(d & "\old_b.txt", db.Rows(1)("FullName"))
            Assert.Equal("old_b", f.ResultList.Rows(1).Cells(2).Value)
            ' The prefix typed in the form is saved under RenPre/PFix.
            Assert.Equal("old_", GetSetting("RalreLor", "RenPre", "PFix"))
            ' Postfix chosen in the saved options; the context menu's Rename.
            SaveSetting("RalreLor", "RenNum", "Fixed", "False") : SaveSetting("RalreLor", "RenNum", "Sequence", "True")
            SaveSetting("RalreLor", "RenPost", "PFix", "_x")
            ' Nothing is set in the form this time, so what it shows and applies comes from the
            ' settings saved just above.
            Driving(Of RenameFrm)(Sub() Click(f, "btn_fileRename_Click"), Sub(r)
                                                                             sample = r.lbl_Sample.Text
                                                                             r.btn_start.PerformClick()
                                                                         End Sub)
            Assert.Equal("song_x.mp3", sample)
            ' Row 1 is still marked and is now old_b.txt, so the postfix goes after the earlier
            ' prefix; the unmarked a.txt keeps its name.
            Assert.True(File.Exists(Path.Combine(d, "old_b_x.txt")))
            Assert.True(File.Exists(Path.Combine(d, "a.txt")))
            Assert.Equal("old_b_x", db.Rows(1)("Name"))
        Finally
            ' Closing in Finally keeps a failed assert from leaving the main form open for the
            ' next test.
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub CopyKeepsFoldersRenamesOnClashLogsAndOpensExplorer()
        Dim d = FiveFiles(), dest = NewFolder(), logs = NewFolder(), bin = NewFolder()
        ' The copy keeps the source path below the destination, with the colon dropped and leading
        ' slashes trimmed. So a source /tmp/x lands in dest/tmp/x, and C:\x lands in dest\C\x.
        Dim rel = d.Replace(":", "").TrimStart("\"c, "/"c), sub1 = Path.Combine(dest, rel)
        ' A b.txt already in the target folder forces the clash that the copy resolves by writing
        ' b(1).txt.
        Directory.CreateDirectory(sub1) : File.WriteAllText(Path.Combine(sub1, "b.txt"), "there")
        ' A shell script named explorer.exe writes its arguments to bin/args. Made executable and
        ' put first on PATH, it is what runs when the copy opens explorer, and the test later
        ' reads what it received.
        File.WriteAllText(Path.Combine(bin, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" > """ & Path.Combine(bin, "args") & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "explorer.exe")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & IO.Path.PathSeparator & oldPath)
        Dim f = StartMain()
        Try
            Scan(f, d)
            Mark(f, 1)
            ' t_copy_Click's Tag is a hidden string; the Tag the form compares with is "Copy".
            Dim seen = Driving(Of FileCopyFrm)(Sub()
                                                    ' The form is shown modally, with the main form as
                                                    ' owner, so Driving finds it among the modal forms.
                                                    Dim c As New FileCopyFrm With {.Tag = "Copy"}
                                                    c.ShowDialog(f) : c.Dispose()
                                                End Sub,
                                                Sub(c)
                                                    c.chk_CopyStructure.Checked = True : c.chk_SaveLog.Checked = True : c.txt_log.Text = logs
                                                    c.chk_OpenFile.Checked = True : c.txt_path.Text = dest
                                                    c.btn_Start.PerformClick()
                                                End Sub)
            ' The test waits for both the worker and the script's output file, since either may
            ' come last.
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy AndAlso File.Exists(Path.Combine(bin, "args")))
            ' No message window appeared, so the clash did not stop the copy.
            Assert.Empty(seen)
            ' The copied b.txt went to b(1).txt, and the file already there kept its text.
            Assert.Equal("one", File.ReadAllText(Path.Combine(sub1, "b(1).txt")))
            Assert.Equal("there", File.ReadAllText(Path.Combine(sub1, "b.txt")))
            Assert.True(File.Exists(Path.Combine(d, "b.txt")))
            ' Single asserts that exactly one log file was written.
            Dim log = File.ReadAllText(Directory.GetFiles(logs).Single)
            Assert.Contains("Copied files:", log)
            Assert.Contains("already exists, file renamed", log)
            Assert.Contains(d & "\b.txt > " & dest & "\" & rel & "\b(1).txt done", log)
            ' Explorer was given the destination root, not the subfolder the file went to.
            Assert.Equal(dest, File.ReadAllText(Path.Combine(bin, "args")).Trim)
            Assert.Equal("a/0,b/1,c/2,d/3,e/4", Names(f.DupesDb)) ' copied files stay in place, so their rows stay
            ' Assert.Same checks that the grid is still bound to the very same DupesDb object, not
            ' a rebuilt one.
            Assert.Same(f.DupesDb, f.ResultList.DataSource)
        Finally
            CloseMain()
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    <Fact>
    Public Sub MoveMovesMarkedFilesAndDropsTheirRowsAndLoneGroups()
        Dim d = FiveFiles(), dest = NewFolder()
        Dim f = StartMain()
        Try
            Dim db = Scan(f, d)
            ' Rows 1 and 4 are b.txt and e.txt, one from each group.
            Mark(f, 1, 4)
            ' A destination that is a file: making the first folder throws, and the error is shown.
            Assert.Contains(Driving(Of FileCopyFrm)(Sub() Click(f, "t_move_Click"),
                                                    Sub(c)
                                                        c.chk_CopyStructure.Checked = True : c.chk_SaveLog.Checked = False : c.chk_OpenFile.Checked = False
                                                        ' a.txt is a file, so it cannot serve as the folder
                                                        ' in which to create the kept structure.
                                                        c.txt_path.Text = Path.Combine(d, "a.txt")
                                                        c.btn_Start.PerformClick()
                                                    End Sub), Function(m) m.Contains("a.txt"))
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Driving(Of FileCopyFrm)(Sub() Click(f, "t_move_Click"),
                                    Sub(c)
                                        c.chk_CopyStructure.Checked = False : c.chk_SaveLog.Checked = False : c.chk_OpenFile.Checked = False
                                        ' This second try uses a real folder. The asserts below
                                        ' show that the failed first try moved nothing.
                                        c.chk_RemoveEmpty.Checked = True : c.txt_path.Text = dest
                                        c.btn_Start.PerformClick()
                                    End Sub)
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal({"b.txt", "e.txt"}, Directory.GetFiles(dest).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray)
            Assert.Equal({"a.txt", "c.txt", "d.txt"}, Directory.GetFiles(d).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray)
            ' Moving b leaves a alone in its group, so a's row goes too. c and d still form a
            ' group, so two rows remain, renumbered 0 and 1.
            Assert.Equal("c/0,d/1", Names(f.DupesDb))
            Assert.Same(f.DupesDb, f.ResultList.DataSource)
            Assert.Equal(2, f.ResultList.Rows.Count)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteDeletesOrRecyclesMarkedFilesWithLog()
        Dim d = FiveFiles(), logs = NewFolder()
        Dim f = StartMain()
        Try
            Scan(f, d)
            Mark(f, 1)
            ' recycle chooses between permanent deletion and the Recycle Bin; both runs log to the
            ' same folder.
            Dim run = Sub(recycle As Boolean) Driving(Of DeleteFrm)(Sub() Click(f, "t_delete_Click"),
                                                                    Sub(x)
                                                                        x.chk_SendTo.Checked = recycle : x.chk_SaveLog.Checked = True : x.txt_Log.Text = logs
                                                                        x.btn_Start.PerformClick()
                                                                    End Sub)
            run(False)
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.False(File.Exists(Path.Combine(d, "b.txt")))
            Dim log = File.ReadAllText(Directory.GetFiles(logs).Single)
            Assert.Contains("files deleted permanently", log)
            Assert.Contains(d & "\b.txt  -> Deleted", log)
            ' a lost its partner b and is dropped; c, d and e stay as rows 0 to 2.
            Assert.Equal("c/0,d/1,e/2", Names(f.DupesDb))
            ' Removing the first log lets Single find the second run's log.
            File.Delete(Directory.GetFiles(logs).Single)
            ' After the rebuild, row 2 is e.txt.
            Mark(f, 2)
            run(True)
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.False(File.Exists(Path.Combine(d, "e.txt")))
            Assert.Contains(d & "\e.txt  -> Recycle Bin", File.ReadAllText(Directory.GetFiles(logs).Single))
            Assert.Equal("c/0,d/1", Names(f.DupesDb))
            Assert.Same(f.DupesDb, f.ResultList.DataSource)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub MoveStopsAt50FilesAndSkipsFilesOver2MB()
        Dim dest = NewFolder()
        Dim f = StartMain()
        Try
            Dim d = ScanOverLimits(f)
            Dim run = Function() Driving(Of FileCopyFrm)(Sub() Click(f, "t_move_Click"),
                                                         Sub(c)
                                                             c.chk_CopyStructure.Checked = False : c.chk_SaveLog.Checked = False : c.chk_OpenFile.Checked = False
                                                             c.txt_path.Text = dest
                                                             c.btn_Start.PerformClick()
                                                         End Sub)
            ' Rows 1-2 (2.1 MB) are skipped, rows 3-50 moved, the 51st ends the run.
            Assert.Contains("Trial version: only 50 files can be copied/moved at once.", run())
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            ' So the two skipped big files count toward the 50.
            Assert.Equal(48, Directory.GetFiles(dest).Length)
            ' Left are the skipped big files and the three files past the limit, n48 to n50,
            ' renumbered.
            Assert.Equal("big1/0,big2/1,n48/2,n49/3,n50/4", Names(f.DupesDb))
            ' The second run moves the three that remain, bringing dest to 51 files, and reports
            ' the skipped big files.
            Assert.Contains("Trial version: files larger than 2 MB were skipped.", run())
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal({"big1.bin", "big2.bin"}, Directory.GetFiles(d).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray)
            Assert.Equal(51, Directory.GetFiles(dest).Length)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteStopsAt50FilesAndSkipsFilesOver2MB()
        Dim f = StartMain()
        Try
            Dim d = ScanOverLimits(f)
            Dim run = Function() Driving(Of DeleteFrm)(Sub() Click(f, "t_delete_Click"),
                                                       Sub(x)
                                                           x.chk_SendTo.Checked = False : x.chk_SaveLog.Checked = False
                                                           x.btn_Start.PerformClick()
                                                       End Sub)
            ' The delete limit behaves like the move limit: 48 files go, leaving 5 of the 53.
            Assert.Contains(run(), Function(m) m.StartsWith("In the Evaluation Edition you can only delete up to 50 files at a time."))
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal(5, Directory.GetFiles(d).Length)
            ' The second run deletes n48 to n50 and ends with the completion message; the two big
            ' files are still skipped.
            Assert.Contains("Deletion of duplicates complete.", run())
            WaitFor(Function() Not f.BackgroundWorker3.IsBusy)
            Assert.Equal({"big1.bin", "big2.bin"}, Directory.GetFiles(d).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray)
            Assert.Equal("big1/0,big2/1", Names(f.DupesDb))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub CopyAndDeleteWaitForMarksDestinationAndLogFolder()
        Dim d = FiveFiles()
        Dim f = StartMain()
        Try
            Scan(f, d)
            ' These forms are opened with Show, not ShowDialog, so the test can press their
            ' buttons directly and keep them open between tries.
            Dim c As New FileCopyFrm With {.Tag = "Copy"}, x As New DeleteFrm
            c.Show() : x.Show()
            ' Nothing is marked yet, so each Start only raises a message. Only the part before its
            ' first "|" is compared.
            Assert.Equal({"Files"}, Answering(Sub() c.btn_Start.PerformClick()).Select(Function(s) s.Split("|"c)(0)))
            Assert.Equal({"Delete"}, Answering(Sub() x.btn_Start.PerformClick()).Select(Function(s) s.Split("|"c)(0)))
            Mark(f, 1)
            ' With b.txt marked, the next check is the empty destination.
            c.txt_path.Text = ""
            Assert.Contains("Please enter a destination", Answering(Sub() c.btn_Start.PerformClick()).Single)
            ' The destination is set, but a log is wanted with no log folder. Two messages come
            ' up, and both are answered with Cancel.
            c.txt_path.Text = d : c.chk_SaveLog.Checked = True : c.txt_log.Text = ""
            Assert.Equal(2, Answering(Sub() c.btn_Start.PerformClick(), DialogResult.Cancel).Count)
            x.chk_SaveLog.Checked = True : x.txt_Log.Text = ""
            Assert.Equal(2, Answering(Sub() x.btn_Start.PerformClick(), DialogResult.Cancel).Count)
            ' Each form stays ready for another try, and the results stay shown.
            Assert.True(c.btn_Start.Enabled AndAlso c.txt_path.Enabled AndAlso x.btn_Start.Enabled AndAlso x.chk_SendTo.Enabled)
            ' Neither cancelled try left a worker running.
            Assert.False(c.BackgroundWorker1.IsBusy OrElse x.BackgroundWorker1.IsBusy)
            Assert.Same(f.DupesDb, f.ResultList.DataSource)
            ' b.txt is still there, so the cancelled delete removed nothing.
            Assert.True(File.Exists(Path.Combine(d, "b.txt")))
            c.Close() : x.Close()
        Finally
            CloseMain()
        End Try
    End Sub
End Class
