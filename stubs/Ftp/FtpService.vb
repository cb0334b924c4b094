' Stand-in for the FTP server of attached files that AP_clsFtpInfo reaches (System.Net.FtpWebRequest): a small FTP server on
' this machine, passive mode, that keeps the files in its own folder and lists, stores, sends, renames and deletes them there.
' AP_tblFtpInfo.ServerAddr (ftp://127.0.0.1:<port>), UserName and Password point the program at it.
' Start: mono FtpService.exe [port] [user] [password] [folder]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module FtpService
    Private Root As String, User As String, Pass As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 2121)
        User = If(args.Length > 1, args(1), "")
        Pass = If(args.Length > 2, args(2), "")
        Root = Path.GetFullPath(If(args.Length > 3, args(3), Path.Combine(Path.GetTempPath(), "ftp-" & port)))
        Directory.CreateDirectory(Root)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("FTP stand-in on localhost:" & port & ", files in " & Root)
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
            Dim cwd = "/", name = "", authed = False, renameFrom As String = Nothing
            Dim pasv As TcpListener = Nothing
            writer.WriteLine("220 FTP stand-in ready")
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Exit Do
                Dim verb = line.Split(" "c)(0).ToUpperInvariant(), arg = If(line.Length > verb.Length, line.Substring(verb.Length + 1), "")
                If Not authed AndAlso Not {"USER", "PASS", "QUIT", "OPTS", "FEAT", "SYST"}.Contains(verb) Then writer.WriteLine("530 Not logged in") : Continue Do
                Try
                    Select Case verb
                        Case "USER" : name = arg : writer.WriteLine("331 Password required")
                        Case "PASS"
                            ' With no user configured, any name and password log in; otherwise
                            ' only the configured pair does, as a real server would check its
                            ' accounts.
                            authed = (User = "" OrElse (name = User AndAlso arg = Pass))
                            writer.WriteLine(If(authed, "230 Logged in", "530 Login incorrect"))
                        Case "SYST" : writer.WriteLine("215 UNIX Type: L8")
                        Case "FEAT" : writer.WriteLine("211-Features:") : writer.WriteLine(" UTF8") : writer.WriteLine(" PASV") : writer.WriteLine("211 End")
                        Case "OPTS", "NOOP" : writer.WriteLine("200 OK")
                        ' The type is only echoed back: every transfer copies the bytes unchanged,
                        ' without the line-ending conversion a standard FTP server does in ASCII
                        ' mode.
                        Case "TYPE" : writer.WriteLine("200 Type set to " & arg)
                        Case "PWD", "XPWD" : writer.WriteLine("257 """ & cwd & """ is current directory")
                        Case "CWD", "XCWD"
                            Dim target = Join(cwd, arg)
                            If Directory.Exists(Local(target)) Then cwd = target : writer.WriteLine("250 OK") Else writer.WriteLine("550 No such directory")
                        Case "CDUP" : cwd = Join(cwd, "..") : writer.WriteLine("250 OK")
                        Case "PASV"
                            pasv = New TcpListener(IPAddress.Loopback, 0) : pasv.Start()
                            Dim p = CType(pasv.LocalEndpoint, IPEndPoint).Port
                            writer.WriteLine($"227 Entering Passive Mode (127,0,0,1,{p \ 256},{p Mod 256})")
                        Case "EPSV"
                            pasv = New TcpListener(IPAddress.Loopback, 0) : pasv.Start()
                            writer.WriteLine($"229 Entering Extended Passive Mode (|||{CType(pasv.LocalEndpoint, IPEndPoint).Port}|)")
                        Case "LIST", "NLST"
                            Dim dir = Local(Join(cwd, If(arg.StartsWith("-"), "", arg)))
                            Dim text As New StringBuilder
                            For Each d In New DirectoryInfo(dir).GetDirectories()
                                text.Append(If(verb = "NLST", d.Name, Entry("d", 4096, d.LastWriteTime, d.Name)) & vbCrLf)
                            Next
                            For Each f In New DirectoryInfo(dir).GetFiles()
                                text.Append(If(verb = "NLST", f.Name, Entry("-", f.Length, f.LastWriteTime, f.Name)) & vbCrLf)
                            Next
                            Transfer(writer, pasv, Sub(s) s.Write(Encoding.UTF8.GetBytes(text.ToString()), 0, Encoding.UTF8.GetByteCount(text.ToString())))
                        Case "RETR"
                            Dim file = Local(Join(cwd, arg))
                            If Not IO.File.Exists(file) Then writer.WriteLine("550 No such file") : Continue Do
                            Transfer(writer, pasv, Sub(s)
                                                       Using f = IO.File.OpenRead(file)
                                                           f.CopyTo(s)
                                                       End Using
                                                   End Sub)
                        Case "STOR"
                            Dim file = Local(Join(cwd, arg))
                            Transfer(writer, pasv, Sub(s)
                                                       Using f = IO.File.Create(file)
                                                           s.CopyTo(f)
                                                       End Using
                                                   End Sub)
                        Case "SIZE"
                            Dim file = Local(Join(cwd, arg))
                            writer.WriteLine(If(IO.File.Exists(file), "213 " & New FileInfo(file).Length, "550 No such file"))
                        Case "MKD", "XMKD" : Directory.CreateDirectory(Local(Join(cwd, arg))) : writer.WriteLine("257 """ & Join(cwd, arg) & """ created")
                        Case "RMD", "XRMD" : Directory.Delete(Local(Join(cwd, arg))) : writer.WriteLine("250 OK")
                        Case "DELE"
                            Dim file = Local(Join(cwd, arg))
                            If IO.File.Exists(file) Then IO.File.Delete(file) : writer.WriteLine("250 Deleted") Else writer.WriteLine("550 No such file")
                        Case "RNFR"
                            renameFrom = Local(Join(cwd, arg))
                            writer.WriteLine(If(IO.File.Exists(renameFrom) OrElse Directory.Exists(renameFrom), "350 Ready for RNTO", "550 No such file"))
                        Case "RNTO"
                            Dim target = Local(Join(cwd, arg))
                            If Directory.Exists(renameFrom) Then Directory.Move(renameFrom, target) Else IO.File.Move(renameFrom, target)
                            writer.WriteLine("250 Renamed")
                        Case "QUIT" : writer.WriteLine("221 Bye") : Exit Do
                        Case Else : writer.WriteLine("502 Command not implemented")
                    End Select
                Catch ex As Exception
                    writer.WriteLine("550 " & ex.Message.Replace(vbCr, " ").Replace(vbLf, " "))
                End Try
            Loop
            pasv?.Stop()
        End Using
    End Sub

    ' Sends or receives one file or listing on the passive connection the client opened after PASV.
    Private Sub Transfer(writer As StreamWriter, ByRef pasv As TcpListener, work As Action(Of Stream))
        ' Only passive transfers exist here. PORT and EPRT fall to 502, so a client in active mode
        ' ends up at this 425 and never gets a data connection.
        If pasv Is Nothing Then writer.WriteLine("425 Use PASV first") : Return
        writer.WriteLine("150 Opening data connection")
        Using data = pasv.AcceptTcpClient()
            work(data.GetStream())
        End Using
        pasv.Stop() : pasv = Nothing
        writer.WriteLine("226 Transfer complete")
    End Sub

    Private Function Entry(kind As String, size As Long, modified As Date, name As String) As String
        Return $"{kind}rw-r--r-- 1 owner group {size} {modified.ToString("MMM dd HH:mm", Globalization.CultureInfo.InvariantCulture)} {name}"
    End Function

    ' An FTP path (absolute or relative to cwd) made plain, never above the root.
    Private Function Join(cwd As String, arg As String) As String
        Dim parts As New List(Of String)
        ' The path is percent-decoded here (%20 becomes a space), which plain FTP does not do, so
        ' a file name that really holds "%" followed by two hex digits is read as an escape.
        For Each s In (If(arg.StartsWith("/"), "", cwd) & "/" & Uri.UnescapeDataString(arg)).Split("/"c)
            If s = "" OrElse s = "." Then Continue For
            If s = ".." Then
                If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
            Else
                parts.Add(s)
            End If
        Next
        Return "/" & String.Join("/", parts)
    End Function

    Private Function Local(ftpPath As String) As String
        Return Path.Combine(Root, ftpPath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
    End Function
End Module
