Imports System.IO
Imports Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " Code I Added (Not In Designer) "
    Private Const SEE_MASK_INVOKEIDLIST As Integer = 12
#End Region

#Region "Save Session"

    Private Sub m_SaveSession_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim D, Y2, Z2 As Integer
        Dim MaxCount, MaxCount2 As Integer
        Dim R As String

        ' Leaves before any dialog is shown when this check returns True.
        If ModuleLoader.CheckModuleMarker(40) Then Exit Sub
        ' Clears the previous name so the dialog never offers the last saved path.
        GetSaveFileDialog(Me).FileName = ""
        GetSaveFileDialog(Me).Filter = ModuleLoader.DecryptString(8712)
        ' On cancel, nothing is written and the control state is left unchanged.
        If GetSaveFileDialog(Me).ShowDialog() = DialogResult.Cancel Then Exit Sub
        Try
            ' Called with False before writing and with True on both the success and the error
            ' path, so every exit after this point restores it.
            SetControlsLocked(Me, False)
            ' Using closes the file even when a write throws. Lines already written stay in
            ' the file.
            Using O As New StreamWriter(CStr(GetSaveFileDialog(Me).FileName))
                R = String.Empty
                ' Every folder is followed by a separator, including the last. An empty list
                ' gives an empty value, because a MaxCount of -1 skips the loop.
                MaxCount = GetFoldersList(Me).Items.Count - 1
                For D = 0 To MaxCount
                    R = CStr(R & GetFoldersList(Me).Items(D) & ModuleLoader.DecryptString(8786))
                Next
                O.WriteLine(ModuleLoader.DecryptString(8792) & R)
                O.WriteLine(ModuleLoader.DecryptString(8816) & CStr(GetSubFoldersCheckBox(Me).Checked))

                R = String.Empty
                MaxCount = GetExclusionsList(Me).Items.Count - 1
                For D = 0 To MaxCount
                    R = CStr(R & GetExclusionsList(Me).Items(D) & ModuleLoader.DecryptString(8842))
                Next
                O.WriteLine(ModuleLoader.DecryptString(8848) & R)

                'Start With Settings
                O.WriteLine(ModuleLoader.DecryptString(8874) & CStr(GetSystemFilesCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(8902) & CStr(chk_HiddenFiles.Checked))
                O.WriteLine(ModuleLoader.DecryptString(8930) & GetMaskComboBox(Me).Text)
                O.WriteLine(ModuleLoader.DecryptString(8952) & cmb_DateOptions.Text)
                O.WriteLine(ModuleLoader.DecryptString(8966) & GetDateFromComboBox(Me).Text)
                O.WriteLine(ModuleLoader.DecryptString(8988) & GetDateToComboBox(Me).Text)
                O.WriteLine(ModuleLoader.DecryptString(9006) & CStr(cmb_DateTo.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9030) & GetFileSize1TextBox(Me).Text)
                O.WriteLine(ModuleLoader.DecryptString(9060) & GetFileSize2TextBox(Me).Text)

                R = String.Empty
                ' Only the first checked option is saved. If none is checked, the value after
                ' the key is empty.
                If GetByteByByteOption(Me).Checked Then
                    R = ModuleLoader.DecryptString(9086)
                ElseIf GetCrc32Option(Me).Checked Then
                    R = ModuleLoader.DecryptString(9092)
                ElseIf GetMusicDuplicatesOption(Me).Checked Then
                    R = ModuleLoader.DecryptString(9098)
                ElseIf GetSameFileNameOption(Me).Checked Then
                    R = ModuleLoader.DecryptString(9104)
                ElseIf GetPatternDuplicatesOption(Me).Checked Then
                    R = ModuleLoader.DecryptString(9110)
                End If
                O.WriteLine(ModuleLoader.DecryptString(9116) & R)

                O.WriteLine(ModuleLoader.DecryptString(9146) & CStr(chk_bFileName.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9170) & GetBFileNameTextBox(Me).Value.ToString())
                O.WriteLine(ModuleLoader.DecryptString(9208) & CStr(GetBFileExtCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9238) & CStr(GetBDateTimeCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9262) & CStr(GetCFileNameCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9286) & CStr(GetCFileNameTextBox(Me).Value))
                O.WriteLine(ModuleLoader.DecryptString(9316) & CStr(chk_cFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9346) & CStr(GetCDateTimeCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9370) & CStr(GetCZipArchivesCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9400) & CStr(chk_mArtist.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9420) & CStr(GetMArtistTextBox(Me).Value))
                O.WriteLine(ModuleLoader.DecryptString(9454) & CStr(GetMTitleCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9472) & CStr(GetMTitleTextBox(Me).Value))
                O.WriteLine(ModuleLoader.DecryptString(9504) & CStr(GetMAlbumCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9522) & CStr(GetMAlbumTextBox(Me).Value))
                O.WriteLine(ModuleLoader.DecryptString(9554) & CStr(GetSFileNameCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9578) & CStr(GetSFileNameTextBox(Me).Value))
                O.WriteLine(ModuleLoader.DecryptString(9616) & CStr(chk_sFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9646) & CStr(chk_sFileSize.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9670) & CStr(GetSDateTimeCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9702) & GetPPatternTextBox(Me).Text)
                O.WriteLine(ModuleLoader.DecryptString(9722) & CStr(GetPFileExtCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9752) & CStr(chk_pFileSize.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9784) & CStr(GetPDateTimeCheckBox(Me).Checked))
                O.WriteLine(ModuleLoader.DecryptString(9808) & GetStatusLabel(Me).Text)

                'Start Saving Dupe Info
                MaxCount = DupesDb.Rows.Count - 1
                ' Result rows follow the settings lines. Anything that reads the file must
                ' expect the settings in this exact order.
                For Y2 = 0 To MaxCount
                    ' Stops writing further rows. The file still closes normally, and the
                    ' success text is still shown.
                    If DoCancel Then Exit For
                    ' Runs every 100 rows so the window stays responsive and DoCancel can
                    ' change mid-save. For example, 250 rows update the label at rows 0, 100
                    ' and 200.
                    If Y2 Mod 100 = 0 Then
                        Application.DoEvents()
                        GetProgressLabel(Me).Text = ModuleLoader.DecryptString(9826) & CStr(Y2) & ModuleLoader.DecryptString(9892) & CStr(DupesDb.Rows.Count - 1) & ModuleLoader.DecryptString(9898)
                    End If
                    R = String.Empty
                    MaxCount2 = DupesDb.Columns.Count - 1
                    For Z2 = 0 To MaxCount2
                        ' Each cell is followed by the separator, the last one included. A
                        ' DBNull cell is written as an empty string.
                        R = R & DupesDb.Rows(Y2)(Z2).ToString() & ModuleLoader.DecryptString(9904)
                    Next
                    O.WriteLine(R)
                Next
            End Using

            GetProgressLabel(Me).Text = ModuleLoader.DecryptString(9910)
            SetControlsLocked(Me, True)
        Catch ms As Exception
            ' Writes the details to the error log instead of rethrowing, so a failed save only
            ' changes the progress label.
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), Err.Description, Err.GetException().ToString(), "")
            GetProgressLabel(Me).Text = ModuleLoader.DecryptString(9966) & Space(5)
            SetControlsLocked(Me, True)
        End Try
    End Sub

#End Region

#Region " Code I Removed (Designer) "

#End Region

#Region "Export"
    Private Sub m_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetExportForm(My.Forms).ShowDialog()
    End Sub
#End Region

#Region "Themes"

    Private Sub m_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_close.Click
        Me.Close()
    End Sub

    Private Sub m_Black1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' GlobalPaletteMode on the manager restyles every Krypton control that uses the global
        ' palette, not just this form.
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2007Black
    End Sub

    Private Sub m_Black2_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Black
    End Sub

    Private Sub m_Blue1_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2007Blue
    End Sub

    Private Sub m_Blue2_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Blue
    End Sub

    Private Sub m_Silver1_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2007Silver
    End Sub

    Private Sub m_Silver2_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
    End Sub

    Private Sub m_Sparkle_Click(ByVal sender As Object, ByVal e As EventArgs)
        KM.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.SparkleBlue
    End Sub

    Private Sub m_Thumb_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
#End Region

#Region "Preview"
    Private Sub m_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_preview.Click
        ShowPreview(GetPreviewTarget(Me))
    End Sub
#End Region

#Region "Always on Top"
    Private Sub m_AlwaysOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu check is flipped first, and both TopMost and the saved setting are taken
        ' from it, so all three always agree.
        GetAlwaysOnTopMenuItem(Me).Checked = Not GetAlwaysOnTopMenuItem(Me).Checked
        Me.TopMost = GetAlwaysOnTopMenuItem(Me).Checked

        SetAlwaysOnTopSetting(My.Settings, GetAlwaysOnTopMenuItem(Me).Checked)
    End Sub
#End Region

End Class
