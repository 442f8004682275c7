' Prepares the duplicate-finder form when it loads. It first wires the drop-down menus, sets the
' Krypton palette font sizes, and picks the title, caption and enabled search engines from the
' current IntelliLock license state. It then restores saved search folders, exclusions, filters,
' the engine choice, per-engine options, panel states, colors, size format and skin from
' My.Settings, sizes and centers the window, and resets counters. Most stages sit in their own Try
' block, so a failure skips only the rest of that block.
Imports ComponentFactory.Krypton.Toolkit
Imports IntelliLock.Licensing
Imports Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Private Sub MainFrm_Load(sender As Object, e As EventArgs)
        ' Receives the character count returned by GetWindowsDirectory, used to trim the WinDir
        ' buffer.
        Dim num As Integer

        Try
            opt_MatchingFiles.Visible = False

            ' ctx_Mark is attached to two items, so both open the same menu instance.
            m_action.DropDown = ctx_Action
            t_MarkEasy.DropDown = ctx_Mark
            ' Both items share one ctx_Mark menu.
            btn_QuickMark.DropDown = ctx_Mark

            ' The 8.5 base font size is set on seven built-in palettes before KM.GlobalPaletteMode
            ' is restored further down, so whichever of these skins is selected uses that size.
            KryptonManager.PaletteOffice2007Black.BaseFontSize = 8.5F
            KryptonManager.PaletteOffice2010Black.BaseFontSize = 8.5F
            KryptonManager.PaletteOffice2007Blue.BaseFontSize = 8.5F
            KryptonManager.PaletteOffice2010Blue.BaseFontSize = 8.5F
            KryptonManager.PaletteOffice2007Silver.BaseFontSize = 8.5F
            KryptonManager.PaletteOffice2010Silver.BaseFontSize = 8.5F
            KryptonManager.PaletteSparkleBlue.BaseFontSize = 8.5F

            ' There are three branches: licenses with expiration days enabled, licensed status,
            ' and any other status, which shows NagFrm first.
            If EvaluationMonitor.CurrentLicense.ExpirationDays_Enabled Then

                If EvaluationMonitor.CurrentLicense.LicenseStatus = LicenseStatus.EvaluationMode Then

                    ' The first LicenseInformation entry is compared with a decrypted string. On a
                    ' match the music and pattern engines are disabled, given extra text, and the
                    ' register and buy items are relabeled. Otherwise only the title changes and
                    ' the buy item is hidden.
                    If EvaluationMonitor.CurrentLicense.LicenseInformation.GetByIndex(0).ToString() = ModuleLoader.DecryptString(14340) Then
                        Me.Text = ModuleLoader.DecryptString(14354)

                        opt_MusicDuplicates.Enabled = False
                        opt_PatternDuplicates.Enabled = False

                        opt_PatternDuplicates.Values.ExtraText = ModuleLoader.DecryptString(14432)
                        opt_MusicDuplicates.Values.ExtraText = ModuleLoader.DecryptString(14496)

                        m_Register.Text = ModuleLoader.DecryptString(14560)
                        m_BuyNow.Text = ModuleLoader.DecryptString(14596)
                    Else
                        Me.Text = ModuleLoader.DecryptString(14644)
                        m_BuyNow.Visible = False
                    End If

                    ' The caption joins a decrypted prefix, the major version, a decrypted
                    ' separator and the minor version, so version 3.2 yields prefix & "3" &
                    ' separator & "2".
                    Me.TextExtra = ModuleLoader.DecryptString(14718) & CStr(My.Application.Info.Version.Major) & ModuleLoader.DecryptString(14770) & CStr(My.Application.Info.Version.Minor)

                Else

                    ' ShowDialog blocks until the nag form closes, so the title and caption are
                    ' set only afterward.
                    My.Forms.NagFrm.ShowDialog()

                    Me.Text = ModuleLoader.DecryptString(14776)
                    Me.TextExtra = ModuleLoader.DecryptString(14850) & CStr(My.Application.Info.Version.Major) & ModuleLoader.DecryptString(14904) & CStr(My.Application.Info.Version.Minor)

                End If

            ElseIf EvaluationMonitor.CurrentLicense.LicenseStatus = LicenseStatus.Licensed Then

                ' This repeats the edition test from the evaluation branch, with its own decrypted
                ' strings, for a licensed copy.
                If EvaluationMonitor.CurrentLicense.LicenseInformation.GetByIndex(0).ToString() = ModuleLoader.DecryptString(14910) Then
                    Me.Text = ModuleLoader.DecryptString(14924)

                    opt_MusicDuplicates.Enabled = False
                    opt_PatternDuplicates.Enabled = False

                    opt_PatternDuplicates.Values.ExtraText = ModuleLoader.DecryptString(15002)
                    opt_MusicDuplicates.Values.ExtraText = ModuleLoader.DecryptString(15066)

                    m_Register.Text = ModuleLoader.DecryptString(15130)
                    m_BuyNow.Text = ModuleLoader.DecryptString(15166)
                Else
                    Me.Text = ModuleLoader.DecryptString(15214)
                    m_BuyNow.Visible = False
                End If

                Me.TextExtra = ModuleLoader.DecryptString(15288) & CStr(My.Application.Info.Version.Major) & ModuleLoader.DecryptString(15334) & CStr(My.Application.Info.Version.Minor)

            Else

                ' Any status other than the two handled above also gets the modal nag form before
                ' the title is set.
                My.Forms.NagFrm.ShowDialog()

                Me.Text = ModuleLoader.DecryptString(15340)
                Me.TextExtra = ModuleLoader.DecryptString(15414) & CStr(My.Application.Info.Version.Major) & ModuleLoader.DecryptString(15466) & CStr(My.Application.Info.Version.Minor)

            End If

            ' A 255-space buffer is filled by GetWindowsDirectory, and Mid keeps only the returned
            ' count of characters. If the call returns 0, WinDir becomes an empty string.
            WinDir = Space(255)
            num = GetWindowsDirectory(WinDir, 255)
            WinDir = Mid(WinDir, 1, num)

        Catch ex As Exception

        End Try

        Try
            ' SearchLocation holds comma-separated paths. Empty pieces from leading, trailing or
            ' doubled commas are skipped, so "C:\a,,C:\b," adds two folders.
            For Each location As String In My.Settings.SearchLocation.Split(","c)
                If location <> "" Then
                    lst_Folders.Items.Add(location)
                End If
            Next
        Catch ex As Exception

        End Try

        ' These three assignments sit outside any Try, so an exception here leaves the handler.
        chk_SubFolders.Checked = My.Settings.SubFolders
        chk_SystemFiles.Checked = My.Settings.SystemFiles
        chk_HiddenFiles.Checked = My.Settings.HiddenFiles

        Try
            ' ExcludeLocation uses the same comma format and empty-piece skipping as the search
            ' locations.
            For Each exclusion As String In My.Settings.ExcludeLocation.Split(","c)
                If exclusion <> "" Then
                    lst_Exclusions.Items.Add(exclusion)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            cmb_Mask.Text = My.Settings.FileMask
            cmb_DateOptions.Text = My.Settings.DateOption

            cmb_DateFrom.Text = CStr(My.Settings.DateFrom)
            cmb_DateTo.Text = CStr(My.Settings.DateTo)
            cmb_DateTo.Checked = My.Settings.DateToEnabled

            txt_FileSize1.Text = My.Settings.FileSize1
            txt_FileSize2.Text = My.Settings.FileSize2

            ' Codes 1 to 5 select one engine radio. Any other value leaves the selection as
            ' designed.
            Select Case My.Settings.SearchEngine
                Case 1
                    opt_ByteByByte.Checked = True
                Case 2
                    opt_CRC32.Checked = True
                Case 3
                    opt_MusicDuplicates.Checked = True
                Case 4
                    opt_SameFileName.Checked = True
                Case 5
                    opt_PatternDuplicates.Checked = True
            End Select

            ' This runs after the engine radio is set, so the layout matches the restored engine.
            SetSearchLayout()

            chk_bFileName.Checked = My.Settings.chk_bFileName
            txt_bFileName.Value = My.Settings.num_bFileName
            chk_bFileExt.Checked = My.Settings.chk_bFileExt
            chk_bDateTime.Checked = My.Settings.chk_bDateTime

            chk_cFileName.Checked = My.Settings.chk_cFileName
            txt_cFileName.Value = My.Settings.num_cFileName
            chk_cFileExt.Checked = My.Settings.chk_cFileExt
            chk_cDateTime.Checked = My.Settings.chk_cDateTime
            chk_cZipArchives.Checked = My.Settings.chk_cZipArchives

            chk_mTitle.Checked = My.Settings.chk_mTitle
            txt_mTitle.Value = My.Settings.num_mTitle
            chk_mArtist.Checked = My.Settings.chk_mArtist
            txt_mArtist.Value = My.Settings.num_mArtist
            chk_mAlbum.Checked = My.Settings.chk_mAlbum
            txt_mAlbum.Value = My.Settings.num_mAlbum

            chk_sFileName.Checked = My.Settings.chk_sFileName
            txt_sFileName.Value = My.Settings.num_sFileName
            chk_sFileExt.Checked = My.Settings.chk_sFileExt
            chk_sFileSize.Checked = My.Settings.chk_sFileSize
            chk_sDateTime.Checked = My.Settings.chk_sDateTime

            txt_pPatern.Text = My.Settings.txt_pPattern
            chk_pFileExt.Checked = My.Settings.chk_pFileExt
            chk_pFileSize.Checked = My.Settings.chk_pFileSize
            chk_pDateTime.Checked = My.Settings.chk_pDateTime

            ' Checked is set to the opposite of the saved orientation and then clicked, so the
            ' click handler runs once at load. The preview arrow logic below reads btn_tp1.Checked
            ' after this click.
            btn_tp1.Checked = Not My.Settings.PreviewOrientation
            btn_tp1.PerformClick()

            ' The saved flag is assigned straight to Collapsed, so True means collapsed. A
            ' collapsed group shows a down arrow and an expanded one an up arrow, and the next two
            ' groups follow the same pattern.
            grp_Exclusions.Collapsed = My.Settings.ShowExclusion
            If grp_Exclusions.Collapsed Then
                btn_ExclusionPanel.Type = PaletteButtonSpecStyle.ArrowDown
            Else
                btn_ExclusionPanel.Type = PaletteButtonSpecStyle.ArrowUp
            End If

            grp_Filters.Collapsed = My.Settings.ShowFilters
            If grp_Filters.Collapsed Then
                btn_FilterPanel.Type = PaletteButtonSpecStyle.ArrowDown
            Else
                btn_FilterPanel.Type = PaletteButtonSpecStyle.ArrowUp
            End If

            grp_SearchEngine.Collapsed = My.Settings.ShowSearchEngine
            If grp_SearchEngine.Collapsed Then
                btn_SearchEngine.Type = PaletteButtonSpecStyle.ArrowDown
            Else
                btn_SearchEngine.Type = PaletteButtonSpecStyle.ArrowUp
            End If

            ' The search options panel uses right and left arrows instead of down and up.
            grp_SearchOptions.Collapsed = My.Settings.ShowSearchPanel
            If grp_SearchOptions.Collapsed Then
                btn_Search_Panel.Type = PaletteButtonSpecStyle.ArrowRight
            Else
                btn_Search_Panel.Type = PaletteButtonSpecStyle.ArrowLeft
            End If

            ' The preview arrow depends on both the collapse state and the orientation: collapsed
            ' shows up or left, expanded shows down or right.
            grp_Preview.Collapsed = My.Settings.ShowPreviewPanel
            If grp_Preview.Collapsed Then
                If btn_tp1.Checked Then
                    btn_Preview.Type = PaletteButtonSpecStyle.ArrowUp
                Else
                    btn_Preview.Type = PaletteButtonSpecStyle.ArrowLeft
                End If
            Else
                If btn_tp1.Checked Then
                    btn_Preview.Type = PaletteButtonSpecStyle.ArrowDown
                Else
                    btn_Preview.Type = PaletteButtonSpecStyle.ArrowRight
                End If
            End If

            ' When the preview panel is not collapsed, the splitter is placed at 280 or 720
            ' depending on the orientation.
            If Not My.Settings.ShowPreviewPanel Then
                If btn_tp1.Checked Then
                    Split2.SplitterDistance = 280
                Else
                    Split2.SplitterDistance = 720
                End If
            End If

            Me.TopMost = My.Settings.AlwaysOnTop
            m_AlwaysOnTop.Checked = My.Settings.AlwaysOnTop

            m_grp_color1.BackColor = My.Settings.GroupColor1
            ' Each menu item gets a swatch image built from its restored color.
            m_grp_color1.Image = CreateBoxImg(m_grp_color1.BackColor, 0)
            m_grp_color2.BackColor = My.Settings.GroupColor2
            m_grp_color2.Image = CreateBoxImg(m_grp_color2.BackColor, 0)

            ' Clicking the matching menu item runs its handler, as a user click would. Code 5 is
            ' bytes and 1 is automatic. Codes outside 1 to 5 trigger no click.
            Select Case My.Settings.FileSizeFormat
                Case 5
                    m_ShowInBytes.PerformClick()
                Case 1
                    m_Automatic.PerformClick()
                Case 2
                    m_ShowInGB.PerformClick()
                Case 3
                    m_ShowInMB.PerformClick()
                Case 4
                    m_ShowInKB.PerformClick()
            End Select

            ' The stored integer is cast directly to a PaletteModeManager value.
            KM.GlobalPaletteMode = CType(My.Settings.SelectedSkin, PaletteModeManager)

            ' Sizes below 50 fall back to 150 and are stored as strings, so 30 becomes "150" and
            ' 200 stays "200".
            If My.Settings.PHeight >= 50 Then
                pHeight = CStr(My.Settings.PHeight)
            Else
                pHeight = CStr(150)
            End If

            If My.Settings.PWidth >= 50 Then
                pWidth = CStr(My.Settings.PWidth)
            Else
                pWidth = CStr(150)
            End If

            ' The window always opens at 800 by 600, is restored if minimized, and is centered.
            Me.Width = 800
            Me.Height = 600

            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

            Me.CenterToScreen()

            ResetCounters()

        Catch ex As Exception
            ' An exception anywhere in this block returns early and skips all later steps,
            ' including ResetCounters.
            Return
        End Try
    End Sub
End Class
