' Stand-in for the mail server that SendEmail sends through; no machine here reaches a real one.
' A small SMTP server on 127.0.0.1:587: it answers EHLO with STARTTLS and AUTH, moves to TLS with
' the certificate that start.sh makes, accepts any login, and writes each message it receives to a
' folder as a .eml file. Usage: mono SmtpServer.exe FOLDER CERTIFICATE.pfx PASSWORD
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates

Module SmtpServer
    Sub Main(Args As String())
        Dim Folder = Args(0)
        Dim Certificate As New X509Certificate2(Args(1), Args(2))
        Directory.CreateDirectory(Folder)
        Dim Listener As New TcpListener(IPAddress.Loopback, 587)
        Listener.Start()
        Console.WriteLine("SMTP stand-in on 127.0.0.1:587, writing to " & Folder)
        Do
            Dim Client = Listener.AcceptTcpClient()
            Dim Session As New Threading.Thread(
                Sub()
                    Try
                        Serve(Client, Folder, Certificate)
                    Catch ex As Exception
                        Console.WriteLine("session failed: " & ex.Message)
                    End Try
                End Sub)
            Session.Start()
        Loop
    End Sub

    Private Sub Serve(Client As TcpClient, Folder As String, Certificate As X509Certificate2)
        Using Client
            Dim Reader As New StreamReader(Client.GetStream())
            Dim Writer As New StreamWriter(Client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            Dim Tls As Boolean
            Writer.WriteLine("220 localhost SMTP stand-in")
            Do
                Dim Line = Reader.ReadLine()
                If Line Is Nothing Then Exit Do
                Dim Words = Line.Split(" "c)
                Select Case Words(0).ToUpperInvariant()
                    Case "EHLO", "HELO"
                        If Not Tls Then Writer.WriteLine("250-STARTTLS")
                        Writer.WriteLine("250-AUTH LOGIN PLAIN")
                        Writer.WriteLine("250 localhost")
                    Case "STARTTLS"
                        Writer.WriteLine("220 Go ahead")
                        Dim Secure As New SslStream(Client.GetStream(), False)
                        ' Mono's SmtpClient asks for TLS 1.0, so the older versions stay on.
                        Secure.AuthenticateAsServer(Certificate, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                        Reader = New StreamReader(Secure)
                        Writer = New StreamWriter(Secure) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Tls = True
                    Case "AUTH"
                        ' LOGIN asks for the user and then the password; PLAIN without them on the
                        ' line asks once. Any login is accepted.
                        If Words(1).ToUpperInvariant() = "LOGIN" Then
                            If Words.Length < 3 Then Writer.WriteLine("334 VXNlcm5hbWU6") : Reader.ReadLine()
                            Writer.WriteLine("334 UGFzc3dvcmQ6") : Reader.ReadLine()
                        ElseIf Words.Length < 3 Then
                            Writer.WriteLine("334 ") : Reader.ReadLine()
                        End If
                        Writer.WriteLine("235 Authenticated")
                    Case "DATA"
                        Writer.WriteLine("354 End with a line holding a single dot")
                        Dim Message As New Text.StringBuilder
                        Do
                            Line = Reader.ReadLine()
                            If Line Is Nothing OrElse Line = "." Then Exit Do
                            Message.Append(If(Line.StartsWith(".."), Line.Substring(1), Line)).Append(vbCrLf)
                        Loop
                        File.WriteAllText(Path.Combine(Folder, Guid.NewGuid().ToString() & ".eml"), Message.ToString())
                        Writer.WriteLine("250 Queued")
                    Case "QUIT"
                        Writer.WriteLine("221 Bye")
                        Exit Do
                    Case Else
                        Writer.WriteLine("250 OK")
                End Select
            Loop
        End Using
    End Sub
End Module
