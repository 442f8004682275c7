' Stands in for the support mail server: a small SMTP sink on 127.0.0.1 that stores each message it receives
' as a file. Arguments: port (default 25), folder (default current).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module SmtpSink
    Sub Main(ByVal args() As String)
        Dim l As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 25))
        Dim dir As String = If(args.Length > 1, args(1), ".")
        l.Start()
        Do
            Using c As TcpClient = l.AcceptTcpClient()
                Dim r As New StreamReader(c.GetStream())
                Dim w As New StreamWriter(c.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 localhost SMTP sink")
                Dim line As String = r.ReadLine()
                Do Until line Is Nothing OrElse UCase(Left(line, 4)) = "QUIT"
                    If UCase(Left(line, 4)) = "DATA" Then
                        w.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim msg As New Text.StringBuilder
                        line = r.ReadLine()
                        Do Until line Is Nothing OrElse line = "."
                            msg.AppendLine(If(line.StartsWith(".."), line.Substring(1), line))
                            line = r.ReadLine()
                        Loop
                        File.WriteAllText(Path.Combine(dir, "mail-" & Now.Ticks & ".eml"), msg.ToString())
                    End If
                    ' Every command other than DATA and QUIT, known or not, is answered 250 OK,
                    ' unlike a real SMTP server, which rejects unknown commands.
                    w.WriteLine("250 OK")
                    line = r.ReadLine()
                Loop
                If line IsNot Nothing Then w.WriteLine("221 Bye")
            End Using
        Loop
    End Sub
End Module
