' Builds the duplicate-results table and resets all per-scan state. AddToList copies one scanned
' file row into DupesDb, tagging it with its group, similarity text and checksum, and records that
' group in GrpColorArray at the same index as the new row. ResetCounters clears the counters and
' labels, recreates FilesDb and DupesDb with their column schemas, and disposes the preview
' players and pictures. ResetCounters must run before any AddToList call, because AddToList writes
' into the DupesDb it creates.
Imports ICSharpCode.SharpZipLib.Zip
Imports WMPLib
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

   
   


    ''' <summary>
    ''' vRow is expected to have the FilesDb columns. vCrc defaults to an empty string, which is
    ''' then stored as the CRC text.
    ''' </summary>
    Private Sub AddToList(ByVal vRow As DataRow, ByVal Similarity As String, ByVal Grp As Integer, Optional ByVal vCrc As String = "")

        'Initiate Row
        dtrRow = DupesDb.NewRow

        dtrRow("IsGroup") = 0

        dtrRow("Added") = False

        dtrRow("Name") = vRow("Name")

        dtrRow("Ext") = vRow.Item("Ext")

        ' Size holds the ConvertFS text, and InternalSize keeps the raw number.
        dtrRow("Size") = ConvertFS(vRow.Item("InternalSize"))

        dtrRow("Folder") = vRow("Folder")

        dtrRow("Grp") = Grp

        dtrRow("InternalExt") = vRow.Item("InternalExt")

        dtrRow("Modified") = vRow.Item("Modified")

        dtrRow("FullName") = vRow.Item("FullName")

        dtrRow("FullNameLower") = vRow.Item("FullNameLower")

        dtrRow("InternalSize") = vRow.Item("InternalSize")

        dtrRow("Artist") = vRow.Item("Artist")

        dtrRow("Similarity") = Similarity

        dtrRow("CRC") = vCrc

        dtrRow("Number") = vRow.Item("Number")

        dtrRow("FullDetails") = vRow.Item("FullDetails")

        ' Takes the source Size text up to its last space and adds a trailing space, so "1.5 MB"
        ' becomes "1.5 ". The text must contain a space, because LastIndexOf returns -1 otherwise
        ' and Substring then throws.
        dtrRow("Line") = vRow("Size").ToString.Substring(0, vRow("Size").ToString.LastIndexOf(" ")) & " "
        ' Read before Rows.Add, so Dt equals the row's own index. The first row gets 0.
        dtrRow("Dt") = DupesDb.Rows.Count

        dtrRow("Duration") = vRow.Item("Duration")
        dtrRow("Marked") = 0

        DupesDb.Rows.Add(dtrRow)

        'Enlarge the color group array and assign the new group to new array element
        ReDim Preserve GrpColorArray(DupesDb.Rows.Count)

        ' After ReDim Preserve to Count, the array has Count+1 slots. Index Count-1 matches this
        ' row's Dt, so after the first add, slot 0 holds its group.
        GrpColorArray(DupesDb.Rows.Count - 1) = Grp

        ' vRow is ByVal, so this only clears the local reference and leaves the caller's row
        ' alone.
        vRow = Nothing
        dtrRow = Nothing
    End Sub


    
    Private Sub ResetCounters()

        vErrorList.Clear()

        ' Leaves a single slot, ready for AddToList to grow.
        ReDim GrpColorArray(0)

        vCurrentFolder = ""

        vCurrentNo = 0

        vTotalFiles = 0
        vTotalFolders = 0
        vGrp = 0
        vDupesCnt = 0
        vDupesSize = 0

        ' Start time of the scan, paired with the zeroed time label.
        vStart = Now

        lblStatus.Text = String.Empty
        lblTime.Text = "00:00:00"

        DoCancel = False
        My.Forms.ErrorLog.err_lst.Rows.Clear()

        'Recreate the files table
        If Not FilesDb Is Nothing Then
            FilesDb.Dispose()
        End If

        ' FilesDb stores CRC as Long and Modified as String. DupesDb uses String and Date for
        ' them, so AddToList's copies depend on DataTable conversion.
        FilesDb = New System.Data.DataTable
        FilesDb.Columns.Add("Name", GetType(String))
        FilesDb.Columns.Add("FullName", GetType(String))
        FilesDb.Columns.Add("Size", GetType(String))
        FilesDb.Columns.Add("InternalSize", GetType(Double))
        FilesDb.Columns.Add("Ext", GetType(String))
        FilesDb.Columns.Add("InternalExt", GetType(String))
        FilesDb.Columns.Add("Number", GetType(Integer))
        FilesDb.Columns.Add("Folder", GetType(String))
        FilesDb.Columns.Add("Modified", GetType(String))
        FilesDb.Columns.Add("Created", GetType(String))
        FilesDb.Columns.Add("FullNameLower", GetType(String))
        FilesDb.Columns.Add("FullDetails", GetType(String))
        FilesDb.Columns.Add("Artist", GetType(String))
        FilesDb.Columns.Add("Title", GetType(String))
        FilesDb.Columns.Add("Album", GetType(String))
        FilesDb.Columns.Add("Genre", GetType(String))
        FilesDb.Columns.Add("Year", GetType(String))
        FilesDb.Columns.Add("Duration", GetType(String))
        FilesDb.Columns.Add("CRC", GetType(Long))

        'Empty the Dupes table
        If Not DupesDb Is Nothing Then
            DupesDb.Dispose()
        End If

        DupesDb = New System.Data.DataTable
        DupesDb.Columns.Add("IsGroup", GetType(Integer))
        DupesDb.Columns.Add("Thumbnail", GetType(Image))
        DupesDb.Columns.Add("Added", GetType(Boolean))
        DupesDb.Columns.Add("Name", GetType(String))
        DupesDb.Columns.Add("FullName", GetType(String))
        DupesDb.Columns.Add("Size", GetType(String))
        DupesDb.Columns.Add("Modified", GetType(Date))
        DupesDb.Columns.Add("InternalSize", GetType(Double))
        DupesDb.Columns.Add("Ext", GetType(String))
        DupesDb.Columns.Add("Folder", GetType(String))
        DupesDb.Columns.Add("InternalExt", GetType(String))
        DupesDb.Columns.Add("Line", GetType(String))
        DupesDb.Columns.Add("Similarity", GetType(String))
        DupesDb.Columns.Add("CRC", GetType(String))
        DupesDb.Columns.Add("FullDetails", GetType(String))
        DupesDb.Columns.Add("FullNameLower", GetType(String))
        DupesDb.Columns.Add("Artist", GetType(String))
        DupesDb.Columns.Add("Grp", GetType(Integer))
        DupesDb.Columns.Add("Number", GetType(String))
        DupesDb.Columns.Add("Dt", GetType(Integer))
        DupesDb.Columns.Add("Marked", GetType(Integer))
        DupesDb.Columns.Add("Duration", GetType(Double))
        ' Defaulting to 0 lets AddToList leave Deleted unset.
        DupesDb.Columns.Add("Deleted", GetType(Integer)).DefaultValue = 0

        ResultList.SuspendLayout()
        ResultList.Text = ""
        ResultList.ResumeLayout()

        Flow_Preview.SuspendLayout()
        ' Any exception while clearing is swallowed, so ResumeLayout and FlushMemory still run.
        Try
            Flow_Preview.Controls.Clear()

            For i As Integer = 0 To UBound(vPlayers)
                If Not vPlayers(i) Is Nothing Then
                    vPlayers(i).Dispose()
                    vPlayers(i) = Nothing
                End If
            Next

            ' Shrinks the array to one empty slot after its entries have been disposed.
            ReDim vPlayers(0)

            For i As Integer = 0 To UBound(vPics)
                If Not vPics(i) Is Nothing Then
                    vPics(i).Dispose()
                    vPics(i) = Nothing
                End If
            Next

            ReDim vPics(0)
        Catch ex As Exception
        End Try
        Flow_Preview.ResumeLayout()

        FlushMemory()
    End Sub

End Class
