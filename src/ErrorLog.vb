' Builds a grid of error rows and mails them as one report. WriteLog appends rows, and the send
' button joins every row's fourth-column details into one plain SMTP message.
Imports System.Net.Mail
Public Class ErrorLog
    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click

        Try
            ' An empty grid sends nothing and shows no message.
            If Me.err_lst.RowCount = 0 Then Exit Sub
            Dim sm As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient
            Dim ms As String = ""

            Dim i As Integer
            For i = 0 To Me.err_lst.RowCount - 1
                ' Column index 3 holds Details, per WriteLog's column order; rows with details "a"
                ' and "b" give "a", line break, "b", line break.
                ms = CStr(ms & Me.err_lst.Item(3, i).Value & vbCrLf)
            Next

            sm.Host = "mail.support.example"
            sm.Port = 25
            sm.Send("errors@support.example", "support@support.example", "ERROR report", ms)
            MsgBox("done")

        Catch
            ' Any failure, whether in building the text or in sending, shows only this generic
            ' message.
            MsgBox("error")
        End Try

    End Sub

    ''' <summary>
    ''' Adds one row: the error number, the file or task, the description and the hidden details.
    ''' </summary>
    Public Sub WriteLog(ByVal ErrNumber As String, ByVal Description As String, ByVal Details As String, ByVal FileName As String)
        err_lst.Rows.Add(ErrNumber, FileName, Description, Details)
    End Sub

    Private Sub KryptonButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cErrLog.Visible = Not cErrLog.Visible
    End Sub
End Class
