' Stand-in for Gmail's SMTP server (smtp.gmail.com:587), for trying the program on one machine.
' Listens on 127.0.0.1:587, offers STARTTLS with the certificate given, then AUTH LOGIN and PLAIN
' with any password; MAIL before login is refused, as Gmail does. Each message is saved as a file
' in the mailbox folder, headed by an X-Login line, and one line is printed with its login,
' sender and recipients.
' Usage: mono SmtpServer.exe <certificate.pfx> <mailbox folder>
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module SmtpServer
    Private Certificate As X509Certificate2
    Private Mailbox As String
    Private Saved As Integer

    Sub Main(args As String())
        Certificate = New X509Certificate2(args(0), "")
        Mailbox = args(1)
        Directory.CreateDirectory(Mailbox)
        Dim Listener As New TcpListener(IPAddress.Loopback, 587)
        Listener.Start()
        Console.WriteLine("SMTP stand-in listening on 127.0.0.1:587")
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(Sub() Serve(Client)) With {.IsBackground = True}
            Worker.Start()
        Loop
    End Sub

    Private Sub Serve(Client As TcpClient)
        Dim Login As String = Nothing
        Dim Sender As String = Nothing
        Dim Recipients As New List(Of String)
        Dim Secure As Boolean = False
        Dim Stream As Stream = Client.GetStream()
        Dim Reader As New StreamReader(Stream, Encoding.UTF8)
        Dim Writer As New StreamWriter(Stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
        Try
            Writer.WriteLine("220 smtp.gmail.com ESMTP ready")
            Do
                Dim Line As String = Reader.ReadLine()
                If Line Is Nothing Then Exit Do
                Dim Words As String() = Line.Split(" "c)
                Select Case Words(0).ToUpperInvariant()
                    Case "EHLO", "HELO"
                        Writer.WriteLine("250-smtp.gmail.com at your service")
                        Writer.WriteLine(If(Secure, "250-AUTH LOGIN PLAIN", "250-STARTTLS"))
                        Writer.WriteLine("250 8BITMIME")
                    Case "STARTTLS"
                        Writer.WriteLine("220 2.0.0 Ready to start TLS")
                        Dim Ssl As New SslStream(Stream)
                        Ssl.AuthenticateAsServer(Certificate, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                        Stream = Ssl
                        Reader = New StreamReader(Stream, Encoding.UTF8)
                        Writer = New StreamWriter(Stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                        Secure = True
                    Case "AUTH"
                        If Not Secure Then
                            Writer.WriteLine("530 5.7.0 Must issue a STARTTLS command first")
                        ElseIf Words.Length > 1 AndAlso Words(1).ToUpperInvariant() = "LOGIN" Then
                            If Words.Length > 2 Then
                                ' Bad base64 here or below, or a PLAIN answer with no NUL
                                ' separator, throws, and the Catch at the end drops the
                                ' connection, where Gmail sends an error reply instead.
                                Login = Decode(Words(2))
                            Else
                                Writer.WriteLine("334 VXNlcm5hbWU6")
                                Login = Decode(Reader.ReadLine())
                            End If
                            Writer.WriteLine("334 UGFzc3dvcmQ6")
                            Reader.ReadLine()
                            Writer.WriteLine("235 2.7.0 Accepted")
                        ElseIf Words.Length > 1 AndAlso Words(1).ToUpperInvariant() = "PLAIN" Then
                            Dim Answer As String
                            If Words.Length > 2 Then
                                Answer = Words(2)
                            Else
                                Writer.WriteLine("334 ")
                                Answer = Reader.ReadLine()
                            End If
                            Login = Decode(Answer).Split(ChrW(0))(1)
                            Writer.WriteLine("235 2.7.0 Accepted")
                        Else
                            Writer.WriteLine("504 5.7.4 Unrecognized authentication type")
                        End If
                    ' Nothing here requires EHLO or HELO before MAIL, which Gmail does.
                    Case "MAIL"
                        If Login Is Nothing Then
                            Writer.WriteLine("530 5.7.0 Authentication Required")
                        Else
                            Sender = Address(Line)
                            Recipients.Clear()
                            Writer.WriteLine("250 2.1.0 OK")
                        End If
                    Case "RCPT"
                        If Sender Is Nothing Then
                            Writer.WriteLine("503 5.5.1 MAIL first")
                        Else
                            Recipients.Add(Address(Line))
                            Writer.WriteLine("250 2.1.5 OK")
                        End If
                    Case "DATA"
                        If Recipients.Count = 0 Then
                            Writer.WriteLine("503 5.5.1 RCPT first")
                        Else
                            Writer.WriteLine("354 Go ahead")
                            Dim Message As New StringBuilder("X-Login: " & Login & vbCrLf)
                            Line = Reader.ReadLine()
                            While Line IsNot Nothing AndAlso Line <> "."
                                Message.Append(If(Line.StartsWith("."), Line.Substring(1), Line)).Append(vbCrLf)
                                Line = Reader.ReadLine()
                            End While
                            Dim Name As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Interlocked.Increment(Saved) & ".eml"
                            ' The file holds the message as the client sent it plus the X-Login
                            ' line; Gmail adds its own headers, such as Received.
                            File.WriteAllText(Path.Combine(Mailbox, Name), Message.ToString())
                            Console.WriteLine("login=" & Login & " from=" & Sender & " to=" & String.Join(",", Recipients))
                            Sender = Nothing
                            Recipients.Clear()
                            Writer.WriteLine("250 2.0.0 OK")
                        End If
                    Case "RSET"
                        Sender = Nothing
                        Recipients.Clear()
                        Writer.WriteLine("250 2.1.5 Flushed")
                    Case "NOOP"
                        Writer.WriteLine("250 2.0.0 OK")
                    Case "QUIT"
                        Writer.WriteLine("221 2.0.0 closing connection")
                        Exit Do
                    Case Else
                        Writer.WriteLine("502 5.5.1 Unrecognized command")
                End Select
            Loop
        Catch ex As Exception
            Console.WriteLine("connection ended: " & ex.Message)
        Finally
            Client.Close()
        End Try
    End Sub

    Private Function Decode(Text As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(Text))
    End Function

    Private Function Address(Line As String) As String
        Dim Start As Integer = Line.IndexOf("<"c)
        ' A line without "<" and ">" makes Substring throw, e.g. "MAIL FROM:a@b" gives a length of
        ' -1, so the connection drops where Gmail answers with a syntax error.
        Return Line.Substring(Start + 1, Line.LastIndexOf(">"c) - Start - 1)
    End Function
End Module
