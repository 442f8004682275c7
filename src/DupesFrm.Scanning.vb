' Runs a duplicate-file search as a chain of background stages. Start_Scanning checks that folders
' are listed, stores the options and file mask in shared fields, then starts BackgroundWorker1,
' which fills FilesDb with the files that match the mask in each listed folder. That worker's
' completion handler sorts every row for the chosen comparison mode, disposes FilesDb and passes
' the sorted rows to BackgroundWorker2, which runs that mode's search routine. The last handler
' binds DupesDb to ResultList, shows totals and the time elapsed since vStart, starts
' BackgroundWorker3 and re-enables the controls. Timer1 runs during the first stage and Timer2
' during the second.
Imports ComponentFactory.Krypton.Toolkit
Imports Licensing

Partial Public Class DupesFrm
    Inherits KryptonForm
    Private Sub Start_Scanning()
        If lst_Folders.Items.Count = 0 Then
            NewMsgBox(ModuleLoader.DecryptString(17934), vbOKOnly)
            ' With no folders, the add-path handler is called directly with Nothing arguments and
            ' scanning stops, so no worker starts.
            lnk_AddPath_LinkClicked(Nothing, Nothing)
            Exit Sub
        End If
        SaveSettings()
        ResetCounters() 'Reset the counters
        ' Controls stay locked through both worker stages and are unlocked only in
        ' BackgroundWorker2_RunWorkerCompleted.
        LockCtls(False)
        Validate_All()
        Timer1.Enabled = True
        Status = ModuleLoader.DecryptString(18078)
        ' The cast to Byte needs an item to be selected, because a SelectedIndex of -1 is outside
        ' the Byte range and throws.
        vDateOption = CByte(Me.cmb_DateOptions.SelectedIndex)
        My.Settings.Save()
        If opt_MusicDuplicates.Checked = True Then
            vFileMask = ModuleLoader.DecryptString(18098)
        Else
            vFileMask = cmb_Mask.Text
            ' Keeps the text after the first occurrence of the separator string, then removes a
            ' second string and trims. If the separator is absent, IndexOf gives -1, so
            ' Substring(0) keeps the whole text.
            vFileMask = vFileMask.Substring(vFileMask.IndexOf(ModuleLoader.DecryptString(18124)) + 1).Replace(ModuleLoader.DecryptString(18130), "").Trim
        End If
        'Scan The Selected Paths for FIles
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim SingleMask As String = ""
        Dim MaskList As String() = Nothing

        ' When vFileMask contains this string, each folder is scanned once with one fixed pattern.
        ' Otherwise the mask is split into patterns and each folder is scanned once per pattern.
        If vFileMask.Contains(ModuleLoader.DecryptString(18136)) Then
            SingleMask = ModuleLoader.DecryptString(18146)
        Else
            SingleMask = ""
            ' A limit of -1 keeps all pieces, and Binary comparison matches the delimiter
            ' case-sensitively.
            MaskList = Split(vFileMask, ModuleLoader.DecryptString(18156), -1, CompareMethod.Binary)
        End If

        ' BeginLoadData suspends notifications, index upkeep and constraints while rows are added.
        ' EndLoadData restores them before the table is queried in the completion handler.
        FilesDb.BeginLoadData()
        'Scan the Selected folders for the Selected Files
        For x As Int16 = 0 To lst_Folders.Items.Count - 1
            ' In the mask-list branch this is True only for each search folder's first ScanPath
            ' call, so its folders are counted once. In the single-pattern branch it stays True.
            vCountFolders = True
            If SingleMask = String.Empty Then
                For Each item As String In MaskList
                    ScanPath(CStr(lst_Folders.Items(x)), item)
                    vCountFolders = False
                Next
            Else
                ScanPath(CStr(lst_Folders.Items(x)), SingleMask)
            End If
        Next
        FilesDb.EndLoadData()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim SortExpression As String = ""
        Dim dv() As DataRow = Nothing
        vFinish = Now
        ' TimeSpan text looks like "00:01:23.4567890". The last colon is at index 5, so
        ' Substring(0, 8) keeps "00:01:23" and drops the fractional seconds.
        Me.lblTime.Text = (vFinish - vStart).ToString.Substring(0, (vFinish - vStart).ToString.LastIndexOf(":"c) + 3)
        Me.lblStatus.Text = ModuleLoader.DecryptString(18162) & CStr(vTotalFiles) & ModuleLoader.DecryptString(18182) & CStr(vTotalFolders)
        Timer1.Enabled = False
        Me.Timer2.Enabled = True
        If opt_ByteByByte.Checked = True Then
            SortExpression = ModuleLoader.DecryptString(18212)
            If Me.chk_bFileName.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18224)
            If chk_bFileExt.Checked = True Then SortExpression = SortExpression & ModuleLoader.DecryptString(18248)
            If Me.chk_bDateTime.Checked Then SortExpression += ModuleLoader.DecryptString(18260)
            ' Select with an empty filter returns every row, and the second argument is the sort
            ' order, so SortExpression is built for it here and in the branches below.
            dv = FilesDb.Select("", SortExpression)
        ElseIf Me.opt_CRC32.Checked Then
            ' CRC32 mode appends one more fixed key after the optional keys chosen here, so its
            ' sort always ends with that key.
            SortExpression = ModuleLoader.DecryptString(18282)
            If Me.chk_cFileExt.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18294)
            If Me.chk_cDateTime.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18306)
            If Me.chk_cZipArchives.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18328)
            dv = FilesDb.Select("", SortExpression & ModuleLoader.DecryptString(18340))
        ElseIf opt_MusicDuplicates.Checked = True Then
            UpdateMp3WmaTags()
            ' Music mode sorts by one fixed expression and takes no optional keys, unlike the
            ' other modes.
            dv = FilesDb.Select("", ModuleLoader.DecryptString(18352))
        ElseIf opt_SameFileName.Checked = True Then
            If Me.chk_sFileName.Checked Then SortExpression = ModuleLoader.DecryptString(18396)
            ' IIf adds the separator only when SortExpression is already non-empty, so the
            ' expression never starts with one. With no box checked the sort is empty and rows
            ' keep table order.
            If Me.chk_sFileExt.Checked Then SortExpression += IIf(Len(SortExpression) > 0, ModuleLoader.DecryptString(18418), "") & ModuleLoader.DecryptString(18424)
            If Me.chk_sFileSize.Checked Then SortExpression += IIf(Len(SortExpression) > 0, ModuleLoader.DecryptString(18434), "") & ModuleLoader.DecryptString(18440)
            If Me.chk_sDateTime.Checked Then SortExpression += IIf(Len(SortExpression) > 0, ModuleLoader.DecryptString(18452), "") & ModuleLoader.DecryptString(18458)
            dv = FilesDb.Select("", SortExpression)
        ElseIf opt_PatternDuplicates.Checked Then
            SortExpression = ModuleLoader.DecryptString(18478)
            If Me.chk_pFileExt.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18492)
            If Me.chk_pFileSize.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18504)
            If chk_pDateTime.Checked Then SortExpression = SortExpression & ModuleLoader.DecryptString(18518)
            dv = FilesDb.Select("", SortExpression)
        End If
        ' FilesDb is disposed once its rows are in dv, and the second worker receives only that
        ' array.
        FilesDb.Dispose()
        FlushMemory()
        'Start background Worker for Duplicate File Search
        BackgroundWorker2.RunWorkerAsync(dv)
    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim Rows As DataRow() = CType(e.Argument, DataRow())
        ' The branch order matches the completion handler's, so each search routine receives rows
        ' sorted for its own mode.
        If opt_ByteByByte.Checked = True Then
            'Do a byte comparison of the files
            SearchByteByByte(Rows)
        ElseIf Me.opt_CRC32.Checked Then
            SearchCrc32(Rows)
        ElseIf Me.opt_MusicDuplicates.Checked = True Then
            SearchMp3orWma(Rows)
        ElseIf Me.opt_SameFileName.Checked = True Then
            SearchSimilarNames(Rows)
        ElseIf Me.opt_PatternDuplicates.Checked = True Then
            PatternSearch(Rows)
        End If
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.Timer2.Enabled = False
        ' DoCancel only selects which progress message appears. The rest of the handler still
        ' binds and shows whatever DupesDb holds.
        If DoCancel Then
            lblProgress.Text = ModuleLoader.DecryptString(18540)
        Else
            lblProgress.Text = ModuleLoader.DecryptString(18592)
        End If
        vFinish = Now
        lblTime.Text = (vFinish - vStart).ToString.Substring(0, (vFinish - vStart).ToString.LastIndexOf(":"c) + 3)
        Me.lblStatus.Text = ModuleLoader.DecryptString(18652) & CStr(vDupesCnt) & ModuleLoader.DecryptString(18694) & ConvertFileSizeAuto(vDupesSize) & ModuleLoader.DecryptString(18754) & CStr(vTotalFiles) & ModuleLoader.DecryptString(18780) & CStr(vTotalFolders)
        ' The row template is set before binding so that rows created by the binding get the
        ' thumbnail or plain height.
        If Me.m_thumbnail.Checked Then
            Me.ResultList.RowTemplate.Height = 60
        Else
            Me.ResultList.RowTemplate.Height = 22
        End If
        Me.ResultList.SuspendLayout()
        Me.ResultList.DataSource = DupesDb
        Me.ResultList.ResumeLayout()
        AssignNames()
        BackgroundWorker3.RunWorkerAsync()
        LockCtls(True)
        FlushMemory()
        Status = ModuleLoader.DecryptString(18810)
        Me.ResultList.Refresh()
        ' The empty-result message appears after the grid is bound and refreshed, so the empty
        ' grid is already shown behind it.
        If DupesDb.Rows.Count = 0 Then
            NewMsgBox(ModuleLoader.DecryptString(18826), vbOKOnly)
        End If
    End Sub
End Class
