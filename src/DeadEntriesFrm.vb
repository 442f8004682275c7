''' <summary>
''' A form that, once loaded, deletes the rows of DupesFrm.DupesDb marked Deleted = 1 on a
''' background worker. When that finishes, it counts the rows in each group and deletes those whose
''' group has only one row. It then renumbers Dt, rebinds DupesFrm's grid, and starts that form's
''' next worker before closing itself.
''' </summary>
Public Class DeadEntriesFrm
    ''' <summary>
    ''' The marked rows are selected when the form is constructed, before the worker runs.
    ''' </summary>
    Private DeleteItems() As DataRow = DupesFrm.DupesDb.Select(DuplicateFilesTableHandler.PurgeYes)
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub DeadEntriesFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try

            For Each row As DataRow In DeleteItems
                row.Delete()
            Next
            DeleteItems = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim GroupSizes() As Int16 = New Int16() {0}
        Dim CurrentID As Integer = 0
        Try
            For i As Integer = 0 To DupesFrm.DupesDb.Rows.Count - 1
                ' Rows of the same group are expected to be adjacent; a row only switches
                ' CurrentID when its group differs from the previous row's.
                If CurrentID <> DupesFrm.DupesDb.Rows(i)(DupesStr_Fields.DBID) Then
                    CurrentID = CInt(DupesFrm.DupesDb.Rows(i)(DupesStr_Fields.DBID))
                    ' GroupSizes is indexed by group number, so it grows when a higher group
                    ' appears.
                    If UBound(GroupSizes, 1) < CurrentID Then
                        ReDim Preserve GroupSizes(CurrentID)
                    End If
                End If
                ' For groups 1, 1, 2 this gives GroupSizes = {0, 2, 1}.
                GroupSizes(CurrentID) += 1
            Next
        Catch ex As Exception
        End Try
        Try
            ' Walks backward so that a removal does not shift the indexes still to be visited.
            For i As Integer = DupesFrm.DupesDb.Rows.Count - 1 To 0 Step -1
                CurrentID = CInt(DupesFrm.DupesDb.Rows(i)(DupesStr_Fields.DBID))
                ' A group with one row has no duplicate left, so its row goes. With {0, 2, 1},
                ' group 2's row is deleted.
                If GroupSizes(CurrentID) = 1 Then
                    DupesFrm.DupesDb.Rows(i).Delete()
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            For i As Integer = 0 To DupesFrm.DupesDb.Rows.Count - 1
                ' Dt becomes the row's position, 0 upward.
                DupesFrm.DupesDb.Rows(i)("Dt") = i
            Next
        Catch ex As Exception
        End Try
        ' Rebinding comes before AssignNames and BackgroundWorker3, which work on the updated
        ' table.
        DupesFrm.ResultList.DataSource = DupesFrm.DupesDb
        DupesFrm.AssignNames()
        DupesFrm.lblProgress.Text = "Updating Grid"
        DupesFrm.BackgroundWorker3.RunWorkerAsync()
        Me.Close()
    End Sub

End Class

''' <summary>
''' Names in DupesDb: the group of a row, and the rows whose files are gone (deleted or moved).
''' </summary>
Public Class DupesStr_Fields
    Public Const DBID As String = "Grp"
End Class

Public Class DuplicateFilesTableHandler
    ''' <summary>
    ''' Select filter expression for the rows to purge.
    ''' </summary>
    Public Const PurgeYes As String = "Deleted = 1"
End Class
