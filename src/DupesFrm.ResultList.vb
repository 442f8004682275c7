' Event handlers for the duplicate-file result grid. Entering a row of a new group rebuilds the
' preview panel with media players and picture thumbnails for that group's files. Left-clicks in
' the Check column and the Space key flip the Marked flag in DupesDb, then CalcMarked recomputes
' totals. Double-click opens the file, grid data errors are cancelled, and sorting restarts
' BackgroundWorker3.
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports ComponentFactory.Krypton.Toolkit
Partial Public Class DupesFrm
    Inherits KryptonForm


#Region "ResultList"
    Private Sub ResultList_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim c As Integer
        Dim iGroup As Integer
        Dim irows As Integer
        Dim Ext As String
        Dim tmpimage As Image = Nothing
        Dim imageHandle As System.IntPtr = System.IntPtr.Zero

        ' Previews are built only while Status holds exactly this text.
        If Status <> "Delete Protection Try Again" Then Exit Sub
        ' LstGrp keeps the last previewed group, so moving between rows of the same group keeps
        ' the current previews.
        iGroup = CInt(ResultList.Rows(e.RowIndex).Cells(7).Value)
        If LstGrp = iGroup Then Exit Sub
        LstGrp = iGroup
        Flow_Preview.SuspendLayout()

        Try
            ' Old previews are removed and disposed, and both arrays are reset to one empty slot;
            ' any error here is ignored.
            Flow_Preview.Controls.Clear()
            For c = 0 To UBound(vPlayers)
                If vPlayers(c) Is Nothing = False Then
                    vPlayers(c).Dispose()
                    vPlayers(c) = Nothing
                End If
            Next
            ReDim vPlayers(0)
            For c = 0 To UBound(vPics)
                If vPics(c) Is Nothing = False Then
                    vPics(c).Dispose()
                    vPics(c) = Nothing
                End If
            Next
            ReDim vPics(0)
        Catch ex As Exception
        End Try

        ' With the preview box collapsed, the panel stays empty after clearing.
        If grp_Preview.Collapsed = True Then
            Flow_Preview.ResumeLayout()
            Exit Sub
        End If
        FlushMemory()

        Try
            ' The filter takes the group number as text, e.g. group 5 gives "Grp = 5".
            Dim rows1() As System.Data.DataRow = DupesDb.Select("Grp = " & CStr(iGroup))
            For irows = 0 To rows1.Length - 1
                ' Indexes 0 through 12 are handled, so at most 13 files of a group are previewed.
                If irows > 12 Then Exit For
                ' vPlayers grows on every row, so slots for picture rows or unmatched types stay
                ' Nothing.
                ReDim Preserve vPlayers(irows)
                ' The type is read from the field named by grid column 6, lower-cased and trimmed
                ' before matching.
                Ext = rows1(irows)(ResultList.Columns(6).Name).ToString.ToLower.Trim
                Select Case Ext
                    Case "media-type-01", "media-type-02", "media-type-03", "media-type-04", "media-type-05", "media-type-06", "media-type-07", "media-type-08", "media-type-09", "media-type-10", "media-type-11", "media-type-12", "media-type-13", "media-type-14", "media-type-15", "media-type-16", "media-type-17", "media-type-18", "media-type-19", "media-type-20", "media-type-21", "media-type-22"
                        ' Each media file gets its own player, sized to pWidth by pHeight and not
                        ' started automatically.
                        vPlayers(irows) = New AxWMPLib.AxWindowsMediaPlayer
                        vPlayers(irows).Height = CInt(pHeight)
                        vPlayers(irows).Width = CInt(pWidth)
                        Flow_Preview.Controls.Add(vPlayers(irows))
                        vPlayers(irows).settings.autoStart = False
                        vPlayers(irows).URL = CStr(rows1(irows)("FullName"))
                        ToolTip1.IsBalloon = True
                        ToolTip1.ToolTipTitle = "Media"
                        ToolTip1.SetToolTip(vPlayers(irows), CStr(rows1(irows)("FullName")))
                        ToolTip1.Active = True
                    Case "image-type-01", "image-type-02", "image-type-03", "image-type-04", "image-type-05", "image-type-06", "image-type-07", "image-type-08", "image-type-09", "image-type-10"
                        ' vPics is sized to the whole group so that index irows always fits;
                        ' Preserve keeps the earlier pictures.
                        ReDim Preserve vPics(rows1.Length - 1)
                        vPics(irows) = New PictureBox
                        vPics(irows).BorderStyle = BorderStyle.FixedSingle
                        vPics(irows).SizeMode = PictureBoxSizeMode.StretchImage
                        ' The full image is loaded only to make a pWidth by pHeight thumbnail,
                        ' then disposed so its file is no longer held open.
                        tmpimage = Image.FromFile(rows1(irows)("FullName").ToString)
                        vPics(irows).Image = tmpimage.GetThumbnailImage(CInt(pWidth), CInt(pHeight), Nothing, imageHandle)
                        tmpimage.Dispose()
                        vPics(irows).Height = CInt(pHeight)
                        vPics(irows).Width = CInt(pWidth)
                        Flow_Preview.Controls.Add(vPics(irows))
                        ToolTip1.IsBalloon = True
                        ToolTip1.ToolTipTitle = "Picture"
                        ToolTip1.SetToolTip(vPics(irows), rows1(irows)("FullName").ToString)
                        ToolTip1.Active = True
                End Select
            Next
            rows1 = Nothing
            Flow_Preview.ResumeLayout()
            Flow_Preview.Refresh()
        Catch ex As Exception
            ' On any failure the panel keeps whatever previews were added before it and layout
            ' resumes.
            Flow_Preview.ResumeLayout()
            Exit Sub
        End Try
    End Sub

    Private Sub ResultList_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' Only left-clicks on the Check cell of a data row toggle the mark.
        If e.RowIndex < 0 Then Exit Sub
        If ResultList.Columns("Check").Index <> e.ColumnIndex Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim I As Integer
        I = CInt(ResultList.Rows(e.RowIndex).Cells(1).Value)
        ' The column 1 value is used as an index into DupesDb.Rows.
        DupesDb.Rows(I)("Marked") = Not CBool(DupesDb.Rows(I)("Marked"))
        ' Marked totals are recomputed after each toggle.
        CalcMarked()
    End Sub

    Private Sub ResultList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyValue <> Keys.Space Then Exit Sub
        Dim Row As Integer
        Dim itm As Object
        ' Each selected row is flipped on its own, so with one marked and one unmarked row
        ' selected, the two swap states.
        For Each itm In ResultList.SelectedRows
            Row = CInt(ResultList.Rows(CInt(itm.Index)).Cells(1).Value)
            DupesDb.Rows(Row)("Marked") = Not CBool(DupesDb.Rows(Row)("Marked"))
        Next
        CalcMarked()
    End Sub


    Private Sub ResultList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        ' Double-clicking a data row performs the same action as the Open File button.
        btn_OpenFile.PerformClick()
    End Sub
    Private Sub ResultList_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        ' Grid data errors are cancelled without further handling.
        e.Cancel = True
    End Sub
    Private Sub ResultList_Sorted(ByVal sender As Object, ByVal e As System.EventArgs)

        ' If the worker is still running, cancellation is requested and this sort returns without
        ' a new run; a run starts only when the worker is idle.
        If Me.BackgroundWorker3.IsBusy = True Then
            Me.BackgroundWorker3.CancelAsync()
            If BackgroundWorker3.CancellationPending Then
                Exit Sub
            End If
        End If
        Me.BackgroundWorker3.RunWorkerAsync()
    End Sub

#End Region

End Class
