Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports ICSharpCode.SharpZipLib.Zip
Imports Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm





#Region "General Ops"


    ''' <summary>
    ''' Toggles the preview pane between collapsed and restored. The splitter's Tag holds the
    ''' distance saved on collapse so the restore can put it back. Any exception is swallowed and
    ''' the layout stays as it is.
    ''' </summary>
    Private Sub grp_Preview_CollapsedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Split2 As KryptonSplitContainer = CType(Me.Split2, KryptonSplitContainer)
            Dim FlowPreview As Control = CType(Me.Flow_Preview, Control)
            Dim PreviewGroup As Control = CType(Me.grp_Preview, Control)
            Dim BtnTp1 As ToolStripButton = CType(Me.btn_tp1, ToolStripButton)

            Split2.SuspendLayout()
            Flow_Preview.SuspendLayout()
            ' BtnTp1 checked sizes the collapse by the preview group's height; otherwise by its
            ' width.
            If BtnTp1.Checked Then
                If Split2.IsSplitterFixed Then
                    Split2.IsSplitterFixed = False
                    Split2.Panel2MinSize = 150
                    Split2.SplitterDistance = CInt(Split2.Tag)
                Else
                    Split2.IsSplitterFixed = True
                    ' Save the distance before it is overwritten; the restore branch reads it back
                    ' from Tag.
                    Split2.Tag = Split2.SplitterDistance
                    ' Lower Panel2MinSize before moving the splitter, so the new distance fits the
                    ' panel's minimum.
                    Split2.Panel2MinSize = PreviewGroup.PreferredSize.Height
                    Split2.SplitterDistance = Me.Height - PreviewGroup.PreferredSize.Height
                End If
            Else
                If Split2.IsSplitterFixed Then
                    Split2.IsSplitterFixed = False
                    Split2.Panel2MinSize = 150
                    Split2.SplitterDistance = CInt(Split2.Tag)
                Else
                    Split2.IsSplitterFixed = True
                    Split2.Tag = Split2.SplitterDistance
                    Split2.Panel2MinSize = PreviewGroup.PreferredSize.Width
                    Split2.SplitterDistance = Me.Width - PreviewGroup.PreferredSize.Width
                End If
            End If
            Split2.ResumeLayout()
            FlowPreview.ResumeLayout()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Returns the text before the last backslash, e.g. "a\b\c.txt" gives "a\b". Input with no
    ''' backslash comes back whole.
    ''' </summary>
    Private Function GetFileName(ByVal Fn As String) As String
        Dim tPos As Short, Res As String

        Res = ""
        tPos = InStrRev(Fn, "\", -1, Microsoft.VisualBasic.CompareMethod.Binary)
        If tPos > 0 Then
            Res = Mid(Fn, 1, tPos - 1)
        Else
            Res = Fn
        End If
        Return Res
    End Function


    ''' <summary>
    ''' Keeps the dot and only the last extension, e.g. "x.tar.gz" gives ".gz"; no dot gives "".
    ''' </summary>
    Private Function GetFileExt(ByVal Fn As String) As String
        Dim ExtPos As Short
        ExtPos = InStrRev(Fn, ".", -1, Microsoft.VisualBasic.CompareMethod.Binary)
        If ExtPos > 0 Then
            Return Mid(Fn, ExtPos)
        Else
            Return ""
        End If
    End Function

    Private Sub Validate_All()
        Dim SepFound As Short, ii As Short, AllPatrn As String

        ' A non-numeric minimum size is cleared rather than reported.
        If txt_FileSize1.Text.Length > 0 AndAlso Not IsNumeric(Trim(txt_FileSize1.Text)) Then
            txt_FileSize1.Text = ""
        End If

        If Len(txt_FileSize2.Text) > 0 Then
            If IsNumeric(txt_FileSize2.Text.Trim) Then
                ' A maximum below the minimum is dropped, e.g. min 500 and max 100 clears the max.
                If Trim(txt_FileSize1.Text).Length > 0 AndAlso CDbl(Trim(txt_FileSize2.Text)) < CDbl(Trim(txt_FileSize1.Text)) Then
                    txt_FileSize2.Text = ""
                End If
            Else
                txt_FileSize2.Text = ""
            End If
        End If

        ' At least one tag criterion must stay on; Title is the fallback.
        If Not chk_mTitle.Checked And Not CType(Me.chk_mArtist, KryptonCheckBox).Checked And Not CType(Me.chk_mAlbum, KryptonCheckBox).Checked Then
            chk_mTitle.Checked = True
        End If

        ' At least one match criterion must stay on; file name is the fallback.
        If Not CType(Me.chk_sFileName, KryptonCheckBox).Checked And Not CType(Me.chk_sFileExt, KryptonCheckBox).Checked And Not CType(Me.chk_sDateTime, KryptonCheckBox).Checked And Not CType(Me.chk_sFileSize, KryptonCheckBox).Checked Then
            CType(Me.chk_sFileName, KryptonCheckBox).Checked = True
        End If

        SepFound = 0
        AllPatrn = ""
        ' Keeps only characters equal to the first token, plus the first occurrence of the second.
        ' Later occurrences of the second token are dropped.
        For ii = 0 To txt_pPatern.Text.Length - 1
            If CStr(txt_pPatern.Text.Chars(ii)) = ModuleLoader.DecryptString(16242) Then
                AllPatrn = AllPatrn & CStr(txt_pPatern.Text.Chars(ii))
            End If
            If CStr(txt_pPatern.Text.Chars(ii)) = ModuleLoader.DecryptString(16248) Then
                If SepFound = 0 Then
                    SepFound = 1
                    AllPatrn = AllPatrn & CStr(txt_pPatern.Text.Chars(ii))
                End If
            End If
        Next

        txt_pPatern.Text = AllPatrn

        ' Required tokens are appended when the filtered pattern lacks them.
        If Not txt_pPatern.Text.Contains(ModuleLoader.DecryptString(16254)) Then
            txt_pPatern.AppendText(ModuleLoader.DecryptString(16260))
        End If
        If Not txt_pPatern.Text.Contains(ModuleLoader.DecryptString(16266)) Then
            txt_pPatern.AppendText(ModuleLoader.DecryptString(16272))
        End If
    End Sub

#End Region

#Region "Locking Ops"


    ''' <summary>
    ''' True unlocks the form for editing. False is the scanning state: the timer runs and only the
    ''' cancel controls stay enabled.
    ''' </summary>
    Private Sub LockCtls(ByVal Action As Boolean)
        CType(Me.Timer1, Timer).Enabled = Not Action
        Me.ResultList.Enabled = Action
        ' Redraw the grid now so its enabled state shows at once.
        Me.ResultList.Refresh()
        Me.MenuStrip1.Enabled = Action
        CType(Me.grp_Locations, Control).Enabled = Action
        CType(Me.grp_Filters, Control).Enabled = Action
        CType(Me.grp_Exclusions, Control).Enabled = Action
        CType(Me.grp_SearchEngine, Control).Enabled = Action
        CType(Me.grp_Preview, Control).Enabled = Action
        Me.m_scan.Enabled = Action
        CType(Me.t_btn_Scan, ToolStripItem).Enabled = Action
        CType(Me.btn_Search, Control).Enabled = Action
        CType(Me.m_cancel, ToolStripMenuItem).Enabled = Not Action
        CType(Me.t_btn_cancel, ToolStripItem).Enabled = Not Action
        CType(Me.btn_Cancel, Control).Enabled = Not Action
        CType(Me.t_MarkEasy, ToolStripItem).Enabled = Action
        CType(Me.t_Rename, ToolStripItem).Enabled = Action
        CType(Me.t_copy, ToolStripItem).Enabled = Action
        CType(Me.t_move, ToolStripItem).Enabled = Action
        CType(Me.t_delete, ToolStripItem).Enabled = Action
        Me.t_preview.Enabled = Action
        CType(Me.btn_tp1, ToolStripItem).Enabled = Action
        CType(Me.btn_tp2, ToolStripItem).Enabled = Action
        CType(Me.t_export, ToolStripItem).Enabled = Action
    End Sub


#End Region


    Private Function GetZipDetails(ByVal FileName As String) As DataTable

        Dim FileStrm As ZipInputStream, ZipRec As ZipEntry
        ' Clone copies the schema only, so the result starts with no rows.
        Dim Task2dbClone As DataTable = FilesDb.Clone

        Try
            FileStrm = New ZipInputStream(IO.File.OpenRead(FileName))
            ZipRec = FileStrm.GetNextEntry

            Do While Not ZipRec Is Nothing
                ' Folder entries are skipped; only files become rows.
                If ZipRec.IsFile Then

                    dtrRow = Task2dbClone.NewRow
                    ' Name holds the archive path plus a trailing backslash.
                    dtrRow.Item("Name") = FileName & "\"
                    dtrRow.Item(ModuleLoader.DecryptString(16308)) = Me.GetFileName(ZipRec.Name)
                    dtrRow.Item(ModuleLoader.DecryptString(16328)) = Me.GetFileExt(ZipRec.Name)
                    dtrRow.Item("Size") = ZipRec.Size
                    dtrRow.Item("Date modified") = ZipRec.DateTime

                    dtrRow("CRC") = ZipRec.Crc

                    dtrRow.Item("Compressed Size") = ""

                    Task2dbClone.Rows.Add(dtrRow)
                End If

                ZipRec = FileStrm.GetNextEntry
            Loop
            FileStrm.Close()
        Catch Ex As Exception
            ' On any read failure the rows gathered so far are discarded, so the caller gets an
            ' empty table, never a partial listing.
            Task2dbClone.Clear()
            If FileStrm IsNot Nothing Then FileStrm.Close()
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), "Cycles.Zip", Err.GetException.ToString, FileName)
        End Try


        Return Task2dbClone
    End Function

    Private Function isDirExcluded(ByVal vDir As String) As Boolean
        Dim Nii As Short
        Dim ExItems As ListBox.ObjectCollection = CType(Me.lst_Exclusions, ListBox).Items
        For Nii = 0 To ExItems.Count - 1
            ' Case-insensitive, so "c:\temp\a" is excluded by "C:\Temp".
            If IsInFolder(vDir, ExItems.Item(Nii).ToString, StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when vPath is vFolder or a folder below it: "C:\Temp" holds "C:\Temp\a" but not
    ''' "C:\Temporary".
    ''' </summary>
    Private Function IsInFolder(ByVal vPath As String, ByVal vFolder As String, ByVal Comparison As StringComparison) As Boolean
        Return (vPath & Path.DirectorySeparatorChar).StartsWith(vFolder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar, Comparison)
    End Function

    ''' <summary>
    ''' Returns a 16x16 swatch; the caller owns the bitmap. ZeroSize = 1 fills an empty rectangle,
    ''' leaving the image transparent.
    ''' </summary>
    Private Function CreateBoxImg(ByVal NewColor As System.Drawing.Color, Optional ByVal ZeroSize As Short = 0) As Image

        Dim Gobj As Graphics, pImg As Bitmap, brect As Rectangle
        Dim Brush As New SolidBrush(NewColor)
        pImg = New Bitmap(16, 16, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Gobj = Graphics.FromImage(pImg)

        If ZeroSize = 1 Then
            brect = New Rectangle(0, 0, 0, 0)
            Gobj.FillRectangle(Brush, brect)
        Else
            brect = New Rectangle(0, 0, 16, 16)
            Gobj.FillRectangle(Brush, brect)
        End If
        Brush.Dispose()
        Gobj.Dispose()
        Gobj = Nothing
        Return pImg
    End Function

End Class
