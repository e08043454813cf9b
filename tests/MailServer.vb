Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

''' <summary>
''' The tests' SMTP and POP3 servers on 127.0.0.1: SMTP with AUTH PLAIN, LOGIN, CRAM-MD5 and XOAUTH2
''' (one account; XOAUTH2 takes the access token in Token), POP3 with USER/PASS. Each mail received is
''' kept whole in Mails, with its envelope recipients.
''' </summary>
Public Class MailServer
    ''' <summary>
    ''' The one account that every SMTP AUTH mechanism and POP3 PASS compare against. Password can
    ''' be set after construction, so a test can change it after a setting was saved with the old
    ''' one, and every login then fails.
    ''' </summary>
    Public Const User As String = "user@example.test"
    Public Property Password As String = "secret"
    ''' <summary>
    ''' XOAUTH2 accepts only a non-empty Token that matches exactly. While Token is empty, every
    ''' XOAUTH2 attempt gets 535.
    ''' </summary>
    Public Property Token As String = ""
    ''' <summary>
    ''' Entries are added from per-connection session threads and read from test code, so adding and
    ''' WaitFor both lock the list itself. Each entry holds a copy of the envelope recipients at
    ''' DATA time and the message text with dot-stuffing undone and CRLF line ends.
    ''' </summary>
    Public ReadOnly Mails As New List(Of (Rcpt As List(Of String), Data As String))
    Public ReadOnly SmtpPort As Integer
    Public ReadOnly Pop3Port As Integer
    Private ReadOnly smtp As TcpListener
    Private ReadOnly pop As TcpListener

    Public Sub New()
        ' Port 0 lets the system pick a free port, so several servers can run side by side. The
        ' chosen ports are read back from LocalEndpoint once each listener has started.
        smtp = New TcpListener(IPAddress.Loopback, 0) : smtp.Start()
        pop = New TcpListener(IPAddress.Loopback, 0) : pop.Start()
        SmtpPort = CType(smtp.LocalEndpoint, IPEndPoint).Port
        Pop3Port = CType(pop.LocalEndpoint, IPEndPoint).Port
        Listen(smtp, AddressOf SmtpSession)
        Listen(pop, AddressOf Pop3Session)
    End Sub

    ''' <summary>
    ''' Accepts clients on one background thread and gives each client its own background thread, so
    ''' sessions run in parallel and none keeps the process alive. The accept loop ends only when
    ''' AcceptTcpClient throws SocketException.
    ''' </summary>
    Private Shared Sub Listen(l As TcpListener, session As Action(Of StreamReader, StreamWriter))
        Dim t As New Thread(Sub()
                                Try
                                    Do
                                        Dim c = l.AcceptTcpClient()
                                        Dim w As New Thread(Sub()
                                                                Using c
                                                                    Dim s = c.GetStream()
                                                                    ' UTF-8 without BOM keeps preamble bytes out of the
                                                                    ' greeting. CRLF line ends match the protocol.
                                                                    ' AutoFlush sends each reply at once, which matters
                                                                    ' because the client waits for every reply before it
                                                                    ' sends its next command.
                                                                    Dim r As New StreamReader(s, New UTF8Encoding(False))
                                                                    Dim o As New StreamWriter(s, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                                                                    Try
                                                                        ' A client that drops mid-session shows up as
                                                                        ' IOException, which ends only that session; the
                                                                        ' Using still disposes the client.
                                                                        session(r, o)
                                                                    Catch ex As IOException
                                                                    End Try
                                                                End Using
                                                            End Sub) With {.IsBackground = True}
                                        w.Start()
                                    Loop
                                Catch ex As SocketException
                                End Try
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>
    ''' Decodes a base64 argument to UTF-8 text. Malformed base64 throws FormatException, which
    ''' nothing here catches.
    ''' </summary>
    Private Function B64(s As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(s))
    End Function

    Private Sub SmtpSession(r As StreamReader, o As StreamWriter)
        Dim rcpt As New List(Of String)
        Dim authed = False
        o.WriteLine("220 localhost ESMTP test")
        Do
            Dim line = r.ReadLine()
            If line Is Nothing Then Return
            ' Commands are matched on an upper-cased copy, while arguments are taken from the
            ' original line so their case is kept.
            Dim cmd = line.ToUpperInvariant()
            If cmd.StartsWith("EHLO") Then
                ' The hyphen after 250 marks a continuation line and the space marks the last line
                ' of the capability reply.
                o.WriteLine("250-localhost") : o.WriteLine("250-8BITMIME") : o.WriteLine("250 AUTH PLAIN LOGIN CRAM-MD5 XOAUTH2")
            ElseIf cmd.StartsWith("HELO") Then
                o.WriteLine("250 localhost")
            ElseIf cmd.StartsWith("AUTH PLAIN") Then
                ' "AUTH PLAIN " is 11 characters, so whatever follows is the initial response. If
                ' there is none, a bare 334 asks for it on the next line.
                Dim arg = If(line.Length > 11, line.Substring(11).Trim(), "")
                If arg = "" Then o.WriteLine("334 ") : arg = r.ReadLine()
                Dim parts = B64(arg).Split(ChrW(0))
                authed = parts.Length = 3 AndAlso parts(1) = User AndAlso parts(2) = Password
                o.WriteLine(If(authed, "235 2.7.0 accepted", "535 5.7.8 bad credentials"))
            ElseIf cmd.StartsWith("AUTH LOGIN") Then
                o.WriteLine("334 VXNlcm5hbWU6")
                Dim u = B64(r.ReadLine())
                o.WriteLine("334 UGFzc3dvcmQ6")
                Dim p = B64(r.ReadLine())
                authed = u = User AndAlso p = Password
                o.WriteLine(If(authed, "235 2.7.0 accepted", "535 5.7.8 bad credentials"))
            ElseIf cmd.StartsWith("AUTH CRAM-MD5") Then
                ' A new random challenge is made for each attempt. The reply must be the user, a
                ' space, and the lowercase hex HMAC-MD5 of the challenge keyed with Password; the
                ' server recomputes that digest here to compare.
                Dim challenge = "<" & Guid.NewGuid().ToString("N") & "@localhost>"
                o.WriteLine("334 " & Convert.ToBase64String(Encoding.ASCII.GetBytes(challenge)))
                Dim answer = B64(r.ReadLine()).Split(" "c)
                Dim h As New HMACMD5(Encoding.UTF8.GetBytes(Password))
                ' BitConverter gives "AB-CD-…". Dropping the hyphens and lower-casing gives the
                ' 32-character hex that the client sends.
                Dim digest = BitConverter.ToString(h.ComputeHash(Encoding.ASCII.GetBytes(challenge))).Replace("-", "").ToLowerInvariant()
                authed = answer.Length = 2 AndAlso answer(0) = User AndAlso answer(1) = digest
                o.WriteLine(If(authed, "235 2.7.0 accepted", "535 5.7.8 bad credentials"))
            ElseIf cmd.StartsWith("AUTH XOAUTH2") Then
                ' "AUTH XOAUTH2 " is 13 characters. As with PLAIN, an empty initial response is
                ' asked for with a 334.
                Dim arg = If(line.Length > 13, line.Substring(13).Trim(), "")
                If arg = "" Then o.WriteLine("334 ") : arg = r.ReadLine()
                ' The decoded text must be exactly user=, the account, Ctrl-A, auth=Bearer, a
                ' space, the token, and then two Ctrl-A characters.
                authed = Token <> "" AndAlso B64(arg) = "user=" & User & ChrW(1) & "auth=Bearer " & Token & ChrW(1) & ChrW(1)
                If authed Then
                    o.WriteLine("235 2.7.0 accepted")
                Else
                    ' On failure the server sends a base64 error payload in a 334, reads the
                    ' client's answer line, and only then gives the final 535.
                    o.WriteLine("334 eyJzdGF0dXMiOiI0MDEifQ==") : r.ReadLine() : o.WriteLine("535 5.7.8 bad token")
                End If
            ElseIf cmd.StartsWith("MAIL FROM") Then
                ' Each MAIL FROM starts a new envelope, so recipients from an earlier message in
                ' the same session don't carry over.
                rcpt.Clear()
                o.WriteLine(If(authed, "250 ok", "530 5.7.0 authentication required"))
            ElseIf cmd.StartsWith("RCPT TO") Then
                rcpt.Add(line.Substring(line.IndexOf(":"c) + 1).Trim().Trim("<"c, ">"c))
                o.WriteLine(If(rcpt.Last().StartsWith("refused@"), "550 5.1.1 no such user", "250 ok"))
            ElseIf cmd = "DATA" Then
                o.WriteLine("354 go ahead")
                Dim data As New StringBuilder
                Do
                    Dim d = r.ReadLine()
                    ' Data ends at a lone dot or when the connection closes.
                    If d Is Nothing OrElse d = "." Then Exit Do
                    ' Undoes dot-stuffing, so a line sent as ".." plus text is stored as "." plus
                    ' text.
                    data.Append(If(d.StartsWith(".."), d.Substring(1), d)).Append(vbCrLf)
                Loop
                SyncLock Mails
                    ' The recipient list is copied so that clearing it at the next MAIL FROM can't
                    ' change the stored entry.
                    Mails.Add((New List(Of String)(rcpt), data.ToString()))
                End SyncLock
                o.WriteLine("250 queued")
            ElseIf cmd = "QUIT" Then
                o.WriteLine("221 bye") : Return
            ElseIf cmd.StartsWith("RSET") OrElse cmd.StartsWith("NOOP") Then
                o.WriteLine("250 ok")
            Else
                o.WriteLine("502 unknown command")
            End If
        Loop
    End Sub

    Private Sub Pop3Session(r As StreamReader, o As StreamWriter)
        ' Only USER and PASS are checked. STAT reports an empty mailbox whether or not PASS
        ' succeeded.
        Dim u = ""
        o.WriteLine("+OK POP3 test")
        Do
            Dim line = r.ReadLine()
            If line Is Nothing Then Return
            Dim cmd = line.ToUpperInvariant()
            If cmd.StartsWith("USER ") Then
                ' "USER " and "PASS " are both 5 characters, so Substring(5) takes the argument
                ' exactly as sent.
                u = line.Substring(5) : o.WriteLine("+OK")
            ElseIf cmd.StartsWith("PASS ") Then
                o.WriteLine(If(u = User AndAlso line.Substring(5) = Password, "+OK logged in", "-ERR bad login"))
            ElseIf cmd = "CAPA" Then
                ' A multi-line reply that lists only USER and ends with a lone dot.
                o.WriteLine("+OK") : o.WriteLine("USER") : o.WriteLine(".")
            ElseIf cmd = "STAT" Then
                o.WriteLine("+OK 0 0")
            ElseIf cmd = "QUIT" Then
                o.WriteLine("+OK bye") : Return
            Else
                o.WriteLine("-ERR unknown command")
            End If
        Loop
    End Sub

    ''' <summary>Waits until n mails have come, or the time is up.</summary>
    Public Function WaitFor(n As Integer, Optional seconds As Integer = 20) As Boolean
        ' Checks Mails.Count under the lock every 100 ms until at least n mails are stored or the
        ' deadline passes. For example, WaitFor(3) with the default gives up after about 20
        ' seconds and returns False for the caller to assert on.
        Dim limit = Now.AddSeconds(seconds)
        While Now < limit
            SyncLock Mails
                If Mails.Count >= n Then Return True
            End SyncLock
            Thread.Sleep(100)
        End While
        Return False
    End Function
End Class
