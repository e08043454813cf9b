' Tests the configured mail connection by really talking to the servers and returns 0 on success
' or -1 on failure. When m is 0, the settings are first read from the FConnectRule controls into
' module variables and every failure is shown in a message box; other values of m reuse the stored
' variables and fail silently. An optional POP3 login (USER/PASS or APOP) comes first, then a
' check that the POP3 and SMTP hosts resolve to addresses with the same prefix. Then one of three
' SMTP paths runs: a plain socket, MailKit, or an SslStream. The plain socket and POP3 steps share
' _stream and _recMsg with SendData and ReceiveData. SystemFileUpdate runs the data-file upgrade
' steps in a fixed order and then records the version value.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.DirectoryServices
Imports System.Security.Cryptography
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports MailKit
Imports MimeKit
Imports MailKit.Security
Imports MailKit.Net.Smtp
Imports MailKit.Net.Pop3
Imports MailKit.Search
Imports Google.Apis.Auth.OAuth2
Imports System.Text.Json
Imports System.Threading
Imports Google.Apis.Auth.OAuth2.Flows
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Util.Store
Imports Google.Apis.Services

Partial Module Module1

#Region "メールパッケージ"
    ''' <summary>
    ''' Checks the SMTP connection, and the POP3 login when it applies. The Short result is 0 when
    ''' the whole sequence succeeds and -1 when any step fails; there is no other value.
    ''' </summary>
    Public Function SmtpConnectTest(m As Short) As Short

        ' pop3Client is used only on the POP3 path and client only on the SMTP socket paths. The
        ' MailKit path opens its own connection and uses neither.
        Dim pop3Client As New TcpClient
        Dim client As New TcpClient

        Dim sw As Integer

        ' Only this branch refreshes the global settings from the form. When m is not 0,
        ' AuthSystem, the server names, the ports, the accounts and the mode flags keep whatever
        ' values they already hold.
        If m = 0 Then
            With FConnectRule
                AuthSystem = CShort(FConnectRule.AuthSystem.Text)
                If FConnectRule.APOP.CheckState = CheckState.Checked Then
                    intApopFlag = 1
                Else
                    intApopFlag = 0
                End If
                If FConnectRule.SmtpOmit.CheckState = CheckState.Checked Then
                    SmtpOmitMode = True
                Else
                    SmtpOmitMode = False
                End If
                If FConnectRule.SSLConn.CheckState = CheckState.Checked Then
                    SslConnMode = True
                Else
                    SslConnMode = False
                End If
                If FConnectRule.SSLSend.CheckState = CheckState.Checked Then
                    SslSendMode = True
                Else
                    SslSendMode = False
                End If
                ' Option18 drives the OAuth choice here, and the refresh-token check below reads
                ' the same checkbox again.
                blnOAuthConnect = FConnectRule.Option18.Checked
                strSMTPServerName = FConnectRule.SMTPServerName.Text
                strSmtpAccount = FConnectRule.SmtpAccount.Text
                strSmtpPassword = FConnectRule.SmtpPassword.Text

                ' The SMTP port is required in every mode, so it is checked before CInt converts
                ' it further down.
                If FConnectRule.SMTPPort.Text.Trim.Length = 0 Then
                    MessageBox.Show("ポート番号を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return -1
                End If
                If FConnectRule.isGoogleSelected = True Then
                    If strSMTPServerName.Trim.Length = 0 Then
                        MessageBox.Show("SMTPサーバー名、アカウント名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return -1
                    End If
                End If

                SMTPPort = CInt(FConnectRule.SMTPPort.Text)

                strPOP3ServerName = FConnectRule.POP3ServerName.Text
                strPop3Account = FConnectRule.Pop3Account.Text
                strPop3Password = FConnectRule.Pop3Password.Text
                ' A POP3 port is required only when AuthSystem is 0 and SmtpOmitMode is off, which
                ' is exactly when the POP3 login below runs. An empty box in other modes leaves
                ' POP3Port unchanged.
                If FConnectRule.POP3Port.Text.Trim.Length > 0 Then
                    POP3Port = CInt(FConnectRule.POP3Port.Text)
                ElseIf AuthSystem = 0 And SmtpOmitMode = False Then
                    MessageBox.Show("ポート番号を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return -1
                End If

            End With

            ' With OAuth selected, a stored refresh token must already exist. The one exception is
            ' a Gmail server with Google selected, which authenticates through
            ' GmailUtil.GetGamilAuth2 further down instead.
            If FConnectRule.Option18.Checked = True Then
                If Not (GmailUtil.IsGmail(strSMTPServerName) And FConnectRule.isGoogleSelected = True) Then
                    If strRefreshToken = "" Then
                        If m = 0 Then
                            MessageBox.Show("トークンが発行されていません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Return -1
                    End If
                End If
            End If
        End If


        ' These variables are used only by the APOP branch, to build the digest from the greeting
        ' timestamp and the password.
        Dim objMD5 As MD5CryptoServiceProvider
        Dim byteData1 As Byte()
        Dim byteHash1 As Byte()
        Dim sb As StringBuilder
        Dim c As Byte
        Dim strApop As String


        ' With AuthSystem 0 and SMTP omission off, the login is proven over POP3 before SMTP is
        ' contacted. With AuthSystem above 0, SMTP AUTH is used instead, later in the function.
        If AuthSystem = 0 And SmtpOmitMode = False Then

            '受信サーバー名ならびにポート番号
            Try
                ' _stream now points at the POP3 connection, so the SendData and ReceiveData calls
                ' below talk to the POP3 server until _stream is reassigned at the SMTP connect.
                pop3Client.Connect(strPOP3ServerName, POP3Port)
                _stream = pop3Client.GetStream
            Catch ex As Exception
                If m = 0 Then
                    MessageBox.Show("POP3サーバー名ならびにポート番号を確認してください。" & vbCr & ex.Message, _AssemblyName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End If
                Return -1
            End Try

            ' This reads the greeting into _recMsg. The APOP branch needs this greeting text to
            ' extract its timestamp.
            ReceiveData()
            If intApopFlag = 0 Then
                SendData("USER " & strPop3Account & vbCrLf)
                ReceiveData()
                ' POP3 replies begin with +OK on success, so any other prefix is treated as a
                ' rejection of the account name.
                If _recMsg.StartsWith("+OK") Then
                    SendData("PASS " & strPop3Password & vbCrLf)
                    ReceiveData()
                    If _recMsg.StartsWith("+OK") Then
                        SendData("QUIT" & vbCrLf)
                        ReceiveData()
                        pop3Client.Close()
                    Else
                        ' On a rejected password, QUIT is still sent so the server closes the
                        ' session cleanly. If sending QUIT itself fails, the catch still closes
                        ' the socket and reports the same message with the exception text added.
                        Try
                            SendData("QUIT" & vbCrLf)
                            ReceiveData()
                            pop3Client.Close()
                            If m = 0 Then
                                MessageBox.Show("アカウント名およびパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Catch ex As Exception
                            pop3Client.Close()
                            If m = 0 Then
                                MessageBox.Show("アカウント名およびパスワードを確認してください。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        End Try
                    End If
                Else
                    '+OK返ってこない
                    SendData("QUIT" & vbCrLf)
                    ReceiveData()
                    pop3Client.Close()
                    If m = 0 Then
                        MessageBox.Show("アカウント名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End If
            Else

                'APOP

                strApop = Nothing
                Try
                    ' The timestamp is taken from '<' to '>' inclusive. For the greeting "+OK
                    ' <ab@x>", '<' is at 4 and '>' is at 9, so the length is 9-4+1=6 and the
                    ' result is "<ab@x>". If the greeting has no '<', IndexOf returns -1 and
                    ' Substring throws, which is reported as missing APOP support.
                    strApop = _recMsg.Substring(_recMsg.IndexOf("<"c), _recMsg.IndexOf(">"c) - _recMsg.IndexOf("<"c) + 1)
                Catch ex As Exception
                    If m = 0 Then
                        MessageBox.Show("サーバのAPOP対応を確認して下さい" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End Try

                ' The digest input is the timestamp followed directly by the password, with no
                ' separator.
                strApop = strApop & strPop3Password

                objMD5 = New MD5CryptoServiceProvider()
                ' The string becomes bytes through Encoding.Default, so a password with non-ASCII
                ' characters hashes according to that encoding.
                byteData1 = System.Text.Encoding.Default.GetBytes(strApop)
                byteHash1 = objMD5.ComputeHash(byteData1)
                sb = New StringBuilder()

                ' Each hash byte becomes two lowercase hex digits, so the 16-byte MD5 hash gives a
                ' 32-character string. The "x2" format already yields lowercase.
                For Each c In byteHash1
                    sb.Append(c.ToString("x2"))
                Next

                strApop = sb.ToString().ToLower()

                ' The server accepts the login if its own digest of the same timestamp and
                ' password matches this one.
                SendData("APOP " & strPop3Account & " " & strApop & vbCrLf)
                ReceiveData()

                If _recMsg.StartsWith("+OK") Then
                    SendData("QUIT" & vbCrLf)
                    ReceiveData()
                    pop3Client.Close()
                Else
                    Try
                        SendData("QUIT" & vbCrLf)
                        ReceiveData()

                        pop3Client.Close()

                        If m = 0 Then
                            MessageBox.Show("アカウント名およびパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1

                    Catch ex As Exception

                        pop3Client.Close()

                        If m = 0 Then
                            MessageBox.Show("アカウント名およびパスワードを確認してください。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1

                    End Try
                End If
            End If


            'ホスト名が一致するかを確認
            Try
                ' The POP3 login counts for SMTP only if both hosts look like the same server
                ' group. Both names are resolved, and the SMTP address must begin with the POP3
                ' address cut after its last '.' or ':'.
                Dim strPop3MailHostIP As String
                strPop3MailHostIP = GetPreferredHostIP(strPOP3ServerName)

                sw = strPop3MailHostIP.LastIndexOfAny(New Char() {"."c, ":"c})
                Dim strBaseIP As String = strPop3MailHostIP.Substring(0, sw + 1)

                Try
                    Dim strSMTPMailHostIP As String
                    strSMTPMailHostIP = GetPreferredHostIP(strSMTPServerName)

                    If Not strSMTPMailHostIP.StartsWith(strBaseIP) Then
                        If m = 0 Then
                            MessageBox.Show("このPOP3サーバーとSMTPサーバーの組み合わせでは認証できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    End If


                Catch ex As Exception
                    If m = 0 Then
                        MessageBox.Show("SMTPサーバー名ならびにポート番号を確認してください。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End Try

            Catch ex As Exception
                If m = 0 Then
                    MessageBox.Show("このPOP3サーバーとSMTPサーバーの組み合わせでは認証できません。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return -1
            End Try

        End If

        '送信サーバー
        Dim ansewer As Short '実行後の返答
        ' sslSender stays Nothing except on the SslSendMode path, so that path's Finally can
        ' dispose it only when the stream was created.
        Dim sslSender As SslStream = Nothing

        '接続

        If SslSendMode = False Then
            If SslConnMode = False AndAlso blnOAuthConnect = False Then
                '送信サーバー名ならびにポート番号
                Try

                    ' Reassigning _stream moves SendData and ReceiveData from the POP3 connection,
                    ' which is already closed by now, to the SMTP server.
                    client.Connect(strSMTPServerName, SMTPPort)
                    _stream = client.GetStream

                Catch ex As Exception
                    If m = 0 Then
                        MessageBox.Show("SMTPサーバー名ならびにポート番号を確認してください。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End Try

                ' The outer Try/Finally sends QUIT and closes the socket on every exit from this
                ' block, including each early Return -1.
                Try
                Try

                    ReceiveData()

                    ' 220 is the SMTP service-ready greeting. Any other first reply is a
                    ' connection failure.
                    If _recMsg.StartsWith("220") Then

                        SendData("EHLO " & strSMTPServerName & vbCrLf)
                        ReceiveData()

                        If _recMsg.StartsWith("250") Then

                        Else
                            ' Replies 500, 501 and 502 mean EHLO was not recognised, so HELO is
                            ' tried once as a fallback. Any other non-250 reply fails at once.
                            If _recMsg.StartsWith("500") Or _recMsg.StartsWith("501") Or _recMsg.StartsWith("502") Then
                                'SMTP拡張未対応エラー
                                'HELO送信

                                SendData("HELO " & strSMTPServerName & vbCrLf)
                                ReceiveData()

                                If _recMsg.StartsWith("250") Then
                                Else
                                    If m = 0 Then
                                        MessageBox.Show("SMTP拡張未対応のためHELOコマンドを送信しましたがエラーとなりました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                    Return -1
                                End If
                            Else
                                If m = 0 Then
                                    MessageBox.Show("EHLOコマンド送信時にSMTP拡張未対応以外のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                Return -1
                            End If
                        End If
                    Else
                        If m = 0 Then
                            MessageBox.Show("SMTPサーバーへの接続に失敗しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    End If
                Catch ex As Exception
                    If m = 0 Then
                        MessageBox.Show("SMTPサーバーへの接続に失敗しました。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End Try


                ' SMTP AUTH runs over the same shared stream. Authenticate's result codes are
                ' matched against the messages: 211 for PLAIN, 221 to 223 for LOGIN, 231 and 232
                ' for CRAM-MD5, and 240 for any other error.
                If AuthSystem > 0 And SmtpOmitMode = False Then

                    'SMTP認証の実施
                    ansewer = Authenticate()
                    Select Case ansewer
                        Case 0 'OK
                        Case 211
                            If m = 0 Then
                                MessageBox.Show("PLAIN認証に失敗しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 221
                            If m = 0 Then
                                MessageBox.Show("LOGINによる認証をサポートしているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 222
                            If m = 0 Then
                                MessageBox.Show("LOGINによる認証が拒否されました。アカウントを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 223
                            If m = 0 Then
                                MessageBox.Show("LOGINによる認証が拒否されました。パスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 231
                            If m = 0 Then
                                MessageBox.Show("CRAM-MD5による認証をサポートしているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 232
                            If m = 0 Then
                                MessageBox.Show("CRAM-MD5による認証が拒否されました。アカウントとパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        Case 240
                            If m = 0 Then
                                MessageBox.Show("SMTP認証のプロセスで原因不明のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                    End Select
                Else
                    '認証無し
                    ansewer = 0
                End If
                ' Returning from inside the Try still runs the Finally, so QUIT is sent after a
                ' successful check as well.
                Return 0
                Finally
                    Try
                        ' Errors while sending QUIT are swallowed so that client.Close always
                        ' runs.
                        SendData("QUIT" & vbCrLf)
                    Catch ex As Exception
                    End Try
                    client.Close()
                End Try

            Else

                ' This path proves the connection by really sending a message through MailKit. The
                ' sender address is both the From and the To, so it cannot run without one.
                Try
                    If String.IsNullOrEmpty(FConnectRule.address.Text) Then
                        If m = 0 Then
                            MessageBox.Show("送信者アドレスを先に設定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    End If
                    If m = 0 Then
                        ' Cancelling here returns -1, the same as a failure, and nothing is sent.
                        If MessageBox.Show("接続に成功すると送信者アドレスにテストメールが送信されます。", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                            Return -1
                        End If
                    End If

                    Dim sender As String = FConnectRule.address.Text
                    Dim receiver As String = FConnectRule.address.Text

                    ' client_id and client_secret are passed only to GmailUtil.GetGamilAuth2. The
                    ' other OAuth and password routes do not use them.
                    Dim client_id As String = GetGoogleOAuth2Data("client_id")
                    Dim client_secret As String = GetGoogleOAuth2Data("client_secret")

                    ' SMTPサーバーに接続して認証を行った上でメールを送信します。
                    Using smtp = New MailKit.Net.Smtp.SmtpClient()

                        ' Google selection comes from the form when m is 0. Otherwise it comes
                        ' from IsGoogleAuthProvider, because the form may not reflect the stored
                        ' settings.
                        Dim bln As Boolean = False
                        If m = 0 Then
                            bln = FConnectRule.isGoogleSelected
                        Else
                            bln = IsGoogleAuthProvider()
                        End If

                        ' SecureSocketOptions.Auto lets MailKit choose between SSL-on-connect and
                        ' STARTTLS based on the port and what the server offers.
                        smtp.Connect(strSMTPServerName, SMTPPort, SecureSocketOptions.Auto)

                        ' With AuthSystem 0 or SMTP omission on, the test message is sent without
                        ' authenticating.
                        If AuthSystem > 0 And SmtpOmitMode = False Then
                            If blnOAuthConnect = True Then
                                ' The first OAuth attempt uses the stored strAccessToken. After
                                ' any failure, a non-Gmail account refreshes the token through
                                ' GetToken("refresh") and retries once. An exception from the
                                ' retry reaches the outer catch and returns -1.
                                Try
                                    If GmailUtil.IsGmail(strSMTPServerName) And bln = True Then
                                        smtp.Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, client_id, client_secret))
                                    Else
                                        Dim oauth2 = New SaslMechanismOAuth2(strSmtpAccount.Trim, strAccessToken)
                                        smtp.Authenticate(oauth2)
                                    End If
                                Catch ex As Exception
                                    If Not (GmailUtil.IsGmail(strSMTPServerName) And bln = True) Then
                                        ' If GetToken returns -1, the stored token details and
                                        ' form fields are left untouched. The retry then still
                                        ' runs with the old access token.
                                        Select Case GetToken("refresh")
                                            Case -1 'GoogleOAuth2 Error
                                            Case Else
                                                TokenInfoUpdate()
                                                ' The form's token fields are updated even when m is
                                                ' not 0, so the displayed refresh token and date
                                                ' follow the saved values.
                                                FConnectRule.txtRefreshToken.Text = strRefreshToken
                                                FConnectRule.lblTokenYMD.Text = strTokenYMD
                                        End Select
                                    End If
                                    If GmailUtil.IsGmail(strSMTPServerName) And bln = True Then
                                        smtp.Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, client_id, client_secret))
                                    Else
                                        Dim oauth2 = New SaslMechanismOAuth2(strSmtpAccount.Trim, strAccessToken)
                                        smtp.Authenticate(oauth2)
                                    End If
                                End Try
                            Else
                                If GmailUtil.IsGmail(strSMTPServerName) And bln = True Then
                                    smtp.Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, client_id, client_secret))
                                Else
                                    ' The password route trims both the account and the password,
                                    ' so leading or trailing spaces in a password are not sent.
                                    smtp.Authenticate(New System.Net.NetworkCredential(strSmtpAccount.Trim, strSmtpPassword.Trim))
                                End If
                            End If
                        End If

                        ' The test message is plain text with a fixed subject and body, and it
                        ' goes from the address to itself.
                        Dim mailFrom = New MimeMessage()

                        mailFrom.From.Add(New MailboxAddress("", sender))
                        mailFrom.To.Add(New MailboxAddress("", receiver))

                        mailFrom.Subject = "BitMailPROテストメール"
                        Dim textPart = New TextPart(MimeKit.Text.TextFormat.Text)
                        textPart.Text = "このメールは、BitMailPROの接続テストにより送信されたメールです。"
                        mailFrom.Body = textPart
                        ' Timeout is in milliseconds, so 1000 * 60 gives 60 seconds for each
                        ' network operation before MailKit gives up.
                        smtp.Timeout = 1000 * 60
                        smtp.Send(mailFrom)
                        ' Disconnect(True) sends QUIT before the Using block disposes the client.
                        smtp.Disconnect(True)
                    End Using          '利用後Disposeさせる

                    Return 0
                Catch ex As Exception
                    If m = 0 Then
                        MessageBox.Show("接続に失敗しました。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End Try
            End If

        Else

            '送信サーバーへ接続
            Try
            ' TLS starts straight after the TCP connect (implicit TLS), with no STARTTLS step. The
            ' server name given to AuthenticateAsClient is the name that ValidateServerCertificate
            ' checks the certificate against.
            Try
                client.Connect(strSMTPServerName, SMTPPort)
                _stream = client.GetStream()

                sslSender = New SslStream(_stream, False, AddressOf ValidateServerCertificate, Nothing)
                sslSender.AuthenticateAsClient(strSMTPServerName)
            Catch ex As System.Security.Authentication.AuthenticationException
                If m = 0 Then
                    MessageBox.Show("接続に失敗しました。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return -1
            Catch ex As Exception
                If m = 0 Then
                    MessageBox.Show("SMTPサーバー名ならびにポート番号を確認してください。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return -1
            End Try

            Try

                ' _stream is the raw socket stream beneath the TLS layer. Every command and reply
                ' on this path therefore goes through sslSender with ReadMessage, not through
                ' SendData and ReceiveData.
                Dim strRes As String = ReadMessage(sslSender)
                If strRes.StartsWith("220") Then

                    '一旦EHLO?
                    '送信する
                    Dim msg As Byte() = Encoding.UTF8.GetBytes("EHLO " & strSMTPServerName & vbCrLf)
                    ' Commands are written as UTF-8 bytes and flushed at once, so the server sees
                    ' the full line before ReadMessage waits for its reply.
                    sslSender.Write(msg)
                    sslSender.Flush()

                    strRes = ReadMessage(sslSender)

                    If strRes.StartsWith("250") Then

                    Else
                        ' This applies the same EHLO-to-HELO fallback rule as the plain-socket
                        ' path: only 500, 501 and 502 trigger HELO.
                        If strRes.StartsWith("500") Or strRes.StartsWith("501") Or strRes.StartsWith("502") Then
                            'SMTP拡張未対応エラー
                            'HELO送信
                            '送信する
                            msg = Encoding.UTF8.GetBytes("HELO " & strSMTPServerName & vbCrLf)
                            sslSender.Write(msg)
                            sslSender.Flush()

                            strRes = ReadMessage(sslSender)

                            If strRes.StartsWith("250") Then
                            Else
                                If m = 0 Then
                                    MessageBox.Show("SMTP拡張未対応のためHELOコマンドを送信しましたがエラーとなりました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                Return -1
                            End If
                        Else
                            If m = 0 Then
                                MessageBox.Show("EHLOコマンド送信時にSMTP拡張未対応以外のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Return -1
                        End If
                    End If
                Else
                    If m = 0 Then
                        MessageBox.Show("SMTPサーバーへの接続に失敗しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return -1
                End If
            Catch ex As Exception
                If m = 0 Then
                    MessageBox.Show("SMTPサーバーへの接続に失敗しました。" & vbCr & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return -1
            End Try

            ' AuthenticateSSL returns the same codes as Authenticate, and they map to the same
            ' messages as on the plain-socket path.
            If AuthSystem > 0 And SmtpOmitMode = False Then

                'SMTP認証の実施
                ansewer = AuthenticateSSL(sslSender)
                Select Case ansewer
                    Case 0 'OK
                    Case 211
                        If m = 0 Then
                            MessageBox.Show("PLAIN認証に失敗しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 221
                        If m = 0 Then
                            MessageBox.Show("LOGINによる認証をサポートしているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 222
                        If m = 0 Then
                            MessageBox.Show("LOGINによる認証が拒否されました。アカウントを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 223
                        If m = 0 Then
                            MessageBox.Show("LOGINによる認証が拒否されました。パスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 231
                        If m = 0 Then
                            MessageBox.Show("CRAM-MD5による認証をサポートしているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 232
                        If m = 0 Then
                            MessageBox.Show("CRAM-MD5による認証が拒否されました。アカウントとパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    Case 240
                        If m = 0 Then
                            MessageBox.Show("SMTP認証のプロセスで原因不明のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                End Select
            Else
                ansewer = 0
            End If

            Return 0
            Finally
                ' The SslStream is disposed and the socket closed on every exit from this path. No
                ' QUIT is sent here, unlike the plain-socket path.
                If sslSender IsNot Nothing Then
                    sslSender.Dispose()
                End If
                client.Close()
            End Try

        End If

    End Function

    ''' <summary>
    ''' This resolves a host name and returns the first IPv4 address in the DNS list. If there is
    ''' none, it returns the first address of any family, usually IPv6. A failed lookup throws to
    ''' the caller's handler.
    ''' </summary>
    Private Function GetPreferredHostIP(hostName As String) As String
        Dim list As IPAddress() = System.Net.Dns.GetHostEntry(hostName).AddressList
        For Each a As IPAddress In list
            If a.AddressFamily = AddressFamily.InterNetwork Then
                Return a.ToString
            End If
        Next
        Return list(0).ToString
    End Function


#End Region

    ''' <summary>
    ''' Runs the data-file upgrade steps in a fixed order: the registration file, then the
    ''' ConnectRule fix-up, the reservation file, the log file, and finally the stored version
    ''' value.
    ''' </summary>
    Public Function SystemFileUpdate() As Short

        ' UpdateRegFile runs before the connection is opened, so setRegConnectionString points at
        ' the file that has just been updated.
        UpdateRegFile()
        Dim CN As New System.Data.OleDb.OleDbConnection
        Try

            CN.ConnectionString = setRegConnectionString()
            CN.Open()
            Dim cmd As New System.Data.OleDb.OleDbCommand
            cmd.Connection = CN
            ' Rows whose SettingState is NULL are set to 0, so later code reading the column sees
            ' a number. Rows that already have a value are left unchanged.
            cmd.CommandText = "UPDATE ConnectRule SET SettingState = 0 Where SettingState Is Null;"
            Dim res As Integer = cmd.ExecuteNonQuery

        Catch ex As Exception
            ' Errors are shown with the full exception text, and execution continues to the
            ' remaining update steps.
            MessageBox.Show(ex.ToString)
        Finally
            ' Close runs whether Open or the UPDATE succeeded or failed, so the file is never left
            ' open.
            If CN IsNot Nothing Then
                CN.Close()
            End If
        End Try

        ' The reservation and log updates run even if the ConnectRule fix-up failed.
        UpdateRsvFile()

        UpdateLogFile()
        ' The version value is written last, only after every earlier update step has run.
        ClassRegistry.setVersionValue()

    End Function

End Module
