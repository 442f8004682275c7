' Helpers for the duplicate-finder form: they collapse and restore the preview pane, split paths
' into folder and extension, tidy the filter inputs before a scan and lock the controls while one
' runs. GetZipDetails lists a zip archive's files as rows shaped like FilesDb, filling them
' through GetFileName and GetFileExt. isDirExcluded tests a folder against the exclusion list
' through IsInFolder. CreateBoxImg draws 16×16 colour swatches.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports ICSharpCode.SharpZipLib.Zip
Imports Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm





#Region "General Ops"


    ''' <summary>
    ''' Each call toggles the pane. Collapsing saves SplitterDistance in Split2.Tag and later calls
    ''' restore it from there. For example, a form height of 600 and a preferred group height of 40
    ''' put the splitter at 560. Any exception is swallowed, so layout can be left half-changed.
    ''' </summary>
    Private Sub grp_Preview_CollapsedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Split2.SuspendLayout()
            Flow_Preview.SuspendLayout()
            ' btn_tp1 checked sizes the collapse by the preview group's height; otherwise by its
            ' width.
            If btn_tp1.Checked Then
                If Split2.IsSplitterFixed Then
                    Split2.IsSplitterFixed = False
                    Split2.Panel2MinSize = 150
                    Split2.SplitterDistance = CInt(Split2.Tag)
                Else
                    Split2.IsSplitterFixed = True
                    Split2.Tag = Split2.SplitterDistance
                    Split2.Panel2MinSize = grp_Preview.PreferredSize.Height
                    Split2.SplitterDistance = Me.Height - grp_Preview.PreferredSize.Height
                End If
            Else
                If Split2.IsSplitterFixed Then
                    Split2.IsSplitterFixed = False
                    Split2.Panel2MinSize = 150
                    Split2.SplitterDistance = CInt(Split2.Tag)
                Else
                    Split2.IsSplitterFixed = True
                    Split2.Tag = Split2.SplitterDistance
                    Split2.Panel2MinSize = grp_Preview.PreferredSize.Width
                    Split2.SplitterDistance = Me.Width - grp_Preview.PreferredSize.Width
                End If
            End If
            Split2.ResumeLayout()
            Flow_Preview.ResumeLayout()

        Catch ex As Exception
        End Try
    End Sub


    Private Function GetFileName(ByVal Fn As String) As String
        Dim tPos As Short, Res As String

        Res = ""
        ' This returns the text before the last backslash, not the name after it. "C:\a\b.txt"
        ' gives "C:\a", and a string with no backslash comes back whole.
        tPos = InStrRev(Fn, "\", -1, Microsoft.VisualBasic.CompareMethod.Binary)
        If tPos > 0 Then
            Res = Mid(Fn, 1, tPos - 1)
        Else
            Res = Fn
        End If
        Return Res
    End Function


    Private Function GetFileExt(ByVal Fn As String) As String
        Dim ExtPos As Short
        ' The result keeps the dot and comes from the last one only: "a.b.txt" gives ".txt", and
        ' no dot gives "".
        ExtPos = InStrRev(Fn, ".", -1, Microsoft.VisualBasic.CompareMethod.Binary)
        If ExtPos > 0 Then
            Return Mid(Fn, ExtPos)
        Else
            Return ""
        End If
    End Function

    Private Sub Validate_All()
        Dim SepFound As Short, ii As Short, AllPatrn As String

        ' Size filters that are not numbers are cleared. A maximum below the minimum is dropped,
        ' so a minimum of 100 and a maximum of 50 leaves the maximum empty.
        If txt_FileSize1.Text.Length > 0 AndAlso Not IsNumeric(Trim(txt_FileSize1.Text)) Then
            txt_FileSize1.Text = ""
        End If

        If Len(txt_FileSize2.Text) > 0 Then
            If IsNumeric(txt_FileSize2.Text.Trim) Then
                If Trim(txt_FileSize1.Text).Length > 0 AndAlso CDbl(Trim(txt_FileSize2.Text)) < CDbl(Trim(txt_FileSize1.Text)) Then
                    txt_FileSize2.Text = ""
                End If
            Else
                txt_FileSize2.Text = ""
            End If
        End If

        ' At least one tag field and at least one file-compare field must stay checked, so the
        ' scan always has something to compare.
        If Not chk_mTitle.Checked And Not Me.chk_mArtist.Checked And Not Me.chk_mAlbum.Checked Then
            chk_mTitle.Checked = True
        End If

        If Not Me.chk_sFileName.Checked And Not Me.chk_sFileExt.Checked And Not Me.chk_sDateTime.Checked And Not Me.chk_sFileSize.Checked Then
            Me.chk_sFileName.Checked = True
        End If

        SepFound = 0
        AllPatrn = ""
        ' The pattern is rebuilt from only two kinds of characters. Every match of the first kept
        ' string is kept, but only the first match of the second. Anything else is dropped.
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

        ' Required pattern characters that are missing after filtering are appended, so the
        ' pattern is never left without them.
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
    ''' True unlocks the UI for normal use. False locks it during a scan, leaving only the cancel
    ''' controls and Timer1 enabled.
    ''' </summary>
    Private Sub LockCtls(ByVal Action As Boolean)
        Me.Timer1.Enabled = Not Action
        Me.ResultList.Enabled = Action
        Me.ResultList.Refresh()
        Me.MenuStrip1.Enabled = Action
        Me.grp_Locations.Enabled = Action
        Me.grp_Filters.Enabled = Action
        Me.grp_Exclusions.Enabled = Action
        Me.grp_SearchEngine.Enabled = Action
        Me.grp_Preview.Enabled = Action
        Me.m_scan.Enabled = Action
        Me.t_btn_Scan.Enabled = Action
        Me.btn_Search.Enabled = Action
        Me.m_cancel.Enabled = Not Action
        Me.t_btn_cancel.Enabled = Not Action
        Me.btn_Cancel.Enabled = Not Action
        Me.t_MarkEasy.Enabled = Action
        Me.t_Rename.Enabled = Action
        Me.t_copy.Enabled = Action
        Me.t_move.Enabled = Action
        Me.t_delete.Enabled = Action
        Me.t_preview.Enabled = Action
        Me.btn_tp1.Enabled = Action
        Me.btn_tp2.Enabled = Action
        Me.t_export.Enabled = Action
    End Sub


#End Region


    Private Function GetZipDetails(ByVal FileName As String) As DataTable

        Dim FileStrm As ZipInputStream, ZipRec As ZipEntry
        ' Clone copies FilesDb's columns but no rows, so the result can be merged with ordinary
        ' file rows.
        Dim ZipTable As DataTable = FilesDb.Clone

        Try
            FileStrm = New ZipInputStream(IO.File.OpenRead(FileName))
            ZipRec = FileStrm.GetNextEntry

            Do While Not ZipRec Is Nothing
                If ZipRec.IsFile Then

                    ' dtrRow is a form-level field, not a local, so it is shared with other code
                    ' that builds rows.
                    dtrRow = ZipTable.NewRow
                    ' Every entry's Name is the archive path plus a backslash, which groups its
                    ' entries under the archive. Compressed Size is left empty.
                    dtrRow.Item("Name") = FileName & "\"
                    dtrRow.Item(ModuleLoader.DecryptString(16308)) = Me.GetFileName(ZipRec.Name)
                    dtrRow.Item(ModuleLoader.DecryptString(16328)) = Me.GetFileExt(ZipRec.Name)
                    dtrRow.Item("Size") = ZipRec.Size
                    dtrRow.Item("Date modified") = ZipRec.DateTime

                    dtrRow("CRC") = ZipRec.Crc

                    dtrRow.Item("Compressed Size") = ""

                    ZipTable.Rows.Add(dtrRow)
                End If

                ZipRec = FileStrm.GetNextEntry
            Loop
            FileStrm.Close()
        Catch Ex As Exception
            ' On any failure, rows read so far are discarded and the error is logged. The caller
            ' then gets an empty table that still has the FilesDb columns.
            ZipTable.Clear()
            If FileStrm IsNot Nothing Then FileStrm.Close()
            My.Forms.ErrorLog.WriteLog(CStr(Err.Number), "Cycles.Zip", Err.GetException.ToString, FileName)
        End Try


        Return ZipTable
    End Function

    Private Function isDirExcluded(ByVal vDir As String) As Boolean
        Dim Nii As Short
        Dim ExItems As ListBox.ObjectCollection = Me.lst_Exclusions.Items
        ' The loop stops at the first exclusion that contains vDir.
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
        ' Both sides end with exactly one separator: the folder's trailing separators are trimmed
        ' first. That way "C:\Temp\" and "C:\Temp" behave alike, and vPath equal to the folder
        ' also matches.
        Return (vPath & Path.DirectorySeparatorChar).StartsWith(vFolder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar, Comparison)
    End Function

    Private Function CreateBoxImg(ByVal NewColor As System.Drawing.Color, Optional ByVal ZeroSize As Short = 0) As Image

        Dim Gobj As Graphics, pImg As Bitmap, brect As Rectangle
        Dim Brush As New SolidBrush(NewColor)
        pImg = New Bitmap(16, 16, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Gobj = Graphics.FromImage(pImg)

        ' With ZeroSize = 1, the fill covers nothing and the new ARGB bitmap stays transparent.
        ' Any other value fills all 16×16 pixels. The caller owns the returned bitmap.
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
