' Lets the user add folders to the folder list by dragging them in, and finishes a background
' color refresh by repainting the result list. Drag-enter offers a copy effect only for file-drop
' data, which the drop handler then filters to existing, not-yet-listed directories.
Imports ComponentFactory.Krypton.Toolkit
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.ComponentModel
Partial Public Class DupesFrm
    Inherits KryptonForm


#Region "Private Sub Methods"

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        RefreshColors()
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' A cancelled run skips the repaint and the memory flush.
        If e.Cancelled Then Return

        ResultList.Refresh()
        FlushMemory()

    End Sub



#End Region


#Region "Methods"

#Region "MainFrm methods"




    Private Sub MainFrm_DragDrop1(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then


            Dim files As String()

            ' Holds one full path per dragged item, whether file or folder.
            files = e.Data.GetData(DataFormats.FileDrop, False)

            Dim i As Integer
            Dim filestring As String

            For i = 0 To files.Length - 1

                filestring = files(i)

                ' Plain files are ignored; only existing directories are added.
                If IO.Directory.Exists(filestring) = True Then

                    ' FindStringExact gives -1 when nothing matches, so repeats are skipped, even
                    ' within one drop.
                    If lst_Folders.ListBox.FindStringExact(filestring) <> -1 Then Continue For

                    lst_Folders.Items.Add(filestring)

                End If

            Next
        End If
    End Sub

    Private Sub MainFrm_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

#End Region


End Class
