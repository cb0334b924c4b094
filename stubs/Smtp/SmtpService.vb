' Stand-in for the mail server that AP_clsSMTP sends through (System.Net.Mail.SmtpClient): a small SMTP server on this
' machine that takes EHLO/HELO, AUTH LOGIN/PLAIN, MAIL, RCPT, DATA, RSET, NOOP and QUIT, and keeps each message it receives
' as a .eml file in its folder. The sender account's host and port (AD_tblUserList's or the company's) point the program at it,
' with SSL off. Start: mono SmtpService.exe [port] [folder] [user] [password] (no user: any account is taken).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module SmtpService
    Private Folder As String, User As String, Pass As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 2525)
        Folder = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "smtp-" & port))
        User = If(args.Length > 2, args(2), "")
        Pass = If(args.Length > 3, args(3), "")
        Directory.CreateDirectory(Folder)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SMTP stand-in on localhost:" & port & ", mail in " & Folder)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, New UTF8Encoding(False))
            Dim writer As New StreamWriter(stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
            Dim from As String = Nothing, rcpt As New List(Of String), authed = (User = "")
            writer.WriteLine("220 localhost SMTP stand-in ready")
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Exit Do
                Dim verb = line.Split(" "c)(0).ToUpperInvariant(), arg = If(line.Length > verb.Length, line.Substring(verb.Length + 1).Trim(), "")
                Select Case verb
                    Case "EHLO"
                        writer.WriteLine("250-localhost")
                        writer.WriteLine("250-8BITMIME")
                        writer.WriteLine("250 AUTH LOGIN PLAIN")
                    Case "HELO" : writer.WriteLine("250 localhost")
                    Case "AUTH"
                        Dim u As String, p As String
                        ' Any mechanism other than PLAIN, CRAM-MD5 included, is run as LOGIN
                        ' below, where a standard server answers 504 for a mechanism it does not
                        ' offer.
                        If arg.ToUpperInvariant().StartsWith("PLAIN") Then
                            Dim token = If(arg.Length > 6, arg.Substring(6).Trim(), "")
                            If token = "" Then writer.WriteLine("334 ") : token = reader.ReadLine()
                            Dim parts = Decode(token).Split(ChrW(0))
                            u = parts(parts.Length - 2) : p = parts(parts.Length - 1)
                        Else
                            writer.WriteLine("334 VXNlcm5hbWU6") : u = Decode(reader.ReadLine())
                            writer.WriteLine("334 UGFzc3dvcmQ6") : p = Decode(reader.ReadLine())
                        End If
                        ' With no user configured, any name and password pass here, and MAIL needs
                        ' no AUTH at all, since authed starts true.
                        authed = (User = "" OrElse (u = User AndAlso p = Pass))
                        writer.WriteLine(If(authed, "235 Authentication succeeded", "535 Authentication failed"))
                    Case "MAIL"
                        If Not authed Then writer.WriteLine("530 Authentication required") : Continue Do
                        from = Address(arg) : rcpt.Clear()
                        writer.WriteLine("250 OK")
                    Case "RCPT"
                        If from Is Nothing Then writer.WriteLine("503 MAIL first") : Continue Do
                        rcpt.Add(Address(arg))
                        writer.WriteLine("250 OK")
                    Case "DATA"
                        If rcpt.Count = 0 Then writer.WriteLine("503 RCPT first") : Continue Do
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim msg As New StringBuilder
                        msg.Append("Return-Path: <" & from & ">" & vbCrLf)
                        For Each r In rcpt
                            msg.Append("Delivered-To: " & r & vbCrLf)
                        Next
                        Do
                            Dim d = reader.ReadLine()
                            If d Is Nothing OrElse d = "." Then Exit Do
                            msg.Append(If(d.StartsWith(".."), d.Substring(1), d) & vbCrLf)
                        Loop
                        Dim file = Path.Combine(Folder, Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".eml")
                        IO.File.WriteAllText(file, msg.ToString())
                        from = Nothing : rcpt.Clear()
                        writer.WriteLine("250 OK queued as " & Path.GetFileName(file))
                    Case "RSET" : from = Nothing : rcpt.Clear() : writer.WriteLine("250 OK")
                    Case "NOOP" : writer.WriteLine("250 OK")
                    Case "QUIT" : writer.WriteLine("221 Bye") : Exit Do
                    Case Else : writer.WriteLine("502 Command not implemented")
                End Select
            Loop
        End Using
    End Sub

    Private Function Decode(text As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(If(text, "").Trim()))
    End Function

    ' "FROM:<a@b> SIZE=10" or "TO:<a@b>" -> a@b
    Private Function Address(arg As String) As String
        Dim s = arg.Substring(arg.IndexOf(":"c) + 1).Trim()
        If s.StartsWith("<") Then s = s.Substring(1, s.IndexOf(">"c) - 1)
        Return s.Split(" "c)(0)
    End Function
End Module
