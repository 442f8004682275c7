' Copies or moves every row marked in the duplicates table to a chosen folder, with the choice
' between copying and moving taken from the form's Tag. The start button collects the marked rows,
' locks the options and runs a background worker that handles each file in turn, renames on name
' clashes and writes an optional text log. A timer reads the worker's shared counter and current
' path to drive the progress bar and label. When the worker finishes, any trial-limit notice is
' shown, the destination may be opened in Explorer, and the dead-entries form follows.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class FileCopyFrm
    ''' <summary>
    ''' Set by the cancel button and checked by the worker at the top of each row, so the file being
    ''' handled still finishes.
    ''' </summary>
    Dim DoCancel As Boolean = False
    Dim FileCnt As Integer
    ''' <summary>
    ''' Counts every marked row visited, group rows included; it feeds both the progress bar and the
    ''' trial limit of 50.
    ''' </summary>
    Dim Cnt As Integer = 0
    Dim MovePath As String = String.Empty
    ''' <summary>
    ''' Number of files skipped in the trial for being larger than 2 MB.
    ''' </summary>
    Dim DelCnt As Integer = 0
    Dim Path As String
    Dim MaxDelReached As Boolean = False
    ''' <summary>
    ''' Filled when Start is clicked and cleared when the worker ends.
    ''' </summary>
    Dim MarkedItems() As DataRow

    Private Sub FileCopyFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any Tag other than "Copy" puts the form in move mode, and only a move can remove empty
        ' folders.
        If Me.Tag = "Copy" Then
            btn_Start.Text = "Copy Files"
            Me.Text = "Copy Files"
            lbl_Move.Text = "Copy To"
            chk_RemoveEmpty.Enabled = False
        Else
            btn_Start.Text = "Move Files"
            lbl_Move.Text = "Move To"
            Me.Text = "Move Files"
            chk_RemoveEmpty.Enabled = True
        End If
        chk_RespondWithYes.Checked = My.Settings.chk_mRespondWithYes
        chk_OpenFile.Checked = My.Settings.chk_mOpenFile
        chk_RemoveEmpty.Checked = My.Settings.chk_mRemoveEmpty
        chk_CopyStructure.Checked = My.Settings.chk_mCopyDirStructure
        chk_SaveLog.Checked = My.Settings.chk_mSaveLog
        txt_log.Enabled = chk_SaveLog.Checked
        txt_log.Text = My.Settings.txt_mLog
        txt_path.Text = My.Settings.txt_mMoveLoc
    End Sub

    Private Sub SaveSetting()
        My.Settings.chk_mRespondWithYes = chk_RespondWithYes.Checked
        My.Settings.chk_mOpenFile = chk_OpenFile.Checked
        My.Settings.chk_mRemoveEmpty = chk_RemoveEmpty.Checked
        My.Settings.chk_mCopyDirStructure = chk_CopyStructure.Checked
        My.Settings.chk_mSaveLog = chk_SaveLog.Checked
        My.Settings.txt_mLog = txt_log.Text
        My.Settings.txt_mMoveLoc = txt_path.Text
    End Sub

    Private Sub ButtonSpecAny1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSpecAny1.Click
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_path.Text = fd.SelectedPath.ToString
        End If
    End Sub

    Private Sub ButtonSpecAny2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSpecAny2.Click
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_log.Text = fd.SelectedPath.ToString
        End If
    End Sub

    Private Sub chk_SaveLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SaveLog.CheckedChanged
        txt_log.Enabled = chk_SaveLog.Checked
    End Sub

    Private Sub LockCtl(ByVal Action As Boolean)
        ' Passing True locks the options and passing False unlocks them, so the flag is inverted
        ' before use.
        Action = Not Action
        chk_RespondWithYes.Enabled = Action
        chk_RemoveEmpty.Enabled = Action
        chk_OpenFile.Enabled = Action
        chk_CopyStructure.Enabled = Action
        chk_SaveLog.Enabled = Action
        txt_log.Enabled = Action
        txt_path.Enabled = Action
    End Sub

    Private Sub btn_Start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Start.Click
        ' Group header rows can be marked too and are counted here, which is why the bar's maximum
        ' matches the worker's Cnt.
        MarkedItems = My.Forms.DupesFrm.DupesDb.Select("Marked <> 0")
        If MarkedItems.Length > 0 Then
            If txt_path.Text.Trim().Length = 0 Then
                General_Functions.NewMsgBox("Please enter a destination", 0)
                Exit Sub
            End If
            If chk_SaveLog.Checked Then
                If txt_log.Text.Trim().Length = 0 Then
                    MsgBox("Please enter log name", MsgBoxStyle.OkOnly)
                    ButtonSpecAny2.PerformClick()
                    Exit Sub
                End If
            End If

            pbar.Maximum = MarkedItems.Length
            ' The result list is unbound before the worker starts writing the Deleted column of
            ' these rows.
            My.Forms.DupesFrm.ResultList.DataSource = Nothing
            btn_Start.Enabled = False
            LockCtl(True)
            Timer1.Enabled = True
            SaveSetting()

            BackgroundWorker1.RunWorkerAsync()
        Else
            MsgBox("No files are marked", MsgBoxStyle.OkOnly, "Files")
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim LogOpen As Boolean
        Dim FileNum As Short
        Dim LogPath As String
        Dim fpath As String
        Dim SavePath As String

        LogPath = String.Empty
        LogOpen = False
        If chk_SaveLog.Checked Then
            ' Colons and slashes are not allowed in Windows file names, so a time such as 14:03:07
            ' becomes 14-03-07 and a date such as 12/31/2009 becomes 12-31-2009.
            LogPath = "\Copy Log " & CStr(Now) & ".txt"
            LogPath = txt_log.Text & LogPath.Replace(":", "-").Replace("/", "-")
            ' If the log cannot be created, LogOpen stays False and the files are still processed,
            ' just without logging.
            Try
                FileNum = CShort(FreeFile())
                FileOpen(FileNum, LogPath, OpenMode.Output)
                PrintLine(FileNum, "Duplicate Finder Log")
                If Me.Tag = "Copy" Then
                    PrintLine(FileNum, "Copied files:")
                Else
                    PrintLine(FileNum, "Moved files:")
                End If
                PrintLine(FileNum, "-----------------------------------------------------------------")
                LogOpen = True
            Catch ex As Exception
                LogOpen = False
                General_Functions.NewMsgBox("Unable to create log file at " & LogPath, 0)
            End Try
        End If

        For Each row As DataRow In MarkedItems
            If DoCancel Then Exit For
            Cnt += 1
            Path = CStr(row("FullName"))
            ' Cnt is raised before this check, so group rows still advance the progress bar and
            ' count toward the trial cap.
            If row("IsGroup") = 1 Then Continue For

            ' Trial rules apply when the license is trial-restricted but not in evaluation mode,
            ' or when it is not restricted and not licensed. In that case the 51st row stops the
            ' loop, and a file over 2097152 bytes (2 × 1024 × 1024, the 2 MB in the message) is
            ' logged, counted in DelCnt and skipped.
            If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.TrialRestricted Then
                If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.EvaluationMode Then
                    If Cnt > 50 Then
                        MaxDelReached = True
                        Exit For
                    End If
                    If row("InternalSize") > 2097152 Then
                        If LogOpen Then
                            PrintLine(FileNum, Trim(row("FullName") & " skipped, file size exceeds the trial limit" & "."))
                        End If
                        DelCnt += 1
                        Continue For
                    End If
                End If
            Else
                If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.Licensed Then
                    If Cnt > 50 Then
                        MaxDelReached = True
                        Exit For
                    End If
                    If row("InternalSize") > 2097152 Then
                        If LogOpen Then
                            PrintLine(FileNum, Trim(row("FullName") & " skipped, file size exceeds the trial limit" & "."))
                        End If
                        DelCnt += 1
                        Continue For
                    End If
                End If
            End If

            fpath = CStr(row("FullName"))
            ' With the structure option the file goes into a mirrored source folder under the
            ' destination; otherwise all files land flat in the destination.
            If chk_CopyStructure.Checked Then
                MovePath = CreateFolderStructure(row("FullName"), txt_path.Text)
                SavePath = MovePath & "\" & row("Name") & row("Ext")
            Else
                MovePath = txt_path.Text
                SavePath = txt_path.Text & "\" & row("Name") & row("Ext")
            End If

            ' Clashing names get a counter before the extension. If "f.txt" exists, "f(1).txt" is
            ' tried, then "f(2).txt", and each clash is logged. The counter restarts for every
            ' file.
            FileCnt = 0
            Do While File.Exists(SavePath)
                If LogOpen Then
                    PrintLine(FileNum, SavePath & " already exists, file renamed")
                End If
                FileCnt += 1
                SavePath = MovePath & "\" & row("Name") & "(" & FileCnt & ")" & row("Ext")
            Loop

            ' Only error dialogs are shown, and a user cancel in them does nothing rather than
            ' throwing, so the outcome is judged below by whether the target file now exists.
            If Me.Tag = "Copy" Then
                My.Computer.FileSystem.CopyFile(fpath, SavePath, UIOption.OnlyErrorDialogs, UICancelOption.DoNothing)
            Else
                My.Computer.FileSystem.MoveFile(fpath, SavePath, UIOption.OnlyErrorDialogs, UICancelOption.DoNothing)
            End If

            If File.Exists(SavePath) Then
                If LogOpen Then
                    PrintLine(FileNum, fpath & " > " & SavePath & " done")
                End If
                ' A moved file has left its folder, so its row is a dead entry; a copied one stays.
                If Me.Tag <> "Copy" Then row("Deleted") = "1"
            Else
                If LogOpen Then
                    PrintLine(FileNum, fpath & " > " & SavePath & " failed")
                End If
            End If
        Next

        FileClose(FileNum)
        MarkedItems = Nothing
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblProgress.Text = Path
        ' Runs on the UI thread and reads Path and Cnt as the worker last left them. The bar is
        ' only set while Cnt stays below its maximum.
        If Cnt < pbar.Maximum Then
            pbar.Value = Cnt
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Timer1.Enabled = False
        ' An error that ended the worker early is shown; rows moved before it are still purged below.
        If e.Error IsNot Nothing Then General_Functions.NewMsgBox(e.Error.Message, 0)
        ' Repeats the worker's trial test. Hitting the 50-file cap takes priority over the
        ' oversized-file notice, and DelCnt is passed along with that notice.
        If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.EvaluationMode Then
                If MaxDelReached Then
                    General_Functions.NewMsgBox("Trial version: only 50 files can be copied/moved at once.", 0)
                ElseIf DelCnt > 0 Then
                    General_Functions.NewMsgBox("Trial version: files larger than 2 MB were skipped.", DelCnt)
                End If
            End If
        Else
            If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.Licensed Then
                If MaxDelReached Then
                    General_Functions.NewMsgBox("Trial version: only 50 files can be copied/moved at once.", 0)
                ElseIf DelCnt > 0 Then
                    General_Functions.NewMsgBox("Trial version: files larger than 2 MB were skipped.", DelCnt)
                End If
            End If
        End If

        If chk_OpenFile.Checked Then
            Dim myprocess As New Process
            With myprocess
                .StartInfo.UseShellExecute = True
                ' The destination is quoted so Explorer gets a path containing spaces as one
                ' argument.
                .StartInfo.Arguments = ControlChars.Quote & txt_path.Text & ControlChars.Quote
                .StartInfo.FileName = "explorer.exe"
                .Start()
            End With
        End If
        ' The form closes first, then the dead-entries form opens modally.
        Me.Close()
        Dim DeadEntries As New DeadEntriesFrm
        DeadEntries.ShowDialog()
    End Sub

    ''' <summary>
    ''' Makes the source file's folder again under the destination, without the drive, and returns
    ''' it. For example "C:\a\b\f.txt" into "D:\x" gives "D:\x\a\b".
    ''' </summary>
    Private Function CreateFolderStructure(ByVal FilePath As String, ByVal Destination As String) As String
        ' InStrRev finds the last backslash and Mid keeps everything before it. Colons are then
        ' dropped and leading slashes trimmed, so "\\srv\s\f.txt" gives "srv\s". CreateDirectory
        ' makes every missing level and does nothing if the folder already exists.
        Dim Folder As String = Mid(FilePath, 1, InStrRev(FilePath, "\") - 1).Replace(":", "").TrimStart("\"c, "/"c)
        Folder = Destination & "\" & Folder
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click
        ' Only raises the flag for the worker; rows already done stay done, and the settings are
        ' saved even though nothing was started.
        DoCancel = True
        SaveSetting()
        Me.Close()
    End Sub
End Class
