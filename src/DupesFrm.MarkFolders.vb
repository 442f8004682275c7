' Marks duplicates in DupesDb from the row selected in ResultList, then recounts them with
' CalcMarked. One handler marks rows whose path equals the selected path, and the other also marks
' rows in folders below it. Each grid row reaches its table row through the LinkIndex cell.
' Clicking the grouping column header flips a sort direction stored in that column's Tag, then
' sorts the grid and shows the matching glyph.
Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits KryptonForm


#Region "List box mark Folders"
    Private Sub btn_tMarkFolders_Click(sender As Object, e As EventArgs)
        If DupesDb.Rows.Count = 0 OrElse ResultList.SelectedRows.Count = 0 Then Exit Sub

        ' Only the first selected row's path is used.
        Dim strFolder As String = ResultList("ColFullPath", ResultList.SelectedRows(0).Index).Value.ToString

        For intCount As Integer = 0 To ResultList.Rows.Count - 1
            ' Only exact path matches are marked, so subfolders are left alone.
            If ResultList("ColFullPath", intCount).Value = strFolder Then
                ' LinkIndex points into DupesDb, so the right table row is marked even after the
                ' grid has been re-sorted.
                Dim intLinkIndex As Integer = CInt(ResultList("LinkIndex", intCount).Value)
                DupesDb.Rows(intLinkIndex)("Marked") = True
            End If
        Next

        ' Marking runs over the whole grid before CalcMarked, so the totals are refreshed once.
        CalcMarked()
    End Sub

    Private Sub btn_tMarkSubFolders_Click(sender As Object, e As EventArgs)
        If DupesDb.Rows.Count = 0 OrElse ResultList.SelectedRows.Count = 0 Then Exit Sub

        Dim strFolder As String = ResultList("ColFullPath", ResultList.SelectedRows(0).Index).Value.ToString

        For intCount As Integer = 0 To ResultList.Rows.Count - 1
            ' Every row in the selected row's folder or in a folder below it is marked; a sibling
            ' such as "C:\ab" beside "C:\a" is not.
            If IsInFolder(CStr(ResultList("ColFullPath", intCount).Value), strFolder, StringComparison.Ordinal) Then
                Dim intLinkIndex As Integer = CInt(ResultList("LinkIndex", intCount).Value)
                DupesDb.Rows(intLinkIndex)("Marked") = True
            End If
        Next

        CalcMarked()
    End Sub

#End Region

#Region "ResultList Columnheader mouse click"
    Private Sub ResultList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)

        If ResultList.Columns("ColGrouping_strFile").Index = e.ColumnIndex Then

            ' An empty Tag does not equal Descending, so the first click sorts descending.
            If ResultList.Columns("ColGrouping_strFile").Tag = ListSortDirection.Descending Then
                ResultList.Columns("ColGrouping_strFile").Tag = ListSortDirection.Ascending
            Else
                ResultList.Columns("ColGrouping_strFile").Tag = ListSortDirection.Descending
            End If

            ResultList.Sort(ResultList.Columns("ColGrouping_strFile"), CType(ResultList.Columns("ColGrouping_strFile").Tag, ListSortDirection))

            If ResultList.Columns("ColGrouping_strFile").Tag = ListSortDirection.Descending Then
                ResultList.Columns("ColGrouping_strFile").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                ResultList.Columns("ColGrouping_strFile").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If

            ResultList.Refresh()
        End If

    End Sub

#End Region
End Class
