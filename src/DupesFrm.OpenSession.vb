' Restores a saved duplicate-search session from a text file the user picks. A fixed sequence of
' key=value header lines is read back, in order, into the form's search options. Every line after
' the header becomes a row of the DupesDb table, plus an entry in GrpColorArray. The table is then
' bound to ResultList. Controls are locked by LockCtls(False) for the whole load and unlocked
' again on both the success path and the error path.
Imports System.IO

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm


#Region " Open Un-Dupe Session "

    ''' <summary>
    ''' Handles the open-session command. Any malformed, short or missing line throws, and the Catch
    ''' block turns that into a logged error instead of a crash.
    ''' </summary>
    Private Sub m_OpenSession_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim m_iLoopCount As Integer
        Dim m_iRowCount As Integer
        Dim m_sSearchType As String

        ' The file name is cleared so the dialog does not preselect the last chosen file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = Licensing.ModuleLoader.DecryptString(8330)

        ' Cancelling leaves the current lists, counters and settings untouched, because nothing is
        ' cleared until after this check.
        If (OpenFileDialog1.ShowDialog = DialogResult.Cancel) Then Exit Sub

        Try
            LockCtls(False)

            lst_Folders.Items.Clear()
            Me.lst_Exclusions.Items.Clear()
            ResetCounters()

            Status = Licensing.ModuleLoader.DecryptString(8404)

            ' Read The De-Dupe Session File
            Using m_sr As New StreamReader(OpenFileDialog1.FileName)

                ' One array is reused for every line, first split on "=" for header lines and then
                ' on "|" for row lines.
                Dim m_dataArray() As String

                ' Search folders
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                ' The last piece of the split is never added. For example, "C:\a|D:\b|" splits
                ' into "C:\a", "D:\b" and "", so UBound is 2 and the loop adds only the first two.
                m_dataArray = m_dataArray(1).ToString.Split(CChar("|"))
                For m_iLoopCount = 0 To UBound(m_dataArray) - 1
                    lst_Folders.Items.Add(m_dataArray(m_iLoopCount))
                Next

                ' Each header line is consumed in a fixed order, so the file must list its keys in
                ' exactly this sequence. Only the text between the first and second "=" is kept:
                ' "Mask=a=b" yields "a". A line with no "=" throws IndexOutOfRange. Reading past
                ' the end makes ReadLine return Nothing, and calling ToString on it throws.
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                ' CBool accepts "True"/"False" or a number, where any nonzero value gives True.
                ' Any other text throws.
                chk_SubFolders.Checked = CBool(m_dataArray(1))

                ' Excluded folders
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                m_dataArray = m_dataArray(1).ToString.Split(CChar("|"))
                For m_iLoopCount = 0 To UBound(m_dataArray) - 1
                    Me.lst_Exclusions.Items.Add(m_dataArray(m_iLoopCount))
                Next

                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_SystemFiles.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_HiddenFiles.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.cmb_Mask.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.cmb_DateOptions.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                cmb_DateFrom.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                cmb_DateTo.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                ' The date text is restored before the control's check state, which is read from
                ' its own separate line.
                cmb_DateTo.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_FileSize1.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_FileSize2.Text = m_dataArray(1)

                ' Search type
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                m_sSearchType = m_dataArray(1)
                ' A value outside "1" to "5" checks no option, so the option button selected
                ' before loading stays selected.
                Select Case m_sSearchType
                    Case "1"
                        Me.opt_ByteByByte.Checked = True
                    Case "2"
                        opt_CRC32.Checked = True
                    Case "3"
                        Me.opt_MusicDuplicates.Checked = True
                    Case "4"
                        Me.opt_SameFileName.Checked = True
                    Case "5"
                        Me.opt_PatternDuplicates.Checked = True
                End Select

                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_bFileName.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                ' CDec parses with the current culture, so a decimal separator saved under another
                ' culture may fail here.
                txt_bFileName.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_bFileExt.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_bDateTime.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_cFileName.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_cFileName.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_cFileExt.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_cDateTime.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_cZipArchives.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_mArtist.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                txt_mArtist.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_mTitle.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                txt_mTitle.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_mAlbum.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_mAlbum.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_sFileName.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_sFileName.Value = CDec(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_sFileExt.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_sFileSize.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                chk_sDateTime.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.txt_pPatern.Text = m_dataArray(1)
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_pFileExt.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_pFileSize.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                Me.chk_pDateTime.Checked = CBool(m_dataArray(1))
                m_dataArray = m_sr.ReadLine.ToString.Split(CChar("="))
                ' This is the last header line. Every line after it is treated as a result row.
                Me.lblStatus.Text = m_dataArray(1)

                ' Duplicate rows
                m_iRowCount = 0
                ' Rows are read until the stream ends, so a trailing blank line would still be
                ' split and turned into a row.
                Do While Not m_sr.EndOfStream
                    m_iRowCount = m_iRowCount + 1

                    ' The UI is only pumped on every 100th row (100, 200, and so on), which keeps
                    ' the form responsive without refreshing the progress label for each row.
                    If m_iRowCount Mod 100 = 0 Then
                        Application.DoEvents()
                        Me.lblProgress.Text = Licensing.ModuleLoader.DecryptString(8428) & CStr(m_iRowCount)
                    End If

                    ' Row lines use "|" as the field separator, unlike the "=" used in the header.
                    m_dataArray = m_sr.ReadLine.ToString.Split(CChar("|"))

                    ' dtrRow is a form-level field that holds the row being built. Column 1 gets a
                    ' fixed value and does not come from the file.
                    dtrRow = DupesDb.NewRow
                    dtrRow(Licensing.ModuleLoader.DecryptString(8494)) = Licensing.ModuleLoader.DecryptString(8516)

                    ' Columns 2 and up take the field with the same index, so each line needs
                    ' at least as many fields as the table has columns. A short line throws
                    ' and ends the load.
                    For m_iLoopCount = 2 To DupesDb.Columns.Count - 1
                        If m_iLoopCount = 6 Then
                            ' Column 6 is read from the file at path field 4 as it is now,
                            ' not from the saved text.
                            dtrRow(m_iLoopCount) = IO.File.GetLastWriteTime(m_dataArray(4))
                        Else
                            dtrRow(m_iLoopCount) = m_dataArray(m_iLoopCount)
                        End If
                    Next

                    DupesDb.Rows.Add(dtrRow)

                    ' The array is grown to an upper bound equal to the new row count, so it
                    ' always has one spare slot. After the first row, Count is 1, the array spans
                    ' 0..1, and index 0 is filled.
                    ReDim Preserve GrpColorArray(DupesDb.Rows.Count)
                    ' Field 7 must parse as a Short, or the conversion throws. Because it is read
                    ' after the row was added, a failure here leaves that row in the table with no
                    ' color entry.
                    GrpColorArray(DupesDb.Rows.Count - 1) = CShort(m_dataArray(7))
                Loop

            End Using

            ' The table is bound only after all rows are added, so the grid lays out once.
            ' AssignNames runs after the binding.
            ResultList.SuspendLayout()
            ResultList.DataSource = DupesDb
            ResultList.ResumeLayout()
            AssignNames()

            Status = Licensing.ModuleLoader.DecryptString(8522)
            Me.lblProgress.Text = Licensing.ModuleLoader.DecryptString(8538)
            LockCtls(True)
            FlushMemory()

        Catch ex As Exception
            ' By the time this runs, the Using block has already closed the file. Rows added
            ' before the failure remain in DupesDb.
            Me.lblProgress.Text = Licensing.ModuleLoader.DecryptString(8582) & Space(5)
            Status = Licensing.ModuleLoader.DecryptString(8696)
            LockCtls(True)
            ' The Err object reflects the exception caught here, so its number, description and
            ' full exception text are passed to the log before the log window is shown.
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), Err.Description, Err.GetException.ToString, "")
            My.Forms.ErrorLog.ShowDialog()
        End Try

    End Sub

#End Region

End Class
