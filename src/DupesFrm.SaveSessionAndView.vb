' Writes the current search session to a user-chosen text file, and handles several small menu
' commands: export, close, theme switching, preview and always-on-top. The save handler locks the
' controls with LockCtls(False) before writing. It then writes one prefixed line for each list and
' each option, followed by one line for each row of DupesDb. Controls are unlocked with
' LockCtls(True) after both success and failure. The theme handlers each assign one Krypton
' palette mode to KM.GlobalPaletteMode, and the always-on-top handler keeps the menu check,
' TopMost and My.Settings.AlwaysOnTop in step.
Imports System.IO
Imports Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm


#Region "Save Session"

    ''' <summary>
    ''' Nothing is written if CheckModuleMarker(40) returns True or the dialog is cancelled. An
    ''' exception anywhere inside the Try is logged, and the controls are still unlocked.
    ''' </summary>
    Private Sub m_SaveSession_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim D, RowNo, ColNo As Integer
        Dim MaxCount, MaxCol As Integer
        Dim R As String

        If ModuleLoader.CheckModuleMarker(40) Then Exit Sub
        ' Clearing FileName stops the dialog from offering the path chosen on an earlier save.
        Me.SaveFileDialog1.FileName = ""
        Me.SaveFileDialog1.Filter = ModuleLoader.DecryptString(8712)
        If Me.SaveFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Try
            LockCtls(False)
            ' Opening a StreamWriter on a path replaces any existing file there. The Using block
            ' closes the file even when a write throws, before the Catch runs.
            Using O As New StreamWriter(Me.SaveFileDialog1.FileName)
                R = String.Empty
                MaxCount = Me.lst_Folders.Items.Count - 1
                For D = 0 To MaxCount
                    ' A separator is appended after every item, so the value ends with a
                    ' separator. For folders A and B the value is A, separator, B, separator. An
                    ' empty list leaves only the prefix on the line.
                    R = CStr(R & Me.lst_Folders.Items(D) & ModuleLoader.DecryptString(8786))
                Next
                ' Every setting line is a fixed prefix followed by its value. Anything that reads
                ' this file depends on these prefixes and on this exact line order.
                O.WriteLine(ModuleLoader.DecryptString(8792) & R)
                O.WriteLine(ModuleLoader.DecryptString(8816) & CStr(Me.chk_SubFolders.Checked))

                R = String.Empty
                MaxCount = Me.lst_Exclusions.Items.Count - 1
                For D = 0 To MaxCount
                    R = CStr(R & Me.lst_Exclusions.Items(D) & ModuleLoader.DecryptString(8842))
                Next
                O.WriteLine(ModuleLoader.DecryptString(8848) & R)

                'Start With Settings
                O.WriteLine(ModuleLoader.DecryptString(8874) & CStr(Me.chk_SystemFiles.Checked))
                ' CStr of a Boolean writes True or False.
                O.WriteLine(ModuleLoader.DecryptString(8902) & CStr(chk_HiddenFiles.Checked))
                O.WriteLine(ModuleLoader.DecryptString(8930) & Me.cmb_Mask.Text)
                O.WriteLine(ModuleLoader.DecryptString(8952) & cmb_DateOptions.Text)
                O.WriteLine(ModuleLoader.DecryptString(8966) & Me.cmb_DateFrom.Text)
                O.WriteLine(ModuleLoader.DecryptString(8988) & Me.cmb_DateTo.Text)
                O.WriteLine(ModuleLoader.DecryptString(9006) & CStr(cmb_DateTo.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9030) & Me.txt_FileSize1.Text)
                O.WriteLine(ModuleLoader.DecryptString(9060) & Me.txt_FileSize2.Text)

                R = String.Empty
                ' Only the first checked option in this chain is recorded. If none is checked, R
                ' stays empty and the line holds only its prefix.
                If Me.opt_ByteByByte.Checked Then
                    R = ModuleLoader.DecryptString(9086)
                ElseIf Me.opt_CRC32.Checked Then
                    R = ModuleLoader.DecryptString(9092)
                ElseIf Me.opt_MusicDuplicates.Checked Then
                    R = ModuleLoader.DecryptString(9098)
                ElseIf Me.opt_SameFileName.Checked Then
                    R = ModuleLoader.DecryptString(9104)
                ElseIf Me.opt_PatternDuplicates.Checked Then
                    R = ModuleLoader.DecryptString(9110)
                End If
                O.WriteLine(ModuleLoader.DecryptString(9116) & R)

                O.WriteLine(ModuleLoader.DecryptString(9146) & CStr(chk_bFileName.Checked))
                ' These numeric values are written with ToString, using the current culture's
                ' number format.
                O.WriteLine(ModuleLoader.DecryptString(9170) & Me.txt_bFileName.Value.ToString())
                O.WriteLine(ModuleLoader.DecryptString(9208) & CStr(Me.chk_bFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9238) & CStr(Me.chk_bDateTime.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9262) & CStr(Me.chk_cFileName.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9286) & CStr(Me.txt_cFileName.Value))
                O.WriteLine(ModuleLoader.DecryptString(9316) & CStr(chk_cFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9346) & CStr(Me.chk_cDateTime.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9370) & CStr(Me.chk_cZipArchives.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9400) & CStr(chk_mArtist.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9420) & CStr(Me.txt_mArtist.Value))
                O.WriteLine(ModuleLoader.DecryptString(9454) & CStr(Me.chk_mTitle.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9472) & CStr(Me.txt_mTitle.Value))
                O.WriteLine(ModuleLoader.DecryptString(9504) & CStr(Me.chk_mAlbum.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9522) & CStr(Me.txt_mAlbum.Value))
                O.WriteLine(ModuleLoader.DecryptString(9554) & CStr(Me.chk_sFileName.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9578) & CStr(Me.txt_sFileName.Value))
                O.WriteLine(ModuleLoader.DecryptString(9616) & CStr(chk_sFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9646) & CStr(chk_sFileSize.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9670) & CStr(Me.chk_sDateTime.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9702) & Me.txt_pPatern.Text)
                O.WriteLine(ModuleLoader.DecryptString(9722) & CStr(Me.chk_pFileExt.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9752) & CStr(chk_pFileSize.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9784) & CStr(Me.chk_pDateTime.Checked))
                O.WriteLine(ModuleLoader.DecryptString(9808) & Me.lblStatus.Text)

                'Start Saving Dupe Info
                MaxCount = DupesDb.Rows.Count - 1
                ' DoCancel is checked before each row. When it is set, the remaining rows are
                ' skipped, the partial file is kept and closed, and the completion text below is
                ' still shown.
                For RowNo = 0 To MaxCount
                    If DoCancel Then Exit For
                    ' Every 100th row (0, 100, 200 and so on), messages are pumped so a cancel
                    ' request and the label update can happen. For 250 rows, this occurs at rows
                    ' 0, 100 and 200. The label shows Rows.Count - 1, which is the last index and
                    ' not the row count.
                    If RowNo Mod 100 = 0 Then
                        Application.DoEvents()
                        Me.lblProgress.Text = ModuleLoader.DecryptString(9826) & CStr(RowNo) & ModuleLoader.DecryptString(9892) & CStr(DupesDb.Rows.Count - 1) & ModuleLoader.DecryptString(9898)
                    End If
                    R = String.Empty
                    MaxCol = DupesDb.Columns.Count - 1
                    For ColNo = 0 To MaxCol
                        ' Each cell is written with ToString followed by the separator, in column
                        ' order, so every data line ends with a separator.
                        R = R & DupesDb.Rows(RowNo)(ColNo).ToString() & ModuleLoader.DecryptString(9904)
                    Next
                    O.WriteLine(R)
                Next
            End Using

            Me.lblProgress.Text = ModuleLoader.DecryptString(9910)
            ' LockCtls(True) runs only after the Using block has closed the file.
            LockCtls(True)
        Catch ex As Exception
            ' The Err object supplies the number, description and exception text of the error that
            ' was just caught.
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), Err.Description, Err.GetException().ToString(), "")
            ' Space(5) adds five trailing spaces to the failure text.
            Me.lblProgress.Text = ModuleLoader.DecryptString(9966) & Space(5)
            LockCtls(True)
        End Try
    End Sub

#End Region


#Region "Export"
    Private Sub m_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The form is shown modally, so this handler returns only after the export form closes.
        My.Forms.ExportFrm.ShowDialog()
    End Sub
#End Region

#Region "Themes"

    Private Sub m_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_close.Click
        Me.Close()
    End Sub

    Private Sub m_Black1_Click(ByVal sender As Object, ByVal e As EventArgs)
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
        ' Reuses the button's click handler, so the menu item and the button share one code path.
        Me.btn_Preview.PerformClick()
    End Sub
#End Region

#Region "Always on Top"
    Private Sub m_AlwaysOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The check state is flipped in code, and TopMost is then taken from it. This keeps the
        ' menu and the window state equal.
        Me.m_AlwaysOnTop.Checked = Not Me.m_AlwaysOnTop.Checked
        Me.TopMost = Me.m_AlwaysOnTop.Checked

        ' The setting is updated on every toggle, so any later save of My.Settings keeps the
        ' latest state.
        My.Settings.AlwaysOnTop = (Me.m_AlwaysOnTop.Checked)
    End Sub
#End Region

End Class
