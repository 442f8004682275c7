' Handles the marking of duplicate rows on the form's result tabs. Button handlers set, clear,
' invert or compute the Marked column of DupesDb, the table behind the ResultList grid, and then
' refresh the status text in lblProgress. Most handlers finish by calling CalcMarked, which
' recounts the marked rows and their InternalSize total into the shared mCnt and TotFileSize
' fields. The group marking pass in mnu_MarkAllOlderFiles_Click keeps its own counts and writes
' the label itself. Several buttons only fire the click of a matching menu item, so the real work
' lives in that item's handler.
Imports System.IO
Imports System.IO.Path
Imports System.Data.DataTable
Imports System.Data.OleDb
Imports WMPLib
Imports System.Math
Imports System.Security.Cryptography
Imports System.Security.Cryptography.CryptoStream
Imports System.Security.Cryptography.SymmetricAlgorithm
Imports System.Security.Cryptography.CipherMode
Imports System.Security.Cryptography.PaddingMode
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits KryptonForm


#Region "Buttons - Tab 2"

    ''' <summary>
    ''' Toggles the preview group and sets the arrow shown on btn_Preview. With no bound data or no
    ''' rows, the group is left as it is and only a left arrow is shown as a hint.
    ''' </summary>
    Private Sub btn_tp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grp_Preview.Visible Then btn_Preview.Style = PaletteButtonSpecStyle.ArrowDown Else btn_Preview.Style = PaletteButtonSpecStyle.ArrowUp

        Select Case ((ResultList.DataSource Is Nothing) Or (ResultList.Rows.Count = 0))
            Case True 'display hint before opening head part
                btn_Preview.Style = PaletteButtonSpecStyle.ArrowLeft
            Case Else
                Select Case grp_Preview.Visible
                    Case True 'align side by side
                        grp_Preview.Visible = False
                        btn_Preview.Style = PaletteButtonSpecStyle.ArrowRight
                    Case False
                        btn_Preview.Style = PaletteButtonSpecStyle.ArrowUp
                        grp_Preview.Visible = True
                End Select
        End Select
    End Sub

#End Region

#Region "Buttons - Export, Rename, Copy, Move, Delete"

    Private Sub t_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.ExportFrm.ShowDialog()
    End Sub
    Private Sub btn_fileRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.t_Rename.PerformClick() 'rename
    End Sub
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.t_copy.PerformClick() 'copy
    End Sub
    Private Sub btn_Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.t_move.PerformClick() 'move
    End Sub
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.t_delete.PerformClick() 'delete
    End Sub

#End Region

#Region "Buttons - Select None, Invert, All, Selected, Unselctd - Tab 2"


    ''' <summary>
    ''' Totals the rows marked in datatable
    ''' </summary>
    ''' <remarks>this procedure is called in several places when the status bar must be updated</remarks>
    Public Sub CalcMarked()
        Dim ix As Integer

        ' Both totals are shared fields and are reset here, so each call recounts from scratch.
        ' For two marked rows of 1000 and 2000 bytes, the result is mCnt 2 and TotFileSize 3000.
        mCnt = 0
        TotFileSize = 0

        If DupesDb.Rows.Count > 0 Then
            For ix = 0 To DupesDb.Rows.Count - 1
                If CBool(DupesDb.Rows(ix).Item("Marked")) Then
                    mCnt += 1
                    TotFileSize += CLng(DupesDb.Rows(ix).Item("InternalSize"))
                End If
            Next
        End If

        lblProgress.Text = "Marked: " & CStr(mCnt) & " Duplicates Total: " & ConvertFileSizeAuto(TotFileSize)
        ' Repaints the grid so the changed Marked values show at once.
        ResultList.Refresh()
    End Sub


    Private Sub btn_tNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'deselect marks
        Dim curRow As Integer
        ' Clears Marked on every row of DupesDb, not only the selected ones, then recounts.
        If DupesDb.Rows.Count > 0 Then
            For curRow = 0 To DupesDb.Rows.Count - 1
                DupesDb.Rows(curRow).Item("Marked") = False
            Next
        End If
        Call CalcMarked()
    End Sub

    Private Sub btn_tInvertMarking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'invert marks
        Dim curRow As Integer

        With DupesDb
            If DupesDb.Rows.Count > 0 Then
                For curRow = 0 To DupesDb.Rows.Count - 1
                    ' CBool fails on an empty value, so every row needs a value in Marked
                    ' before it can be inverted.
                    DupesDb.Rows(curRow).Item("Marked") = Not CBool(DupesDb.Rows(curRow).Item("Marked"))
                Next
            End If
        End With
        Call CalcMarked()
    End Sub

    ''' <summary>
    ''' Marking all is handed to the context menu item, so that item's handler holds the actual
    ''' logic.
    ''' </summary>
    Private Sub btn_tMarkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.KryptonContextMenuItem2.PerformClick()
    End Sub


    ''' <summary>
    ''' marks the files of the rows selected in the grid
    ''' </summary>
    Private Sub btn_tMarkSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'mark selective records
        Dim ix As Integer
        Me.Cursor = Cursors.AppStarting
        For Each rRow As DataGridViewRow In ResultList.SelectedRows
            ' The second cell of each selected grid row holds the index of its row in DupesDb, so
            ' the lookup does not depend on the grid row's own position. The column name written
            ' comes from DecryptString.
            ix = CInt(rRow.Cells(1).Value)
            DupesDb.Rows(ix).Item(Licensing.ModuleLoader.DecryptString(11200)) = True
        Next
        Call CalcMarked()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_tUnMarkSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'unmark selective records
        Dim ix As Integer

        Me.Cursor = Cursors.AppStarting
        For Each rRow As DataGridViewRow In ResultList.SelectedRows
            ' Same lookup as in btn_tMarkSel_Click, but the value is set to False.
            ix = CInt(rRow.Cells(1).Value)
            DupesDb.Rows(ix).Item(Licensing.ModuleLoader.DecryptString(11250)) = False
        Next
        Call CalcMarked()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Buttons - Tab 3"

    Private Sub mnu_AdvMarking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the advanced marking menu before and below the menu button. The DropDownOpening
        ' handler shows the same menu.
        KryptonContextMenu1.Show(mnu_AdvMarking, KryptonContextMenuPositionH.Before, KryptonContextMenuPositionV.Below)
    End Sub

    Private Sub mnu_AdvMarking_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs)
        KryptonContextMenu1.Show(mnu_AdvMarking, KryptonContextMenuPositionH.Before, KryptonContextMenuPositionV.Below)
    End Sub

    Private Sub mnu_MarkAllOlderFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ix As Integer
        Dim iGroup As Integer
        Dim iHitIndex As Integer
        Dim iMarkCnt As Integer
        Dim dSize As Double
        Dim ddt As DataTable
        Dim rows() As DataRow

        ' Rows are taken to be ordered so that each Grp forms one unbroken run; a group
        ' split across the table is treated as two groups.
        If DupesDb.Rows.Count = 0 Then Exit Sub

        Me.Cursor = Cursors.AppStarting
        iGroup = 0
        iMarkCnt = 0
        dSize = 0

        'Create a table.
        ddt = New DataTable
        ' A scratch table of modified date and DupesDb index for the current group, so the group
        ' can be ordered with DataTable.Select without touching DupesDb.
        ddt.Columns.Add("fdate", GetType(DateTime))
        ddt.Columns.Add("index", GetType(Integer))

        ' Every row is marked as it is read. When its group closes, one row of that group is
        ' unmarked again, so each group ends with all rows but one marked.
        For ix = 0 To ResultList.Rows.Count - 1
            ' A group is only known to be complete when the next row has a different Grp,
            ' so each group is settled one row late.
            If iGroup <> CInt(DupesDb.Rows(ix).Item("Grp")) Then 'new group!
                If ddt.Rows.Count > 0 Then
                    'keep the first file of the sorted group unmarked
                    rows = ddt.Select("", Licensing.ModuleLoader.DecryptString(11318))
                    iHitIndex = CInt(rows(0).Item("index"))
                    DupesDb.Rows(iHitIndex).Item(Licensing.ModuleLoader.DecryptString(11366)) = False
                    ' Example: for a group with sizes 100, 200 and 300, the pass first counts 3
                    ' rows and 600. If the first sorted row is the 200 one, the count drops to 2
                    ' and the size to 400.
                    iMarkCnt -= 1
                    dSize = CDbl(dSize - DupesDb.Rows(iHitIndex).Item(Licensing.ModuleLoader.DecryptString(11380)))
                End If
                iGroup = CInt(DupesDb.Rows(ix).Item("Grp"))
                ' Clearing only the rows keeps the two columns ready for the next group.
                ddt.Clear()
            End If

            'add rows into data table for sorting
            dtrRow = ddt.NewRow()
            dtrRow.Item("fdate") = DupesDb.Rows(ix).Item("Modified")
            dtrRow.Item("index") = ix
            ddt.Rows.Add(dtrRow)

            DupesDb.Rows(ix).Item(Licensing.ModuleLoader.DecryptString(11480)) = True
            iMarkCnt += 1
            dSize = CDbl(dSize + DupesDb.Rows(ix).Item(Licensing.ModuleLoader.DecryptString(11494)))
        Next

        ' No later row closes the final group, so it is settled here after the loop.
        If ddt.Rows.Count > 0 Then
            'last group
            rows = ddt.Select("", Licensing.ModuleLoader.DecryptString(11518))
            iHitIndex = CInt(rows(0).Item("index"))
            DupesDb.Rows(iHitIndex).Item(Licensing.ModuleLoader.DecryptString(11566)) = False
            iMarkCnt -= 1
            dSize = CDbl(dSize - DupesDb.Rows(iHitIndex).Item(Licensing.ModuleLoader.DecryptString(11580)))
        End If

        'dispose datatable objects
        ddt.Dispose()

        ' The label is built from this pass's own counts rather than through CalcMarked, so mCnt
        ' and TotFileSize are not updated here.
        Me.lblProgress.Text = Licensing.ModuleLoader.DecryptString(11604) & CStr(iMarkCnt) & Licensing.ModuleLoader.DecryptString(11650) & ConvertFileSizeAuto(dSize)
        ResultList.Refresh()
        Call FlushMemory()
        Me.Cursor = Cursors.Default
    End Sub

#End Region


End Class
