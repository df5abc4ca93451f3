Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

''' <summary>
''' A small SMTP server on 127.0.0.1 that keeps each message it is given; it offers STARTTLS with
''' samples/localhost.pfx, and the client is set to trust that certificate alone.
''' </summary>
Friend NotInheritable Class SmtpListener
    Implements IDisposable

    Public Class Message
        Public From As String
        Public ReadOnly Recipients As New List(Of String)
        Public Data As String
        Public User As String
        Public Secure As Boolean
    End Class

    Public ReadOnly Messages As New List(Of Message)
    ''' <summary>
    ''' Port 0 lets the system pick a free port, and Port reads it back after Start.
    ''' </summary>
    Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly Certificate As New X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "samples", "localhost.pfx"), "")

    Public Sub New()
        ' The callback applies to the whole process and outlives Dispose; it accepts a server
        ' certificate only when its hash equals this certificate's hash.
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, presented, chain, errors) presented.GetCertHashString() = Certificate.GetCertHashString()
        Listener.Start()
        ' A background thread does not keep the test process running.
        Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                ' Connections are served one at a time, each until QUIT or until the client closes
                ' it.
                Using client As TcpClient = Listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New IO.StreamReader(stream, Encoding.ASCII)
                    Dim writer As New IO.StreamWriter(stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    Dim mail As New Message()
                    writer.WriteLine("220 localhost")
                    Do
                        Dim line As String = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                        If verb = "EHLO" Then
                            ' A dash after 250 marks a reply that continues; the last line, with a
                            ' space, ends the EHLO answer, which offers STARTTLS and both AUTH
                            ' forms.
                            writer.WriteLine("250-localhost" & vbCrLf & "250-STARTTLS" & vbCrLf & "250 AUTH LOGIN PLAIN")
                        ElseIf verb = "STARTTLS" Then
                            writer.WriteLine("220 go on")
                            Dim tls As New SslStream(stream)
                            ' The handshake runs on the same socket right after the 220 reply, and
                            ' the reader and writer are rebuilt over the TLS stream.
                            tls.AuthenticateAsServer(Certificate)
                            reader = New IO.StreamReader(tls, Encoding.ASCII)
                            writer = New IO.StreamWriter(tls, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                            mail.Secure = True
                        ElseIf line.ToUpperInvariant().StartsWith("AUTH LOGIN") Then
                            writer.WriteLine("334 VXNlcm5hbWU6")
                            ' After each 334 prompt the client sends one Base64 line: the user
                            ' name is decoded and kept, and the password is read and dropped.
                            mail.User = Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadLine()))
                            writer.WriteLine("334 UGFzc3dvcmQ6")
                            reader.ReadLine()
                            writer.WriteLine("235 ok")
                        ElseIf line.ToUpperInvariant().StartsWith("AUTH PLAIN") Then
                            ' Substring(11) skips "AUTH PLAIN "; the decoded value is split at NUL
                            ' characters, and part 1, the user name, is kept.
                            mail.User = Encoding.UTF8.GetString(Convert.FromBase64String(line.Substring(11))).Split(ChrW(0))(1)
                            writer.WriteLine("235 ok")
                        ElseIf line.ToUpperInvariant().StartsWith("MAIL FROM:") Then
                            ' "MAIL FROM:" is 10 characters long and "RCPT TO:" is 8; angle
                            ' brackets and spaces are trimmed off the address.
                            mail.From = line.Substring(10).Trim("<"c, ">"c, " "c)
                            writer.WriteLine("250 ok")
                        ElseIf line.ToUpperInvariant().StartsWith("RCPT TO:") Then
                            mail.Recipients.Add(line.Substring(8).Trim("<"c, ">"c, " "c))
                            writer.WriteLine("250 ok")
                        ElseIf verb = "DATA" Then
                            writer.WriteLine("354 go on")
                            Dim data As New StringBuilder()
                            Do
                                line = reader.ReadLine()
                                ' A line that holds only a dot ends the message body.
                                If line = "." Then Exit Do
                                data.AppendLine(line)
                            Loop
                            mail.Data = data.ToString()
                            ' Messages is filled on this thread and read from the test's thread.
                            SyncLock Messages
                                Messages.Add(mail)
                            End SyncLock
                            ' The next message on the same connection keeps User and Secure,
                            ' because the login and TLS last as long as the connection.
                            mail = New Message With {.User = mail.User, .Secure = mail.Secure}
                            writer.WriteLine("250 kept")
                        ElseIf verb = "QUIT" Then
                            writer.WriteLine("221 bye")
                            Exit Do
                        Else
                            ' Any other command, such as RSET or NOOP, is simply answered with
                            ' 250.
                            writer.WriteLine("250 ok")
                        End If
                    Loop
                End Using
            Loop
        Catch stopped As SocketException
        Catch stopped As ObjectDisposedException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stop makes the blocked AcceptTcpClient throw, and the catch in Serve then ends the
        ' thread quietly.
        Listener.Stop()
    End Sub
End Class
