' Handles the search panel of the duplicates form. It shows only the option controls that belong
' to the checked search mode, enables each name or tag text box from its check box, and keeps the
' folder and exclusion lists filled through the folder dialog. The Search and Cancel buttons hand
' off to the toolbar buttons. The two timer handlers turn the shared counters and the
' vStart/vFinish times into progress text. Collapsing the options group fixes the splitter, and
' Split1.Tag holds the width to go back to when it is expanded.
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm



    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Save all the settings
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Each group of option controls is visible only while its mode button is checked. The calls
    ''' are wrapped in SuspendLayout/ResumeLayout so the table panel lays itself out once, not once
    ''' for every Visible change.
    ''' </summary>
    Private Sub SetSearchLayout()
        Me.tbl_SearchEngine.SuspendLayout()

        'Byte by byte options
        chk_bFileExt.Visible = opt_ByteByByte.Checked
        chk_bFileName.Visible = opt_ByteByByte.Checked
        chk_bDateTime.Visible = opt_ByteByByte.Checked
        txt_bFileName.Visible = opt_ByteByByte.Checked

        'CRC32 options
        chk_cFileName.Visible = opt_CRC32.Checked
        txt_cFileName.Visible = opt_CRC32.Checked
        chk_cFileExt.Visible = opt_CRC32.Checked
        chk_cDateTime.Visible = opt_CRC32.Checked
        chk_cZipArchives.Visible = opt_CRC32.Checked

        'Get the layout for the music match
        chk_mAlbum.Visible = opt_MusicDuplicates.Checked
        chk_mArtist.Visible = opt_MusicDuplicates.Checked
        chk_mTitle.Visible = opt_MusicDuplicates.Checked
        txt_mAlbum.Visible = opt_MusicDuplicates.Checked
        txt_mArtist.Visible = opt_MusicDuplicates.Checked
        txt_mTitle.Visible = opt_MusicDuplicates.Checked

        'Same file name options
        chk_sFileName.Visible = opt_SameFileName.Checked
        chk_sFileExt.Visible = opt_SameFileName.Checked
        chk_sFileSize.Visible = opt_SameFileName.Checked
        chk_sDateTime.Visible = opt_SameFileName.Checked
        txt_sFileName.Visible = opt_SameFileName.Checked

        'The pattern search options
        lbl_pFileName.Visible = opt_PatternDuplicates.Checked
        txt_pPatern.Visible = opt_PatternDuplicates.Checked
        chk_pFileExt.Visible = opt_PatternDuplicates.Checked
        chk_pFileSize.Visible = opt_PatternDuplicates.Checked
        chk_pDateTime.Visible = opt_PatternDuplicates.Checked

        'Matching files options
        lst_MatchFiles.Visible = opt_MatchingFiles.Checked
        tlb_AddFiles.Visible = opt_MatchingFiles.Checked

        Me.tbl_SearchEngine.ResumeLayout()
    End Sub

    ''' <summary>
    ''' This and the other CheckedChanged handlers below enable a text box only while its check box
    ''' is ticked. Unticking disables the box but keeps the text in it.
    ''' </summary>
    Private Sub chk_bFileName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_bFileName.Enabled = Me.chk_bFileName.Checked
    End Sub

    Private Sub chk_cFileName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_cFileName.Enabled = Me.chk_cFileName.Checked
    End Sub

    Private Sub chk_mTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_mTitle.Enabled = Me.chk_mTitle.Checked
    End Sub

    Private Sub chk_mArtist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_mArtist.Enabled = Me.chk_mArtist.Checked
    End Sub

    Private Sub chk_mAlbum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_mAlbum.Enabled = Me.chk_mAlbum.Checked
    End Sub

    Private Sub chk_sFileName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txt_sFileName.Enabled = Me.chk_sFileName.Checked
    End Sub

    Private Sub lnk_AddPath_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Select the folder wanted for scan
        Me.FD.ShowNewFolderButton = False
        ' Cancelling the dialog leaves the list as it was.
        If Me.FD.ShowDialog() = DialogResult.OK Then
            ' FindStringExact returns -1 when no item matches, and the match ignores case. A
            ' folder already in the list is skipped quietly, with no tooltip.
            If Me.lst_Folders.ListBox.FindStringExact(Me.FD.SelectedPath) <> -1 Then
                Exit Sub
            End If
            Me.lst_Folders.Items.Add(Me.FD.SelectedPath)
            ' The balloon tooltip sits on the list control and has the added path as its title, so
            ' hovering over the list shows the folder added last.
            Me.ToolTip1.IsBalloon = True
            Me.ToolTip1.ToolTipTitle = Me.FD.SelectedPath
            Me.ToolTip1.SetToolTip(Me.lst_Folders, "Folder added to the search list")
            Me.ToolTip1.Active = True
        End If
    End Sub

    Private Sub lnk_Remove_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Remove the selected paths from the listbox
        For i As Int16 = Me.lst_Folders.SelectedItems.Count - 1 To 0 Step -1
            Me.lst_Folders.ListBox.Items.Remove(Me.lst_Folders.SelectedItems(i))
        Next
    End Sub

    Private Sub lnk_eAddPath_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Add a new folder to the exceptions list
        Me.FD.ShowNewFolderButton = False
        If Me.FD.ShowDialog() = DialogResult.OK Then
            ' No duplicate check is made here, so the same folder can appear more than once in the
            ' exclusions.
            Me.lst_Exclusions.ListBox.Items.Add(Me.FD.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' Only the single SelectedItem is removed, even when several rows are selected.
    ''' </summary>
    Private Sub lnk_eRemove_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Remove a folder from the exceptions list
        Me.lst_Exclusions.ListBox.Items.Remove(Me.lst_Exclusions.ListBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' Index 0 hides both date pickers and their labels. Any other index shows all four, so a range
    ''' can be entered.
    ''' </summary>
    Private Sub cmb_Date_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Display situable controls for date ranges
        If cmb_DateOptions.SelectedIndex = 0 Then
            cmb_DateFrom.Visible = False
            cmb_DateTo.Visible = False
            lbl_From.Visible = False
            lbl_To.Visible = False
        Else
            cmb_DateFrom.Visible = True
            cmb_DateTo.Visible = True
            lbl_From.Visible = True
            lbl_To.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' PerformClick raises the toolbar button's Click event, so the panel button and the toolbar
    ''' run the same search code.
    ''' </summary>
    Private Sub btn_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Start the search according to the layout selected
        t_btn_Scan.PerformClick()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Cancel the search
        t_btn_cancel.PerformClick()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        vFinish = Date.Now
        lblProgress.Text = vCurrentFolder
        ' TimeSpan.ToString gives a form like "00:01:05.1234567". Cutting at the last ':' plus 3
        ' keeps the text up to the whole seconds: the last ':' is at index 5, so 8 characters are
        ' kept, giving "00:01:05".
        lblTime.Text = vFinish.Subtract(vStart).ToString.Substring(0, vFinish.Subtract(vStart).ToString.LastIndexOf(":"c) + 3)
        lblStatus.Text = "Scanning " & vTotalFiles & " Files in " & vTotalFolders
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        vFinish = Date.Now
        lblTime.Text = vFinish.Subtract(vStart).ToString.Substring(0, vFinish.Subtract(vStart).ToString.LastIndexOf(":"c) + 3)
        ' In VB, "/" divides in floating point, and {0:0} rounds to a whole percent. For example,
        ' 37 / 150 * 100 = 24.67 shows as "25".
        lblProgress.Text = "Analysing " & vCurrentNo & "/" & vTotalFiles & " (" & String.Format("{0:0}", vCurrentNo / vTotalFiles * 100) & "%) Files in "
        ' vDupesSize goes through ConvertFileSizeAuto before display, while the counts are shown
        ' as plain numbers.
        lblStatus.Text = "Found " & vDupesCnt & " Duplicates (" & ConvertFileSizeAuto(vDupesSize) & ") - Scanned " & vTotalFiles & " Files, Folders: " & vTotalFolders
    End Sub

#Region "Search Options Panel"
    ''' <summary>
    ''' IsSplitterFixed works as the collapsed flag. Collapsing saves the current width in Tag, then
    ''' shrinks and locks Panel1 at the group's preferred width. Expanding unlocks the splitter,
    ''' restores the 275 minimum, and puts back the saved width if it is above 275, or 275
    ''' otherwise. For example, a width of 400 before collapsing comes back as 400.
    ''' </summary>
    Private Sub grp_SearchOptions_CollapsedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-----------------------------------
        'HIDE OR SHOW SEARCH OPTIONS
        '-----------------------------------
        Try
            'Suspend Actions
            Split1.SuspendLayout()
            If Split1.IsSplitterFixed Then
                Split1.IsSplitterFixed = False
                Split1.Panel1MinSize = 275
                ' Tag holds the width saved by the last collapse. When no larger value has been
                ' stored, the panel opens at the 275 minimum.
                If Split1.Tag > 275 Then
                    Split1.SplitterDistance = CInt(Split1.Tag)
                Else
                    Split1.SplitterDistance = 275
                End If
            Else
                Split1.IsSplitterFixed = True
                'Save the current distance
                Split1.Tag = Split1.SplitterDistance
                ' The minimum is set to the group's preferred width together with the distance, so
                ' the fixed splitter leaves Panel1 exactly as wide as the collapsed group asks
                ' for.
                Split1.Panel1MinSize = grp_SearchOptions.PreferredSize.Width
                Split1.SplitterDistance = grp_SearchOptions.PreferredSize.Width
            End If
        Catch ex As Exception
        Finally
            ' Layout resumes even when a splitter setter throws.
            Split1.ResumeLayout()
        End Try

    End Sub

#End Region


End Class
