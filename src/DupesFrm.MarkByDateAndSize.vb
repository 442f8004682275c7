Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits KryptonForm



#Region "Dupe Menu Toolbar"

#Region "Tag Menu"

#Region "Mark All Newer Files"

    ''' <summary>
    ''' Marks every row of each group except the one with the earliest Modified. A group is a
    ''' run of rows with the same Grp, so DupesDb must be ordered by Grp. A group split into two
    ''' runs keeps one file per run. Example: groups of 3 and 2 rows mark 5 files, unmark 2 and show
    ''' 3 marked.
    ''' </summary>
    Private Sub mnu_MarkAllNewerFiles_Click(ByVal sender As Object, ByVal e As EventArgs)
        'dim a datarow array to hold the sorted rows of the current group
        Dim dtrSameFilenameRowsSorted() As DataRow
        'dim a datatable object to hold the rows of the current group
        Dim dtbSameFilenameRows As DataTable
        'dim a integer to hold the row index of the current datarow within the dupesdb
        Dim intRowNo As Integer
        'dim a integer to hold the row index of the datarow that stays unmarked
        Dim intGroupRowNo As Integer
        'dim a integer to hold the number of the current group
        Dim intGroupNo As Integer
        'dim a integer to hold the number of marked entries
        Dim intMarkedCounter As Integer
        'dim a double to hold the total filesize
        Dim dblTotalFileSize As Double

        'if the dupesdb has no rows there is nothing to mark
        If DupesDb.Rows.Count = 0 Then Exit Sub

        intRowNo = 0
        ' Starting at zero means a first row with a nonzero Grp opens a group on an empty table,
        ' which the count check below skips.
        intGroupNo = 0
        intMarkedCounter = 0
        dblTotalFileSize = 0

        'create a datatable to hold the date and row index of each datarow in the group
        dtbSameFilenameRows = New DataTable
        ' Typed as DateTime so the sort compares dates rather than text.
        dtbSameFilenameRows.Columns.Add("DateModified", GetType(DateTime))
        dtbSameFilenameRows.Columns.Add("RowNo", GetType(Integer))

        ' Runs at least once, and the empty check above keeps the first row read inside DupesDb.
        ' Row indexes are used on DupesDb while the end comes from the grid, so both must hold the
        ' same number of rows.
        Do

            'if the current datarow starts a new group
            If intGroupNo <> CInt(DupesDb.Rows(intRowNo)("Grp")) Then

                'if the previous group has rows, unmark its oldest file
                If dtbSameFilenameRows.Rows.Count > 0 Then

                    ' An empty filter returns every row of the group, and the first row after the
                    ' ascending sort is the oldest file.
                    dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "DateModified asc")
                    ' RowNo holds the index into DupesDb, so the row to unmark is found without
                    ' searching.
                    intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

                    ' Every row was marked and counted as it was added, so taking this one off the
                    ' counter and the total leaves only the others counted.
                    DupesDb.Rows(intGroupRowNo)("Marked") = False
                    intMarkedCounter = intMarkedCounter - 1

                    'remove the filesize from the total filesize
                    dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

                End If

                'remember the new group and empty the group table
                intGroupNo = CInt(DupesDb.Rows(intRowNo)("Grp"))
                ' Must come after the unmarking, or the rows of the finished group would mix with
                ' the new one.
                dtbSameFilenameRows.Clear()

            End If

            'add the current datarow to the group table
            dtrRow = dtbSameFilenameRows.NewRow
            dtrRow("DateModified") = DupesDb.Rows(intRowNo)("Modified")
            dtrRow("RowNo") = intRowNo
            dtbSameFilenameRows.Rows.Add(dtrRow)

            'mark the current datarow
            DupesDb.Rows(intRowNo)("Marked") = True
            intMarkedCounter = intMarkedCounter + 1

            'add the filesize to the total filesize
            dblTotalFileSize = dblTotalFileSize + DupesDb.Rows(intRowNo)("InternalSize")

            'next datarow
            intRowNo = intRowNo + 1

        Loop Until intRowNo = Me.ResultList.Rows.Count

        'unmark the oldest file of the last group
        If dtbSameFilenameRows.Rows.Count > 0 Then

            ' A group is only closed when a different Grp appears, so the last group has to be
            ' closed here after the loop.
            dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "DateModified asc")
            intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

            DupesDb.Rows(intGroupRowNo)("Marked") = False
            intMarkedCounter = intMarkedCounter - 1

            'remove the filesize from the total filesize
            dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

        End If

        dtbSameFilenameRows.Dispose()

        'update the progress label with the marked file count and total size
        Me.lblProgress.Text = "Marked: " & CStr(intMarkedCounter) & " Duplicates Total: " & ConvertFileSizeAuto(dblTotalFileSize)

        'update the datagridview
        Me.ResultList.Refresh()

        FlushMemory()

    End Sub

#End Region

#Region "Mark All Smaller Files"

    ''' <summary>
    ''' Keeps the largest file of each group unmarked and marks the rest, walking the groups the
    ''' same way as the newer-files command.
    ''' </summary>
    Private Sub mnu_MarkAllSmallerFiles_Click(ByVal sender As Object, ByVal e As EventArgs)
        'dim a datarow array to hold the sorted rows of the current group
        Dim dtrSameFilenameRowsSorted() As DataRow
        'dim a datatable object to hold the rows of the current group
        Dim dtbSameFilenameRows As DataTable
        'dim a integer to hold the row index of the current datarow within the dupesdb
        Dim intRowNo As Integer
        'dim a integer to hold the row index of the datarow that stays unmarked
        Dim intGroupRowNo As Integer
        'dim a integer to hold the number of the current group
        Dim intGroupNo As Integer
        'dim a integer to hold the number of marked entries
        Dim intMarkedCounter As Integer
        'dim a double to hold the total filesize
        Dim dblTotalFileSize As Double

        'if the dupesdb has no rows there is nothing to mark
        If DupesDb.Rows.Count = 0 Then Exit Sub

        intRowNo = 0
        intGroupNo = 0
        intMarkedCounter = 0
        dblTotalFileSize = 0

        'create a datatable to hold the filesize and row index of each datarow in the group
        dtbSameFilenameRows = New DataTable
        ' Typed as Double so the sort is numeric; as text, "9" would sort after "10".
        dtbSameFilenameRows.Columns.Add("FileSize", GetType(Double))
        dtbSameFilenameRows.Columns.Add("RowNo", GetType(Integer))

        Do

            'if the current datarow starts a new group
            If intGroupNo <> CInt(DupesDb.Rows(intRowNo)("Grp")) Then

                'if the previous group has rows, unmark its largest file
                If dtbSameFilenameRows.Rows.Count > 0 Then

                    ' Column names in the sort are matched without regard to case, so "filesize"
                    ' finds the FileSize column. The first row after a descending sort is the
                    ' largest file.
                    dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "filesize desc")
                    intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

                    DupesDb.Rows(intGroupRowNo)("Marked") = False
                    intMarkedCounter = intMarkedCounter - 1

                    'remove the filesize from the total filesize
                    dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

                End If

                'remember the new group and empty the group table
                intGroupNo = CInt(DupesDb.Rows(intRowNo)("Grp"))
                dtbSameFilenameRows.Clear()

            End If

            'add the current datarow to the group table
            dtrRow = dtbSameFilenameRows.NewRow
            dtrRow("FileSize") = DupesDb.Rows(intRowNo)("InternalSize")
            dtrRow("RowNo") = intRowNo
            dtbSameFilenameRows.Rows.Add(dtrRow)

            'mark the current datarow
            DupesDb.Rows(intRowNo)("Marked") = True
            intMarkedCounter = intMarkedCounter + 1

            'add the filesize to the total filesize
            dblTotalFileSize = dblTotalFileSize + DupesDb.Rows(intRowNo)("InternalSize")

            'next datarow
            intRowNo = intRowNo + 1

        Loop Until intRowNo = Me.ResultList.Rows.Count

        'unmark the largest file of the last group
        If dtbSameFilenameRows.Rows.Count > 0 Then

            ' Closes the last group, which no later Grp change can reach.
            dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "filesize desc")
            intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

            DupesDb.Rows(intGroupRowNo)("Marked") = False
            intMarkedCounter = intMarkedCounter - 1

            'remove the filesize from the total filesize
            dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

        End If

        dtbSameFilenameRows.Dispose()

        'update the progress label with the marked file count and total size
        Me.lblProgress.Text = "Marked: " & CStr(intMarkedCounter) & " Duplicates Total: " & ConvertFileSizeAuto(dblTotalFileSize)

        'update the datagridview
        Me.ResultList.Refresh()

        FlushMemory()

    End Sub

#End Region

#Region "Mark All Bigger Files"

    ''' <summary>
    ''' Keeps the smallest file of each group unmarked and marks the rest, walking the groups the
    ''' same way as the newer-files command.
    ''' </summary>
    Private Sub mnu_MarkAllBiggerFiles_Click(ByVal sender As Object, ByVal e As EventArgs)
        'dim a datarow array to hold the sorted rows of the current group
        Dim dtrSameFilenameRowsSorted() As DataRow
        'dim a datatable object to hold the rows of the current group
        Dim dtbSameFilenameRows As DataTable
        'dim a integer to hold the row index of the current datarow within the dupesdb
        Dim intRowNo As Integer
        'dim a integer to hold the row index of the datarow that stays unmarked
        Dim intGroupRowNo As Integer
        'dim a integer to hold the number of the current group
        Dim intGroupNo As Integer
        'dim a integer to hold the number of marked entries
        Dim intMarkedCounter As Integer
        'dim a double to hold the total filesize
        Dim dblTotalFileSize As Double

        'if the dupesdb has no rows there is nothing to mark
        If DupesDb.Rows.Count = 0 Then Exit Sub

        intRowNo = 0
        intGroupNo = 0
        intMarkedCounter = 0
        dblTotalFileSize = 0

        'create a datatable to hold the filesize and row index of each datarow in the group
        dtbSameFilenameRows = New DataTable
        ' Typed as Double so the sort is numeric rather than by text.
        dtbSameFilenameRows.Columns.Add("FileSize", GetType(Double))
        dtbSameFilenameRows.Columns.Add("RowNo", GetType(Integer))

        Do

            'if the current datarow starts a new group
            If intGroupNo <> CInt(DupesDb.Rows(intRowNo)("Grp")) Then

                'if the previous group has rows, unmark its smallest file
                If dtbSameFilenameRows.Rows.Count > 0 Then

                    ' The first row after an ascending sort is the smallest file.
                    dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "filesize asc")
                    intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

                    DupesDb.Rows(intGroupRowNo)("Marked") = False
                    intMarkedCounter = intMarkedCounter - 1

                    'remove the filesize from the total filesize
                    dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

                End If

                'remember the new group and empty the group table
                intGroupNo = CInt(DupesDb.Rows(intRowNo)("Grp"))
                dtbSameFilenameRows.Clear()

            End If

            'add the current datarow to the group table
            dtrRow = dtbSameFilenameRows.NewRow
            dtrRow("FileSize") = DupesDb.Rows(intRowNo)("InternalSize")
            dtrRow("RowNo") = intRowNo
            dtbSameFilenameRows.Rows.Add(dtrRow)

            'mark the current datarow
            DupesDb.Rows(intRowNo)("Marked") = True
            intMarkedCounter = intMarkedCounter + 1

            'add the filesize to the total filesize
            dblTotalFileSize = dblTotalFileSize + DupesDb.Rows(intRowNo)("InternalSize")

            'next datarow
            intRowNo = intRowNo + 1

        Loop Until intRowNo = Me.ResultList.Rows.Count

        'unmark the smallest file of the last group
        If dtbSameFilenameRows.Rows.Count > 0 Then

            ' Closes the last group, which no later Grp change can reach.
            dtrSameFilenameRowsSorted = dtbSameFilenameRows.Select("", "filesize asc")
            intGroupRowNo = CInt(dtrSameFilenameRowsSorted(0)("RowNo"))

            DupesDb.Rows(intGroupRowNo)("Marked") = False
            intMarkedCounter = intMarkedCounter - 1

            'remove the filesize from the total filesize
            dblTotalFileSize = dblTotalFileSize - DupesDb.Rows(intGroupRowNo)("InternalSize")

        End If

        dtbSameFilenameRows.Dispose()

        'update the progress label with the marked file count and total size
        Me.lblProgress.Text = "Marked: " & CStr(intMarkedCounter) & " Duplicates Total: " & ConvertFileSizeAuto(dblTotalFileSize)

        'update the datagridview
        Me.ResultList.Refresh()

        FlushMemory()

    End Sub

#End Region

#End Region

#End Region

End Class
