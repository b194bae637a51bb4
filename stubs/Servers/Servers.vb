' Stand-in for the servers Wave talks to, which can't be had here: the themes server (FTP and HTTP at
' themes.example), the maker's site (HTTP at midenor.example) and the mail server (smtp.live.com). One program
' serves them all on this machine: HTTP on port 80 and FTP on port 21 over one web root, and SMTP with
' STARTTLS on port 587, which writes each message into a folder and prints it. stubs/start-servers maps the
' host names to this machine and starts it.
' Usage: Servers <web root> <mail folder> <certificate for smtp.live.com, .pfx>
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module Servers
    Const FtpUser = "FTP_USER", FtpPassword = "FTP_PASSWORD"
    Const SmtpUser = "noreply@themes.example", SmtpPassword = "SMTP_PASSWORD"
    Dim Root, MailFolder As String
    Dim Certificate As X509Certificate2

    Sub Main(args As String())
        Root = Path.GetFullPath(args(0)).TrimEnd("/"c)
        MailFolder = Path.GetFullPath(args(1))
        Certificate = New X509Certificate2(args(2), "")
        Directory.CreateDirectory(MailFolder)
        Listen(80, AddressOf ServeHttp)
        Listen(21, AddressOf ServeFtp)
        Listen(587, AddressOf ServeSmtp)
        Console.WriteLine("HTTP on 80 and FTP on 21 serve " & Root & "; mail on 587 goes to " & MailFolder)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub Listen(port As Integer, serve As Action(Of TcpClient))
        ' The stub listens only on the loopback address, so unlike the public servers it stands in
        ' for, it can be reached only from this machine.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accepting As New Thread(Sub()
                                        Do
                                            Dim client = listener.AcceptTcpClient()
                                            ThreadPool.QueueUserWorkItem(Sub(state)
                                                                             Try
                                                                                 Using client
                                                                                     serve(client)
                                                                                 End Using
                                                                             Catch ex As Exception
                                                                                 Console.WriteLine("port " & port & ": " & ex.Message)
                                                                             End Try
                                                                         End Sub)
                                        Loop
                                    End Sub) With {.IsBackground = True}
        accepting.Start()
    End Sub

    ' The full path under Root that a path names, relative to folder unless it starts with /; Nothing outside Root.
    Function Local(folder As String, name As String) As String
        Dim full = Path.GetFullPath(If(name.StartsWith("/"), Root & name, folder & "/" & name)).TrimEnd("/"c)
        Return If(full = Root OrElse full.StartsWith(Root & "/"), full, Nothing)
    End Function

    Function Reader(stream As Stream) As StreamReader
        Return New StreamReader(stream, New UTF8Encoding(False))
    End Function

    Function Writer(stream As Stream) As StreamWriter
        Return New StreamWriter(stream, New UTF8Encoding(False)) With {.AutoFlush = True, .NewLine = vbCrLf}
    End Function

    Sub ServeHttp(client As TcpClient)
        Dim stream = client.GetStream()
        Dim input = Reader(stream)
        Dim line = input.ReadLine()
        If line Is Nothing Then Return
        Dim request = line.Split(" "c)
        Do Until String.IsNullOrEmpty(input.ReadLine())
        Loop
        Dim file = Local(Root, Uri.UnescapeDataString(request(1).Split("?"c)(0)))
        If file IsNot Nothing AndAlso Directory.Exists(file) Then file &= "/index.html"
        Dim status = "200 OK", body As Byte()
        If file IsNot Nothing AndAlso IO.File.Exists(file) Then
            body = IO.File.ReadAllBytes(file)
        Else
            status = "404 Not Found"
            file = "missing.txt"
            body = Encoding.ASCII.GetBytes("Not found")
        End If
        Dim types As New Dictionary(Of String, String) From {{".html", "text/html"}, {".htm", "text/html"}, {".txt", "text/plain"}, {".shaniotheme", "text/plain"}, {".png", "image/png"}, {".zip", "application/zip"}}
        Dim type As String = Nothing
        If Not types.TryGetValue(Path.GetExtension(file).ToLowerInvariant(), type) Then type = "application/octet-stream"
        Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        If request(0) <> "HEAD" Then stream.Write(body, 0, body.Length)
    End Sub

    Sub ServeFtp(client As TcpClient)
        Dim input = Reader(client.GetStream())
        Dim output = Writer(client.GetStream())
        Dim user = "", loggedIn = False, folder = Root
        Dim passive As TcpListener = Nothing
        Dim transfer = Sub(work As Action(Of Stream))
                           If passive Is Nothing Then
                               output.WriteLine("425 Use PASV or EPSV first")
                               Return
                           End If
                           output.WriteLine("150 Opening data connection")
                           Using data = passive.AcceptTcpClient(), stream = data.GetStream()
                               work(stream)
                           End Using
                           passive.Stop()
                           passive = Nothing
                           output.WriteLine("226 Transfer complete")
                       End Sub
        output.WriteLine("220 Themes server ready")
        Do
            Dim line = input.ReadLine()
            If line Is Nothing Then Exit Do
            Dim command = line.Split(" "c)(0).ToUpperInvariant()
            Dim argument = line.Substring(command.Length).Trim()
            Dim target = Local(folder, argument)
            If Not loggedIn AndAlso command <> "USER" AndAlso command <> "PASS" AndAlso command <> "QUIT" Then
                output.WriteLine("530 Please log in")
                Continue Do
            End If
            Select Case command
                Case "USER"
                    user = argument
                    output.WriteLine("331 Password required")
                Case "PASS"
                    loggedIn = user = FtpUser AndAlso argument = FtpPassword
                    output.WriteLine(If(loggedIn, "230 Logged in", "530 Login incorrect"))
                ' TYPE accepts any argument and changes nothing, because every transfer here is
                ' sent byte for byte. Type A therefore brings none of the line-ending conversion
                ' that the FTP standard describes.
                Case "TYPE"
                    output.WriteLine("200 Type set to " & argument)
                Case "PWD"
                    output.WriteLine("257 """ & If(folder = Root, "/", folder.Substring(Root.Length)) & """ is the current directory")
                Case "CWD"
                    If target IsNot Nothing AndAlso Directory.Exists(target) Then folder = target
                    output.WriteLine(If(folder = target, "250 Directory changed", "550 No such directory"))
                ' Only passive transfers exist here, and PORT and EPRT get 502, although the FTP
                ' standard counts PORT in every server's minimum implementation.
                Case "PASV", "EPSV"
                    passive = New TcpListener(IPAddress.Loopback, 0)
                    passive.Start()
                    Dim port = CType(passive.LocalEndpoint, IPEndPoint).Port
                    output.WriteLine(If(command = "PASV", "227 Entering Passive Mode (127,0,0,1," & (port \ 256) & "," & (port Mod 256) & ")", "229 Entering Extended Passive Mode (|||" & port & "|)"))
                Case "NLST"
                    If target IsNot Nothing AndAlso Directory.Exists(target) Then
                        transfer(Sub(stream) Writer(stream).Write(String.Concat(Directory.GetFiles(target).Select(Function(name) Path.GetFileName(name) & vbCrLf))))
                    Else
                        output.WriteLine("550 No such directory")
                    End If
                Case "SIZE"
                    output.WriteLine(If(target IsNot Nothing AndAlso File.Exists(target), "213 " & New FileInfo(target).Length, "550 No such file"))
                Case "RETR"
                    If target IsNot Nothing AndAlso File.Exists(target) Then
                        transfer(Sub(stream)
                                     Dim bytes = File.ReadAllBytes(target)
                                     stream.Write(bytes, 0, bytes.Length)
                                 End Sub)
                    Else
                        output.WriteLine("550 No such file")
                    End If
                Case "STOR"
                    If target IsNot Nothing AndAlso Directory.Exists(Path.GetDirectoryName(target)) Then
                        transfer(Sub(stream)
                                     Using stored = File.Create(target)
                                         stream.CopyTo(stored)
                                     End Using
                                 End Sub)
                    Else
                        output.WriteLine("553 Can't store there")
                    End If
                Case "QUIT"
                    output.WriteLine("221 Goodbye")
                    Exit Do
                Case Else
                    output.WriteLine("502 Command not implemented")
            End Select
        Loop
    End Sub

    Sub ServeSmtp(client As TcpClient)
        Dim input = Reader(client.GetStream())
        Dim output = Writer(client.GetStream())
        Dim ask = Function(prompt As String)
                      output.WriteLine(prompt)
                      Return Encoding.UTF8.GetString(Convert.FromBase64String(input.ReadLine()))
                  End Function
        Dim authenticated = False
        Dim envelope As New List(Of String)
        output.WriteLine("220 smtp.live.com ready")
        Do
            Dim line = input.ReadLine()
            If line Is Nothing Then Exit Do
            Dim words = line.Split(" "c)
            Select Case words(0).ToUpperInvariant()
                Case "EHLO"
                    ' STARTTLS is offered again even after TLS has begun, which the SMTP STARTTLS
                    ' standard forbids.
                    output.WriteLine("250-smtp.live.com" & vbCrLf & "250-STARTTLS" & vbCrLf & "250-AUTH LOGIN PLAIN" & vbCrLf & "250 8BITMIME")
                Case "HELO"
                    output.WriteLine("250 smtp.live.com")
                Case "STARTTLS"
                    output.WriteLine("220 Ready to start TLS")
                    Dim tls As New SslStream(client.GetStream())
                    tls.AuthenticateAsServer(Certificate)
                    ' The authenticated flag and the envelope lines survive the switch to TLS,
                    ' whereas the STARTTLS standard requires the server to discard what it learned
                    ' from the client before the handshake.
                    input = Reader(tls)
                    output = Writer(tls)
                Case "AUTH"
                    Dim login As String()
                    If words(1).ToUpperInvariant() = "PLAIN" Then
                        login = If(words.Length > 2, Encoding.UTF8.GetString(Convert.FromBase64String(words(2))), ask("334 ")).Split(ChrW(0)).Skip(1).ToArray()
                    Else
                        login = {If(words.Length > 2, Encoding.UTF8.GetString(Convert.FromBase64String(words(2))), ask("334 VXNlcm5hbWU6")), ask("334 UGFzc3dvcmQ6")}
                    End If
                    authenticated = login(0) = SmtpUser AndAlso login(1) = SmtpPassword
                    output.WriteLine(If(authenticated, "235 Authenticated", "535 Authentication failed"))
                Case "MAIL", "RCPT"
                    If authenticated Then envelope.Add(line)
                    output.WriteLine(If(authenticated, "250 OK", "530 Authentication required"))
                ' DATA is accepted without any MAIL or RCPT and without authentication, whereas
                ' the SMTP standard answers such a DATA with 503.
                Case "DATA"
                    output.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                    Dim message As New StringBuilder
                    For Each part In envelope
                        message.AppendLine("X-Envelope: " & part)
                    Next
                    Dim text = input.ReadLine()
                    Do Until text Is Nothing OrElse text = "."
                        message.AppendLine(If(text.StartsWith(".."), text.Substring(1), text))
                        text = input.ReadLine()
                    Loop
                    Dim file = Path.Combine(MailFolder, Date.Now.ToString("yyyyMMdd-HHmmss-fff") & ".eml")
                    IO.File.WriteAllText(file, message.ToString())
                    Console.WriteLine("Mail saved as " & file & vbLf & message.ToString())
                    envelope.Clear()
                    output.WriteLine("250 OK")
                Case "RSET", "NOOP"
                    output.WriteLine("250 OK")
                Case "QUIT"
                    output.WriteLine("221 Bye")
                    Exit Do
                Case Else
                    output.WriteLine("502 Command not implemented")
            End Select
        Loop
    End Sub
End Module
