' Deletes the files of the rows marked in DupesFrm.DupesDb, either to the Recycle Bin or
' permanently, on a background worker while a timer shows progress. btn_Start_Click gathers the
' marked rows into MarkedItems, locks the options and starts the worker. DoWork walks those rows,
' can write a text log, and sets Deleted on each row whose file is gone afterwards. Cnt and Path
' are written by the worker and read by Timer1_Tick, and DoCancel, set by the Cancel button, is
' checked once per row. Under some license states a run stops after 50 rows and skips files over 2
' MB; RunWorkerCompleted then reports the outcome and opens DeadEntriesFrm.
Imports IntelliLock.Licensing

Public Class DeleteFrm

    ''' <summary>
    ''' Set by btn_Cancel_Click and checked only at the top of each row, so a deletion already under
    ''' way finishes before the loop stops.
    ''' </summary>
    Private DoCancel As Boolean
    ''' <summary>
    ''' Raised only when a row is skipped for being over 2 MB under a restricted license; passed as
    ''' the count argument of NewMsgBox when the run ends.
    ''' </summary>
    Private DelCnt1 As Integer
    Private Path As String
    ''' <summary>
    ''' Counts every row the loop reaches, including rows already marked deleted; it drives the
    ''' progress bar and the 50-row limit.
    ''' </summary>
    Private Cnt As Integer
    Private MaxDelReached As Boolean
    ''' <summary>
    ''' Filled by btn_Start_Click and set to Nothing by the worker once the loop ends.
    ''' </summary>
    Private MarkedItems() As DataRow


    Private Sub DeleteFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-- Load Settings
        chk_SendTo.Checked = My.Settings.chk_dSendtoRecycleBin
        chk_RemoveEmpty.Checked = My.Settings.chk_dRemoveEmptyFolders
        chk_Respond.Checked = My.Settings.chk_dRespondWithYes
        chk_SaveLog.Checked = My.Settings.chk_dSaveLog
        txt_Log.Text = My.Settings.txt_dLog
        ' The log folder box is editable only while logging is on, the same rule
        ' chk_SaveLog_CheckedChanged keeps.
        txt_Log.Enabled = chk_SaveLog.Checked
    End Sub

    ''' <summary>
    ''' Called from btn_Cancel_Click, so the options are stored when the form is dismissed with
    ''' Cancel.
    ''' </summary>
    Private Sub SaveSetting()
        '-- Save Settings
        My.Settings.chk_dSendtoRecycleBin = chk_SendTo.Checked
        My.Settings.chk_dRemoveEmptyFolders = chk_RemoveEmpty.Checked
        My.Settings.chk_dRespondWithYes = chk_Respond.Checked
        My.Settings.chk_dSaveLog = chk_SaveLog.Checked
        My.Settings.txt_dLog = txt_Log.Text
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        DoCancel = True
        SaveSetting()
        Me.Close()

    End Sub

    ''' <summary>
    ''' The flag is inverted, so LockCtl(True) disables the options for a run and LockCtl(False)
    ''' enables them again.
    ''' </summary>
    Private Sub LockCtl(ByVal Action As Boolean)

        Action = Not Action
        chk_SendTo.Enabled = Action
        chk_RemoveEmpty.Enabled = Action
        chk_Respond.Enabled = Action
        chk_SaveLog.Enabled = Action

        txt_Log.Enabled = Action

    End Sub

    Private Sub btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Start.Click

        '-- Now get only rows with been tagged yes for deletion
        MarkedItems = DupesFrm.DupesDb.Select("Marked <> 0")
        ' An empty selection stops here, before anything is locked or started.
        If MarkedItems.Length <= 0 Then
            MsgBox("You did not mark any files to be deleted.", MsgBoxStyle.OkOnly, "Delete")
            Exit Sub
        End If
        ' The maximum is the number of marked rows, so Cnt can be used directly as the bar value.
        pbar.Maximum = MarkedItems.Length

        btn_Start.Enabled = False
        LockCtl(True)
        Timer1.Enabled = True

        ' This check runs after the lock and timer start, so the failing path undoes both,
        ' re-enables Start and opens the folder picker.
        If chk_SaveLog.Checked Then
            If txt_Log.Text.Trim.Length = 0 Then
                MsgBox("Please select the folder where the log file should be saved.", MsgBoxStyle.OkOnly)
                LockCtl(False)
                btn_Start.Enabled = True
                Timer1.Enabled = False
                ButtonSpecAny1.PerformClick()
                Exit Sub
            End If
        End If

        ' The list is unbound before the worker starts changing Deleted on rows of the same
        ' table.
        DupesFrm.ResultList.DataSource = Nothing
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim dr As DataRow
        Dim LogOpen As Boolean
        Dim FileNum As Short
        Dim logfile As String

        logfile = String.Empty
        LogOpen = False

        '-- Create Log file
        If chk_SaveLog.Checked Then
            ' CStr(Now) contains ':' and '/' characters, which are not allowed in file names, so
            ' each one becomes '-'. The leading backslash joins the name to the chosen folder.
            logfile = "\DeleteLog" & CStr(Now) & ".txt"
            ' Replace applies only to the name part, so a folder such as C:\Logs keeps its drive
            ' colon while the timestamp's ':' and '/' become '-'.
            logfile = txt_Log.Text & logfile.Replace(":", "-").Replace("/", "-")
            Try
                ' FreeFile returns a file number not currently in use.
                FileNum = CShort(FreeFile())
                FileOpen(FileNum, logfile, OpenMode.Output)
                PrintLine(FileNum, "Duplicate file deletion log")
                If chk_SendTo.Checked Then
                    PrintLine(FileNum, "Mode: files sent to the Recycle Bin")
                Else
                    PrintLine(FileNum, "Mode: files deleted permanently")
                End If
                PrintLine(FileNum, "-------------------------------------------------")
                ' LogOpen becomes true only once the header is written; every later PrintLine is
                ' guarded by it.
                LogOpen = True
            Catch ex As Exception
                LogOpen = False
                ' When the log cannot be created, deletion still goes ahead without logging.
                General_Functions.NewMsgBox("The log file could not be created: " & logfile, 0)
            End Try
        End If

        For Each dr In MarkedItems

            '-- Check For Cancel button
            If DoCancel = True Then
                Exit For
            End If

            ' Cnt rises before the limit test, so the 51st row trips Cnt > 50 and at most 50 rows
            ' are handled.
            Cnt += 1
            Path = dr("FullName")

            ' Both branches apply the same 50-row limit and size skip; they differ only in which
            ' license status lifts them.
            If EvaluationMonitor.CurrentLicense.TrialRestricted Then
                If EvaluationMonitor.CurrentLicense.LicenseStatus <> LicenseStatus.EvaluationMode Then
                    If Cnt > 50 Then
                        MaxDelReached = True
                        Exit For
                    End If
                    '-- Skip files that are too big
                    If dr.Item("InternalSize") > 2097152 Then
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  (skipped: file larger than 2 MB)"))
                        End If
                        DelCnt1 += 1
                        Continue For
                    End If
                End If
            Else
                If EvaluationMonitor.CurrentLicense.LicenseStatus <> LicenseStatus.Licensed Then
                    If Cnt > 50 Then
                        MaxDelReached = True
                        Exit For
                    End If
                    '-- Skip files that are too big
                    If dr.Item("InternalSize") > 2097152 Then
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  (skipped: file larger than 2 MB)"))
                        End If
                        DelCnt1 += 1
                        Continue For
                    End If
                End If
            End If

            '-- if the file has already been deleted
            If dr.Item("Deleted") = 1 Then
                Continue For
            End If

            ' With UICancelOption.DoNothing, cancelling the error dialog does not throw, so
            ' success is judged by whether the file still exists; only then is Deleted set to 1.
            Try
                If chk_SendTo.Checked = True Then
                    '-- Send file to recycle bin instead of deleting
                    My.Computer.FileSystem.DeleteFile(Path, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                    If IO.File.Exists(Path) Then
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  -> FAILED"))
                        End If
                    Else
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  -> Recycle Bin"))
                        End If
                        '-- Update as deleted in Recycle Bin
                        dr.Item("Deleted") = "1"
                    End If
                Else
                    '-- Delete
                    My.Computer.FileSystem.DeleteFile(Path, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                    If IO.File.Exists(Path) Then
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  -> FAILED"))
                        End If
                    Else
                        If LogOpen = True Then
                            PrintLine(FileNum, Trim(Path & "  -> Deleted"))
                        End If
                        dr.Item("Deleted") = "1"
                    End If
                End If

            Catch ex As Exception
                ' An exception shows its message and logs ERROR for that path, and the loop goes
                ' on with the next row.
                MsgBox(ex.Message)
                If LogOpen = True Then
                    PrintLine(FileNum, Trim(Path & "  -> ERROR"))
                End If
            End Try
        Next

        MarkedItems = Nothing
        FileClose(FileNum)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        '-- Update Progress Bar
        lblProgress.Text = Path
        ' The label is updated first; with Maximum 10 and Cnt 10 the tick returns early, so the
        ' bar keeps the last value it was given.
        If Cnt >= pbar.Maximum Then
            Exit Sub
        End If
        pbar.Value = Cnt

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim DeadEntries As DeadEntriesFrm

        ' Stopping the timer ends the progress updates once the worker has finished.
        Timer1.Enabled = False

        '-- Finished
        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If EvaluationMonitor.CurrentLicense.LicenseStatus <> LicenseStatus.EvaluationMode Then
                If MaxDelReached = True Then
                    General_Functions.NewMsgBox("In the Evaluation Edition you can only delete up to 50 files at a time. However, " & vbCrLf & _
                           "the files were deleted. To delete all of your duplicate files, purchase the full " & vbCrLf & _
                           "edition.", DelCnt1)
                ElseIf DelCnt1 > 0 Then
                    General_Functions.NewMsgBox("Deletion of duplicates complete.", DelCnt1)
                End If
            End If
        Else
            If EvaluationMonitor.CurrentLicense.LicenseStatus <> LicenseStatus.Licensed Then
                If MaxDelReached = True Then
                    General_Functions.NewMsgBox("In the Evaluation Edition you can only delete up to 50 files at a time. However, " & vbCrLf & _
                           "the files were deleted. To delete all of your duplicate files, purchase the full " & vbCrLf & _
                           "edition.", 0)
                ElseIf DelCnt1 > 0 Then
                    General_Functions.NewMsgBox("Deletion of duplicates complete.", DelCnt1)
                End If
            End If
        End If

        ' The form closes first, then DeadEntriesFrm is shown modally.
        Me.Close()
        DeadEntries = New DeadEntriesFrm
        DeadEntries.ShowDialog()
    End Sub

    Private Sub ButtonSpecAny1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpecAny1.Click
        ' A cancelled dialog leaves the log folder text unchanged.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_Log.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub chk_SaveLog_CheckedChanged(sender As Object, e As EventArgs) Handles chk_SaveLog.CheckedChanged
        txt_Log.Enabled = chk_SaveLog.Checked
    End Sub
End Class
