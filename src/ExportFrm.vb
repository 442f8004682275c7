' Writes the duplicate-file results on DupesFrm to an HTML, XML or delimited file the user picks,
' and keeps the export options between sessions. The export button saves the options and checks
' that DupesFrm.DupesDb has rows and that a path is set. It then calls the writer for each checked
' format radio. Each writer walks DupesFrm.ResultList row by row, applies the All, Selected or
' Marked filter, skips columns 0 and 1 and hidden columns, and moves the shared progress bar pbar.
' ExportFrm_Load and SaveSettingToReg read and write the same four settings with GetSetting and
' SaveSetting.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO
Public Class ExportFrm

    Private Sub btn_export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_export.Click
        ' Settings are saved before any check, so the chosen options are kept even when the export
        ' stops early below.
        SaveSettingToReg()
        If My.Forms.DupesFrm.DupesDb.Rows.Count = 0 Then
            MsgBox("There are no duplicate files to export.", MsgBoxStyle.Critical, "Nothing to export")
            Exit Sub
        End If
        If txt_path.Text.Trim.Length = 0 Then
            MsgBox("Please enter an output path", MsgBoxStyle.OkOnly, "No output path")
            ' Opens the save dialog in place of the user. If they still leave the path empty, the
            ' export is dropped.
            btn_Browse.PerformClick()
            If txt_path.Text.Trim.Length = 0 Then Exit Sub
        End If
        ' The progress range comes from DupesDb's count, but the HTML and CSV writers loop over
        ' ResultList.RowCount. pbar.Value stays in range only while ResultList has no more rows
        ' than DupesDb.
        pbar.Maximum = My.Forms.DupesFrm.DupesDb.Rows.Count - 1
        If opt_html.Checked Then
            ExportHTML()
        End If
        If opt_xml.Checked Then
            ExportXML()
        End If
        If opt_del.Checked Then
            ExportCSV()
        End If
        ' The message appears after the writer returns. An exception from a writer goes up before
        ' it is reached.
        MsgBox("Your file was successfully created!", MsgBoxStyle.OkOnly, "Success")
        If chk_open.Checked = True Then
            Dim myProcess As Process = New Process()
            With myProcess
                .StartInfo.UseShellExecute = True
                ' The path is quoted so a path with spaces reaches explorer.exe as one argument.
                .StartInfo.Arguments = """" & txt_path.Text & """"
                .StartInfo.FileName = "explorer.exe"
                .Start()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Writes a &lt;results&gt; element with one &lt;result&gt; child per exported row. Each
    ''' visible column from index 2 on becomes one child element inside it.
    ''' </summary>
    Private Sub ExportXML()

        Dim stream As StreamWriter
        Dim max As Integer
        Dim count As Integer
        Dim str As String
        Try
            ' The StreamWriter(path) constructor overwrites an existing file and writes UTF-8.
            ' That matches the encoding named in the declaration on the next line.
            stream = New StreamWriter(txt_path.Text)
            stream.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
            stream.WriteLine("<results>")
            ' The count comes from DupesDb; marks and cell values come from ResultList at the
            ' same index, in the grid's order.
            max = My.Forms.DupesFrm.DupesDb.Rows.Count - 1

            For count = 0 To max
                ' Limits the export for trial or unlicensed use. If TrialRestricted is set and the
                ' status is not EvaluationMode, or TrialRestricted is not set and the status is
                ' not Licensed, the loop ends once count passes 50. At most rows 0 to 50 are then
                ' considered, for example 51 of 200.
                If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.TrialRestricted Then
                    If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.EvaluationMode Then
                        If count > 50 Then Exit For
                        pbar.Value = pbar.Maximum
                    End If
                ElseIf IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.Licensed Then
                    If count > 50 Then Exit For
                    pbar.Value = pbar.Maximum
                End If
                ' This overwrites the Maximum just set above. Progress follows the row index,
                ' including rows the filter skips below.
                pbar.Value = count

                If opt_markedFiles.Checked Then
                    ' As in HTML and CSV, the Marked test reads the "del" cell of the ResultList row
                    ' that is written.
                    If Not CBool(My.Forms.DupesFrm.ResultList("del", count).Value) Then Continue For
                ElseIf opt_selFiles.Checked Then
                    ' Selected mode tests only whether the "del" cell is selected. A row whose
                    ' other cells are selected does not count.
                    If Not My.Forms.DupesFrm.ResultList("del", count).Selected Then Continue For
                End If

                stream.WriteLine("<result>")
                ' Columns 0 and 1 are never written. Hidden columns are skipped, so the output
                ' matches what the grid shows.
                For i As Integer = 2 To My.Forms.DupesFrm.ResultList.ColumnCount - 1
                    If My.Forms.DupesFrm.ResultList.Columns(i).Visible = True Then
                        ' Spaces are removed from the header to form the tag name, for example
                        ' "File Path" becomes <FilePath>; the value is escaped, so "R&D" is written
                        ' as R&amp;D.
                        str = CStr("<" & My.Forms.DupesFrm.ResultList.Columns(i).HeaderText.Replace(" ", "") & ">" & Security.SecurityElement.Escape(My.Forms.DupesFrm.ResultList(i, count).Value & "") & "</" & My.Forms.DupesFrm.ResultList.Columns(i).HeaderText.Replace(" ", "") & ">")
                        stream.WriteLine(str)
                    End If
                Next
                stream.WriteLine("</result>")
            Next
            stream.WriteLine("</results>")

        Finally
            If stream IsNot Nothing Then
                ' Dispose flushes the buffered text to disk. Without it the file could end up cut
                ' short.
                stream.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a standalone HTML page with inline CSS, an export timestamp and a table with one
    ''' header cell for each visible column from index 2 on. The License check, filter and progress
    ''' steps are the same as in ExportXML.
    ''' </summary>
    Public Sub ExportHTML()

        Dim stream As StreamWriter
        Dim max, i, X As Integer
        Try
            stream = New StreamWriter(txt_path.Text)

            stream.WriteLine("<html>")
            stream.WriteLine("<head>")
            stream.WriteLine("<title>Duplicate File Export</title>")
            stream.WriteLine("<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />")
            stream.WriteLine("<style type=""text/css"">")
            stream.WriteLine("body {")
            stream.WriteLine("font-family: ""Times New Roman"", Times, serif;")
            stream.WriteLine("font-size:12px;")
            stream.WriteLine("}")
            stream.WriteLine(".results {")
            stream.WriteLine("font-family: ""Times New Roman"", Times, serif;")
            stream.WriteLine("border-collapse: collapse;")
            stream.WriteLine("border: 1px solid black;")
            stream.WriteLine("font-size:12px;")
            stream.WriteLine("}")
            stream.WriteLine(".results td,.results th {")
            stream.WriteLine("border: 1px solid black;")
            stream.WriteLine("}")
            stream.WriteLine(".header {")
            stream.WriteLine("font-size:14px;")
            stream.WriteLine("font-weight: bold;")
            stream.WriteLine("}")
            stream.WriteLine("</style>")
            stream.WriteLine("</head>")
            stream.WriteLine("<body>")
            ' The timestamp is taken when the file is written, in the machine's long date and time
            ' formats.
            stream.WriteLine("<p class=""header"">" & Now.ToLongDateString & " " & Now.ToLongTimeString & "</p>")
            stream.WriteLine("<br/>")
            stream.WriteLine("<h3>Duplicate Files</h3>")
            stream.WriteLine("<table class=""results"" width=""100%"" cellpadding=""5"">")
            stream.WriteLine("<tr style=""text-align:left"">")

            For i = 2 To My.Forms.DupesFrm.ResultList.ColumnCount - 1
                If My.Forms.DupesFrm.ResultList.Columns(i).Visible Then stream.WriteLine("<th>" & My.Forms.DupesFrm.ResultList.Columns(i).HeaderText & "</th>")
            Next
            stream.WriteLine("</tr>")

            max = My.Forms.DupesFrm.ResultList.RowCount - 1
            For X = 0 To max
                If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.TrialRestricted Then
                    If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.EvaluationMode Then
                        If X > 50 Then Exit For
                        pbar.Value = pbar.Maximum
                    End If
                ElseIf IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.Licensed Then
                    If X > 50 Then Exit For
                    pbar.Value = pbar.Maximum
                End If
                pbar.Value = X

                If opt_markedFiles.Checked Then
                    If Not CBool(My.Forms.DupesFrm.ResultList("del", X).Value) Then Continue For
                ElseIf opt_selFiles.Checked Then
                    If Not My.Forms.DupesFrm.ResultList("del", X).Selected Then Continue For
                End If

                stream.WriteLine("<tr>")
                For i = 2 To My.Forms.DupesFrm.ResultList.ColumnCount - 1
                    If My.Forms.DupesFrm.ResultList.Columns(i).Visible Then
                        ' Rows whose Group value is even get a MistyRose background, so
                        ' neighbouring groups alternate in shade. For example, group 4 is shaded
                        ' and group 5 is plain.
                        If My.Forms.DupesFrm.ResultList("Group", X).Value Mod 2 = 0 Then
                            ' The match is on the exact header text "File Path". That column's
                            ' value is used both as the link target and as the link text, so the
                            ' exported paths can be clicked.
                            If My.Forms.DupesFrm.ResultList.Columns(i).HeaderText = "File Path" Then
                                stream.WriteLine("<td bgcolor=""MistyRose""><a href=""" & My.Forms.DupesFrm.ResultList(i, X).Value & """>" & My.Forms.DupesFrm.ResultList(i, X).Value & "</a></td>")
                            Else
                                stream.WriteLine("<td bgcolor=""MistyRose"">" & My.Forms.DupesFrm.ResultList(i, X).Value & "</td>")
                            End If
                        Else
                            If My.Forms.DupesFrm.ResultList.Columns(i).HeaderText = "File Path" Then
                                stream.WriteLine("<td><a href=""" & My.Forms.DupesFrm.ResultList(i, X).Value & """>" & My.Forms.DupesFrm.ResultList(i, X).Value & "</a></td>")
                            Else
                                stream.WriteLine("<td>" & My.Forms.DupesFrm.ResultList(i, X).Value & "</td>")
                            End If
                        End If
                    End If
                Next
                stream.WriteLine("</tr>")
            Next
            stream.WriteLine("</table>")
            stream.WriteLine("</body>")
            stream.WriteLine("</html>")

        Finally

            If stream IsNot Nothing Then
                stream.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes a header line of quoted column titles, then one line per exported row. Each value is
    ''' wrapped in double quotes and joined with the separator typed in txt_sep, which may be longer
    ''' than one character.
    ''' </summary>
    Private Sub ExportCSV()

        Dim max, i As Integer
        Dim str As String
        Dim stream As StreamWriter
        Dim X As Integer
        stream = New StreamWriter(txt_path.Text)
        Try
            str = ""
            max = My.Forms.DupesFrm.ResultList.ColumnCount - 1
            For i = 2 To max
                If My.Forms.DupesFrm.ResultList.Columns(i).Visible Then
                    str = str & """" & My.Forms.DupesFrm.ResultList.Columns(i).HeaderText & """" & txt_sep.Text
                End If
            Next
            ' This drops the trailing separator, whatever its length. For example, "a","b", becomes
            ' "a","b". With no visible column from index 2 on, str is empty and Substring throws.
            str = str.Substring(0, str.Length - txt_sep.Text.Length)
            stream.WriteLine(str)

            ' Here the row bound comes from ResultList, not DupesDb. The same License limit of
            ' rows 0 to 50 and the same filter as in the other writers apply.
            For X = 0 To My.Forms.DupesFrm.ResultList.RowCount - 1
                If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.TrialRestricted Then
                    If IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.EvaluationMode Then
                        If X > 50 Then Exit For
                        pbar.Value = pbar.Maximum
                    End If
                ElseIf IntelliLock.Licensing.EvaluationMonitor.CurrentLicense.LicenseStatus <> IntelliLock.Licensing.LicenseStatus.Licensed Then
                    If X > 50 Then Exit For
                    pbar.Value = pbar.Maximum
                End If
                pbar.Value = X

                If opt_markedFiles.Checked Then
                    If Not CBool(My.Forms.DupesFrm.ResultList("del", X).Value) Then Continue For
                ElseIf opt_selFiles.Checked Then
                    If Not My.Forms.DupesFrm.ResultList("del", X).Selected Then Continue For
                End If

                str = ""
                For i = 2 To My.Forms.DupesFrm.ResultList.ColumnCount - 1
                    If My.Forms.DupesFrm.ResultList.Columns(i).Visible Then
                        ' With an empty separator the fields are written back to back, and the
                        ' trim below removes nothing.
                        str = CStr(str & """" & My.Forms.DupesFrm.ResultList(i, X).Value & """" & txt_sep.Text)
                    End If
                Next
                ' The same trim applies to each data row.
                str = str.Substring(0, str.Length - txt_sep.Text.Length)
                stream.WriteLine(str)
            Next

        Finally
            If stream IsNot Nothing Then
                stream.Dispose()
            End If
        End Try

    End Sub

    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Cancel still saves the current options, so they are restored the next time the form
        ' loads.
        SaveSettingToReg()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Restores the options from the "Duplicate Finder" / "File Types" settings section. The
    ''' defaults are Marked, HTML, open after export, and a comma separator.
    ''' </summary>
    Private Sub ExportFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim eform, past As String
        past = ""
        past = GetSetting("Duplicate Finder", "File Types", "pastOptions", "Marked")

        ' A stored value that matches none of these strings changes no radio, so the designer's
        ' default choice stays in place.
        If past = "All" Then
            opt_allFiles.Checked = True
        End If
        If past = "Selected" Then
            opt_selFiles.Checked = True
        End If
        If past = "Marked" Then
            opt_markedFiles.Checked = True
        End If

        eform = GetSetting("Duplicate Finder", "File Types", "Format", "HTML")
        If eform = "HTML" Then
            opt_html.Checked = True
        End If
        If eform = "XML" Then
            opt_xml.Checked = True
        End If
        If eform = "Delimited" Then
            opt_del.Checked = True
        End If

        ' The stored text "True" or "False", written by SaveSettingToReg, is turned back into a
        ' Boolean here.
        chk_open.Checked = CBool(GetSetting("Duplicate Finder", "File Types", "Export", CStr(True)))
        txt_sep.Text = GetSetting("Duplicate Finder", "File Types", "Seperater", ",")

    End Sub

    ''' <summary>
    ''' Saves the scope, format, separator and open-after-export choice under the same key names
    ''' ExportFrm_Load reads. If the names differ, the options are lost between sessions.
    ''' </summary>
    Private Sub SaveSettingToReg()
        Dim ExportFormat, FileScope As String
        FileScope = ""
        ExportFormat = ""

        ' If no scope radio is checked, an empty string is saved, and ExportFrm_Load then leaves
        ' the radios as designed.
        If opt_allFiles.Checked = True Then
            FileScope = "All"
        End If
        If opt_selFiles.Checked Then
            FileScope = "Selected"
        End If
        If opt_markedFiles.Checked Then
            FileScope = "Marked"
        End If

        If opt_html.Checked Then
            ExportFormat = "HTML"
        End If
        If opt_xml.Checked Then
            ExportFormat = "XML"
        End If
        If opt_del.Checked Then
            ExportFormat = "Delimited"
        End If

        SaveSetting("Duplicate Finder", "File Types", "pastOptions", FileScope)

        SaveSetting("Duplicate Finder", "File Types", "Format", ExportFormat)

        SaveSetting("Duplicate Finder", "File Types", "Seperater", txt_sep.Text)

        ' The Boolean is stored as its string form, which CBool reads back in ExportFrm_Load.
        SaveSetting("Duplicate Finder", "File Types", "Export", chk_open.Checked)

    End Sub
    ''' <summary>
    ''' Sets the dialog's default extension from the chosen format, so a name typed without an
    ''' extension gets .html, .xml or .csv.
    ''' </summary>
    Private Sub btn_browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        If opt_html.Checked Then
            Me.SaveFileDialog1.DefaultExt = "html"
        End If
        If opt_xml.Checked Then
            Me.SaveFileDialog1.DefaultExt = "xml"
        End If
        If opt_del.Checked Then
            Me.SaveFileDialog1.DefaultExt = "csv"
        End If
        Me.SaveFileDialog1.ShowDialog()
        ' The dialog's result is not checked. After Cancel, txt_path gets whatever FileName the
        ' dialog held, and btn_export_Click then stops if that is empty.
        txt_path.Text = SaveFileDialog1.FileName
    End Sub
End Class
