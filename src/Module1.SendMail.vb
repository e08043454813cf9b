' Sends one mail per selected row of an address table and logs each step to an OLE DB log
' database. sendMail fills a DataSet over ODBC or OLEDB and writes a start row to ConnLog. It then
' runs passes of a Do loop; each pass opens one session (an optional POP3 login, then hand-written
' SMTP over TCP or an SslStream, or a MailKit client) and writes a Log row and a list entry per
' row. When lngSendLimit ends a pass the table is refetched, and BadRecord holds IDs of unsent
' rows. The hand-written paths set _stream before SendData and ReceiveData and read replies from
' _recMsg.
Partial Module Module1
    ''' <summary>
    ''' Returns 0 when the run ends normally, is cancelled, or stops because the send-check field
    ''' could not be updated, and 290 when the query returned no rows. Otherwise it returns the
    ''' rtnCode still set when the Finally block runs: a POP3, SMTP connection or authentication
    ''' code from a GoTo errorSet, 303 for an HTML body without body tags, or 300 from the outer
    ''' Catch. Per-row failures do not reach the return value, because rtnCode is reset to 0 after
    ''' each row is logged.
    ''' </summary>
    Public Function sendMail() As Int16
        ' rtnCode is the code of the current step; it is reset for each row and read by the
        ' Finally block to choose the outcome of the run.
        Dim rtnCode As Int16 = 0
        Dim returnCode As Int16
        ' Counts every row that reaches the send step, across all passes; it is the SendNo written
        ' to Log, the number shown in the progress label and the numerator of the progress bar.
        Dim cntTH As Int64
        ' Row count of the first query only; later refetches do not change it, so it stays the
        ' denominator for progress and the bound that runCnt is tested against.
        Dim sendCnt As Int64
        Dim dRow As DataRow
        ' Position within the current pass, reset to 1 at the start of each pass and compared with
        ' lngSendLimit after every row, whether the row was selected or not.
        Dim cnt As Int64
        ' ds holds a single table, Addressee, which is emptied and refilled on every pass.
        Dim ds As New DataSet("Addressee")
        Dim sendAddress As String = ""
        Dim strSqlData As String
        Dim dsLog As DataSet
        Dim sName As String = ""
        Dim compName As String = ""
        Dim deptName As String = ""
        Dim ps As String = ""
        ' cnDB, cmdDB and adpDB are typed through the common base classes so the same code serves
        ' both the ODBC and the OLEDB providers.
        Dim cnDB As System.Data.Common.DbConnection = Nothing
        Dim cmdDB As System.Data.Common.DbCommand
        Dim adpDB As System.Data.Common.DbDataAdapter
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim cmdLog As New System.Data.OleDb.OleDbCommand
        ' One more than the number of selected rows handled so far; the Do loop ends once it
        ' passes sendCnt.
        Dim runCnt As Int64
        Dim cnt64 As Int64
        ' ID of the current row; it is the value BadRecord stores and BadRecordCheck looks up.
        Dim sendMSec As Int64
        Dim rtnMessage As String
        Dim logAddress As String = ""
        ' Name of the column whose True or 1 value marks a row for sending in the current mode.
        Dim checkField As String = ""
        Dim dRowCnt As Int64
        ' Set to -1 when the send-check UPDATE fails; it stops both the For and the Do and is
        ' reported by the Finally block as a forced stop.
        Dim errorCode As Short
        ' CC address as written to the Log table, masked or plain according to refPrivacyLevel.
        Dim noValue As String = ""
        ' sendChk and sendContent name the step and the message that go into ConnLog at the start
        ' and at the end of the run.
        Dim sendChk As String = ""
        Dim sendContent As String = ""
        ' Current capacity of BadRecord; it is grown by 10 whenever a write lands past the end.
        Dim dateKey As Integer
        errorCode = 0
        returnCode = 0
        runCnt = 1
        ' A value of -1, read before each row, leaves both loops and is reported by the Finally
        ' block as a cancelled run.
        SendCancelFlag = 0
        ' Per-run counters of rows sent and rows failed; rtnOK above 0 is also tested in the
        ' Finally block.
        rtnERR = 0
        rtnOK = 0
        ' A body typed under Mono ends its lines with LF only; it goes out on CRLF lines, also when
        ' 本文の体裁を維持する skips setNewLineCode, and in an HTML mail, which is split from strMailBody.
        strMailBodyOrg = Replace(Replace(strMailBodyOrg, vbCrLf, vbLf), vbLf, vbCrLf)
        strMailBody = Replace(Replace(strMailBody, vbCrLf, vbLf), vbLf, vbCrLf)
        ' startTime and endTime bracket the run; endTime is set in the Finally block.
        startTime = Now()
        ' Hides the address grid, disposes its backing dtSetDGV and shows the send-result list in
        ' its place for the whole run.
        FBase.DataGridView1.Visible = False
        dtSetDGV.Dispose()
        FBase.SendMailList.Refresh()
        FBase.SendMailList.Visible = True

        '送信チェック記録用テキスト 初期値として 0 を設定
        Dim textFlgOn As String
        ' Literal spliced into the UPDATE that marks a sent row: dbFileTypeFlag 0 and 1 get the
        ' word False, every other type gets 0.
        Select Case dbFileTypeFlag
            Case 0, 1
                textFlgOn = "False"
            Case Else
                textFlgOn = "0"
        End Select
        'ログファイル用データセットを定義
        dsLog = New DataSet("Log")

        ' Everything through the Do loop runs inside this Try; GoTo noError and GoTo errorSet both
        ' leave it through the Finally block, which logs the outcome and sets returnCode.
        Try
            '送信ログデータベース　open
            cn.ConnectionString = Module1.setLogConnectionString()
            ' The log connection cn is opened first and serves the start and end ConnLog rows as
            ' well as every Log row.
            cn.Open()
            strCnString = Module1.setConnectionString()
            ' strSqlData is kept for every refetch, so each pass runs the same query against the
            ' current data.
            strSqlData = Module1.MakeSqlString(intSendMode)

            ' intSendMode 0 reads the send column, any other value the TestSend column; the same
            ' mode value also chose the SQL above.
            If intSendMode = 0 Then
                checkField = "send"
            Else
                checkField = "TestSend"
            End If

            '送信先データベース　接続
            If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                'OLEDB(ODBC)接続文字列の生成
                cnDB = New System.Data.Odbc.OdbcConnection(strCnString)

                'データベース用のコマンドを作成
                cmdDB = New System.Data.Odbc.OdbcCommand()

                'データ抽出用データアダプター設定
                adpDB = New System.Data.Odbc.OdbcDataAdapter(strSqlData, cnDB)
            Else
                'OLEDB接続文字列の生成
                cnDB = New System.Data.OleDb.OleDbConnection(strCnString)

                'データベース用のコマンドを作成
                cmdDB = New System.Data.OleDb.OleDbCommand()

                'データ抽出用データアダプター設定
                adpDB = New System.Data.OleDb.OleDbDataAdapter(strSqlData, cnDB)
            End If
            'データ記録確認用データアダプター
            cmdDB.Connection = cnDB
            ' The connection is opened explicitly so it stays open across Fill calls and is ready
            ' for cmdDB's per-row UPDATE; a DataAdapter leaves an already open connection open
            ' after Fill.
            cnDB.Open()

            'アドレスデータをアクセスする
            adpDB.Fill(ds, "Addressee")
            sendCnt = ds.Tables("Addressee").Rows.Count()
            ' Only this first count sets sendCnt. A count of 0 jumps to noError, so no server is
            ' contacted and the Finally block reports 290.
            If sendCnt = 0 Then
                '送信先が1件も選択されていない
                GoTo noError
            End If
            ' BadRecord gets one slot per ten rows with a minimum of ten, and dateKey holds its
            ' size. For 250 rows Int(25.0) is 25, so slots 0 to 24; for 80 rows Int(8.0) is 8,
            ' which is not above 10, so ten slots and dateKey 10.
            dateKey = Int(sendCnt * 0.1)

            If dateKey > 10 Then
                ReDim BadRecord(dateKey - 1)
            Else
                ReDim BadRecord(9)
                dateKey = 10
            End If
            ' ms counts IDs recorded in BadRecord and is the next free index there; it only
            ' advances when lngSendLimit is above 0.
            Dim ms As Integer = 0
            ' Row count of the previous refetch; an unchanged count means the last pass made no
            ' progress.
            Dim sendRecordCnt As Integer = 0

            ' The list is emptied once per run, so it only shows the rows of this run.
            FBase.SendMailList.Items.Clear()
            FBase.SendMailList.Refresh()

            sendChk = "メール送信開始"
            sendContent = "メールを送信するための処理を開始しました。"

            'ログデータベースへの書き込み処理
            cmdLog = New System.Data.OleDb.OleDbCommand("INSERT INTO ConnLog (" & "RecordTime, SettingName, MailSubject, ConnectionProcess, ResultCode, ResultNote) VALUES (" &
                              "#" & Now().ToString("yyyy/MM/dd HH:mm:ss") & "#," &
                              "?,?,?," &
                              rtnCode & ",?)", cn)
            ' OLE DB binds ? placeholders by position, not by name, so these four AddWithValue
            ' calls must stay in the VALUES order SettingName, MailSubject, ConnectionProcess,
            ' ResultNote. The time and the result code (still 0 here) go into the SQL text
            ' directly, the time as a #...# date literal.
            cmdLog.Parameters.AddWithValue("@SettingName", If(strSettingName, ""))
            cmdLog.Parameters.AddWithValue("@MailSubject", SetEmoji_Text(strMailSubjectORG))
            cmdLog.Parameters.AddWithValue("@ConnectionProcess", sendChk)
            cmdLog.Parameters.AddWithValue("@ResultNote", sendContent)
            ' The start row is written before any server is contacted, so even a run that fails
            ' while connecting has both a start and an end row in ConnLog.
            cmdLog.ExecuteNonQuery()

            ' The label gets a fixed width of 400 while the status text changes; AutoSize is
            ' turned back on in the Finally block.
            FBase.InformationLabel.AutoSize = False
            FBase.InformationLabel.Width = 400

            ' roopCount counts passes that ended at the send limit; a nonzero value makes the next
            ' pass refetch the table before sending.
            Dim roopCount As Integer = 0

            ' Each pass of this loop is one server session. With sendCnt 250 and lngSendLimit 100,
            ' the first pass handles the first 100 rows, then later passes refetch and go on until
            ' runCnt passes 250, a refetch shows no progress, or a stop condition is met.
            Do Until runCnt > sendCnt
                ' New sockets are made on every pass: tcpSocket only for the POP3 login,
                ' tcpSslSocket for the SMTP session on both the plain and the SslStream paths.
                Dim tcpSocket As New System.Net.Sockets.TcpClient
                Dim tcpSslSocket As New System.Net.Sockets.TcpClient
                ' Only a pass that follows one cut off by the send limit refetches; the first pass
                ' uses the rows already filled above.
                If roopCount > 0 Then

                    If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                        'データ抽出用データアダプター設定
                        adpDB = New System.Data.Odbc.OdbcDataAdapter(strSqlData, cnDB)
                    Else
                        'データ抽出用データアダプター設定
                        adpDB = New System.Data.OleDb.OleDbDataAdapter(strSqlData, cnDB)
                    End If

                    'アドレスデータをアクセスする
                    adpDB.Fill(ds, "Addressee")

                    ' If the refetch returns exactly as many rows as BadRecord holds, the
                    ' remaining rows are taken to be the ones that already failed and the loop
                    ' stops. For example, with 3 recorded failures and 3 rows returned, no further
                    ' pass runs.
                    If ms = ds.Tables("Addressee").Rows.Count() Then
                        Exit Do
                    End If
                    ' A refetch with the same row count as the previous one counts as no progress
                    ' and ends the loop, so rows that keep failing cannot make it repeat without
                    ' end.
                    If sendRecordCnt = ds.Tables("Addressee").Rows.Count() Then
                        Exit Do
                    End If
                    sendRecordCnt = ds.Tables("Addressee").Rows.Count()

                    '再接続をしてから次のレコードに移るまでの待機秒数
                    If intReconnectInterval > 0 Then
                        Dim reSendTime As DateTime = DateTime.Now
                        reSendTime = reSendTime.AddSeconds(intReconnectInterval)
                        FBase.InformationLabel.Text = "インターバル待機中、" & reSendTime.ToString("HH時mm分ss秒") & "に送信を再開します。"
                        My.Application.DoEvents()
                        System.Threading.Thread.Sleep(CInt(intReconnectInterval * 1000))
                    End If
                End If

                ' cnt restarts at 1 on every pass, so lngSendLimit applies to each session
                ' separately.
                cnt = 1
                rtnCode = 0

                ' アドレスからデータ取得
                If AuthSystem = 0 And SmtpOmitMode = False Then
                    Try
                        ' POP3サーバー : ポート = 110
                        tcpSocket.Connect(strPOP3ServerName, POP3Port)

                        ' ストリームの取得
                        _stream = tcpSocket.GetStream()
                    Catch oExcept As Exception
                        ' Code 100 ends the whole run through errorSet, which passes through the
                        ' Finally block.
                        rtnCode = 100
                        sendContent = "POP3サーバー名ならびにポート番号を確認してください。"
                        GoTo errorSet
                    End Try
                    ' Reads the POP3 greeting; the APOP branch below takes its timestamp from this
                    ' reply in _recMsg.
                    ReceiveData()
                    ' intApopFlag 0 uses USER and PASS: 101 means the user name was rejected, 102
                    ' the password. QUIT is sent before closing; after a rejected password it is
                    ' wrapped in Try, so an error while quitting still leaves the code at 102.
                    If intApopFlag = 0 Then
                        SendData("USER " & strPop3Account & vbCrLf)
                        ReceiveData()
                        If _recMsg.StartsWith("+OK") Then
                            SendData("PASS " & strPop3Password & vbCrLf)
                            ReceiveData()
                            If _recMsg.StartsWith("+OK") Then
                                SendData("QUIT" & vbCrLf)
                                ReceiveData()
                                ' A successful login is closed with QUIT at once; only the login
                                ' itself is needed before the SMTP session.
                                tcpSocket.Close()
                                rtnCode = 0
                            Else
                                Try
                                    SendData("QUIT" & vbCrLf)
                                    ReceiveData()
                                    tcpSocket.Close()
                                    rtnCode = 102
                                    sendContent = "アカウント名およびパスワードを確認してください。"
                                Catch oExcept As Exception
                                    tcpSocket.Close()
                                    rtnCode = 102
                                    sendContent = "アカウント名およびパスワードを確認してください。"
                                End Try
                            End If
                        Else
                            SendData("QUIT" & vbCrLf)
                            ReceiveData()
                            tcpSocket.Close()
                            rtnCode = 101
                            sendContent = "アカウント名を確認してください。"
                        End If
                    Else
                        ' APOP takes the greeting's timestamp including the angle brackets,
                        ' appends the password, and sends the lowercase hex MD5 of that text in
                        ' the system default encoding. For a greeting "+OK <abc@host>" and
                        ' password "pw" the digest is taken over "<abc@host>pw". A greeting
                        ' without "<" makes Substring throw, which the outer Catch turns into 300.
                        Dim str As String = _recMsg.Substring(_recMsg.IndexOf("<"c),
                                                      _recMsg.IndexOf(">"c) - _recMsg.IndexOf("<"c) + 1)
                        str = str & strPop3Password
                        Dim md5 As System.Security.Cryptography.MD5CryptoServiceProvider =
                            New System.Security.Cryptography.MD5CryptoServiceProvider()
                        Dim byteData As Byte() = System.Text.Encoding.Default.GetBytes(str)
                        Dim hash As Byte() = md5.ComputeHash(byteData)
                        Dim myHash As System.Text.StringBuilder = New System.Text.StringBuilder()
                        For Each hashByte As Byte In hash
                            myHash.Append(hashByte.ToString("x2"))
                        Next
                        Dim txHASH As String = myHash.ToString().ToLower()
                        SendData("APOP " & strPop3Account & " " & txHASH & vbCrLf)
                        ReceiveData()
                        ' A rejected APOP reply is reported as 101, the same code as a rejected
                        ' user name on the USER path.
                        If _recMsg.StartsWith("+OK") Then
                            SendData("QUIT" & vbCrLf)
                            ReceiveData()
                            tcpSocket.Close()
                            rtnCode = 0
                        Else
                            Try
                                SendData("QUIT" & vbCrLf)
                                ReceiveData()
                                tcpSocket.Close()
                                rtnCode = 101
                                sendContent = "アカウント名およびパスワードを確認してください。"
                            Catch oExcept As Exception
                                tcpSocket.Close()
                                rtnCode = 101
                                sendContent = "アカウント名およびパスワードを確認してください。"
                            End Try
                        End If
                    End If

                    ' ホスト名の解決
                    Try
                        ' Both hosts must resolve to the same network prefix: the POP3 host's
                        ' first address is cut before its last dot, and the SMTP host's first
                        ' address must start with that text. A POP3 address a.b.c.10 gives a.b.c,
                        ' so a.b.c.25 passes and any other prefix gives 103. This check runs
                        ' whatever the POP3 result, so its 103 or 200 replaces an earlier 101 or
                        ' 102.
                        Dim pop3Domain As String = System.Net.Dns.GetHostEntry(strPOP3ServerName).AddressList(0).ToString() ' アドレスの取得
                        ' An address without a dot, such as an IPv6 address, gives pos -1;
                        ' Substring then throws and the Catch of this block reports 103.
                        Dim pos As Int32 = pop3Domain.LastIndexOf(".")
                        Dim part As String = pop3Domain.Substring(0, pos)
                        Try
                            Dim smtpDomain As String = System.Net.Dns.GetHostEntry(strSMTPServerName).AddressList(0).ToString() ' アドレスの取得
                            If smtpDomain.StartsWith(part) <> True Then
                                rtnCode = 103
                                sendContent = "このPOP3サーバーとSMTPサーバーの組み合わせでは認証できません。"
                            End If
                        Catch oExcept As Exception
                            ' Only a lookup failure for the SMTP host gives 200, which the step
                            ' below labels as an SMTP connection problem.
                            rtnCode = 200
                            sendContent = "SMTPサーバー名ならびにポート番号を確認してください。"
                        End Try

                    Catch oExcept As Exception
                        rtnCode = 103
                        sendContent = "このPOP3サーバーとSMTPサーバーの組み合わせでは認証できません。"
                    End Try
                    ' ## SMTP認証ここまで
                Else
                    rtnCode = 0
                End If

                ' Any POP3-stage failure ends the run: 200 is labelled as the SMTP connection
                ' step, every other code as the POP3 step, and errorSet leaves through the Finally
                ' block, which logs sendChk and sendContent and returns rtnCode.
                If rtnCode > 0 Then
                    If rtnCode = 200 Then
                        sendChk = "SMTPサーバーへの接続"
                    Else
                        sendChk = "POP3サーバーへの接続"
                    End If
                    GoTo errorSet
                End If

                '送信開始
                Dim client As New MailKit.Net.Smtp.SmtpClient()
                Dim sslStream As System.Net.Security.SslStream = Nothing

                ' Three transports are chosen here, and the same split is repeated at the send
                ' step and at the QUIT after the For. SslSendMode False with SslConnMode False and
                ' no OAuth uses hand-written SMTP over plain TCP; SslSendMode False with
                ' SslConnMode or OAuth uses MailKit; SslSendMode True uses hand-written SMTP over
                ' an SslStream. A change to one branch needs matching changes in the other two
                ' places.
                If SslSendMode = False Then     'SSL接続ではない場合
                    If SslConnMode = False AndAlso blnOAuthConnect = False Then ' スロットリングはOFF ※SSL接続でないことを前提とする

                        Try
                            'SMTP サーバー : ポート = 25
                            tcpSslSocket.Connect(strSMTPServerName, SMTPPort)

                            ' ストリームの取得
                            _stream = tcpSslSocket.GetStream()

                        Catch oExcept As Exception
                            rtnCode = 200
                            sendContent = "SMTPサーバー名ならびにポート番号を確認してください。"
                            sendChk = "SMTPサーバーへの接続"
                            GoTo errorSet
                        End Try

                        ' 挨拶
                        Try
                            ReceiveData()
                            ' A 220 greeting leads to EHLO; a 500, 501 or 502 reply is taken as no
                            ' extension support and HELO is tried, giving 203 if that fails too.
                            ' Any other EHLO reply gives 202, and a missing 220 or an exception
                            ' gives 201.
                            If _recMsg.StartsWith("220") = True Then
                                ' スモールトーク
                                SendData("EHLO " & strSMTPServerName & vbCrLf)
                                ReceiveData()
                                If _recMsg.StartsWith("250") = True Then
                                    rtnCode = 0
                                Else
                                    If _recMsg.StartsWith("500") = True Or _recMsg.StartsWith("501") = True Or _recMsg.StartsWith("502") = True Then
                                        SendData("HELO " & strSMTPServerName & vbCrLf)
                                        ReceiveData()
                                        If _recMsg.StartsWith("250") = True Then
                                            rtnCode = 0
                                        Else
                                            rtnCode = 203
                                            sendContent = "SMTP拡張未対応のためHELOコマンドを送信しましたがエラーとなりました。"
                                        End If
                                    Else
                                        rtnCode = 202
                                        sendContent = "EHLOコマンド送信時にSMTP拡張未対応以外のエラーが発生しました。"
                                    End If
                                End If
                            Else
                                rtnCode = 201
                                sendContent = "SMTPサーバーへの接続に失敗しました。"
                            End If
                        Catch oExcept As Exception
                            rtnCode = 201
                            sendContent = "SMTPサーバーへの接続に失敗しました。"
                        End Try
                        ' Greeting failures end the run through errorSet before any authentication
                        ' is tried.
                        If rtnCode > 0 Then
                            sendChk = "SMTPサーバーへの接続"
                            GoTo errorSet
                        End If
                        ' -----------------------------------------------
                        ' ## SMTP認証ここから ##
                        If AuthSystem > 0 And SmtpOmitMode = False Then
                            rtnCode = Authenticate() 'SMTP認証
                            Select Case rtnCode
                                Case 0
                                    sendContent = "認証に成功しました。"
                                Case 211
                                    sendContent = "PLAIN認証に失敗しました。"
                                Case 221
                                    sendContent = "LOGINによる認証をサポートしているか確認してください。"
                                Case 222
                                    sendContent = "LOGINによる認証が拒否されました。アカウントを確認してください。"
                                Case 223
                                    sendContent = "LOGINによる認証が拒否されました。パスワードを確認してください。"
                                Case 231
                                    sendContent = "CRAM-MD5による認証をサポートしているか確認してください。"
                                Case 232
                                    sendContent = "CRAM-MD5による認証が拒否されました。アカウントとパスワードを確認してください。"
                                Case 240
                                    sendContent = "SMTP認証のプロセスで原因不明のエラーが発生しました。"
                            End Select
                            If rtnCode > 0 Then
                                sendChk = "SMTP認証"
                                GoTo errorSet
                            End If
                        Else
                            rtnCode = 0
                        End If
                    Else
                        'ここからMailKit用

                        Dim strClientId As String
                        ' Client ID and secret are read before Connect; they are only passed on
                        ' for hosts that GmailUtil.IsGmail accepts while IsGoogleAuthProvider is
                        ' also True.
                        strClientId = GetGoogleOAuth2Data("client_id")
                        Dim strClientSecret As String
                        strClientSecret = GetGoogleOAuth2Data("client_secret")

                        With client
                            ' SecureSocketOptions.Auto lets MailKit choose implicit TLS or
                            ' STARTTLS from the port and the server's capabilities.
                            .Connect(strSMTPServerName, SMTPPort, MailKit.Security.SecureSocketOptions.Auto)
                            If SmtpOmitMode = False Then
                                ' With OAuth, a failed first Authenticate refreshes the token
                                ' through GetToken, and through TokenInfoUpdate when GetToken does
                                ' not return -1, except on the GmailUtil path, and then tries once
                                ' more. An exception on the second try is not caught here and ends
                                ' the run with 300 through the outer Catch.
                                If blnOAuthConnect = True Then
                                    Try
                                        If GmailUtil.IsGmail(strSMTPServerName) = True And IsGoogleAuthProvider() = True Then
                                            .Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, strClientId, strClientSecret))
                                        Else
                                            .Authenticate(New MailKit.Security.SaslMechanismOAuth2(strSmtpAccount.Trim(), strAccessToken))
                                        End If
                                    Catch ex As Exception
                                        ' 更新トークンの状態に応じた処理
                                        Dim rtn As Short
                                        If GmailUtil.IsGmail(strSMTPServerName) = True And IsGoogleAuthProvider() = True Then

                                        Else
                                            rtn = GetToken("refresh")
                                            If rtn <> -1 Then
                                                'トークン情報の更新処理
                                                TokenInfoUpdate()
                                            End If

                                        End If

                                        If GmailUtil.IsGmail(strSMTPServerName) = True And IsGoogleAuthProvider() = True Then
                                            .Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, strClientId, strClientSecret))
                                        Else
                                            .Authenticate(New MailKit.Security.SaslMechanismOAuth2(strSmtpAccount.Trim(), strAccessToken))
                                        End If
                                    End Try
                                Else
                                    ' Without OAuth, the GmailUtil path still uses the OAuth
                                    ' helper; any other server gets the account and the password,
                                    ' both trimmed.
                                    If GmailUtil.IsGmail(strSMTPServerName) = True And IsGoogleAuthProvider() = True Then
                                        .Authenticate(GmailUtil.GetGamilAuth2(strSmtpAccount.Trim, strClientId, strClientSecret))
                                    Else
                                        .Authenticate(New System.Net.NetworkCredential(strSmtpAccount.Trim(), strSmtpPassword.Trim()))
                                    End If

                                End If
                            End If
                            ' MailKit's Timeout is in milliseconds, so each later operation on
                            ' this client may take up to 60 seconds.
                            .Timeout = 60000
                        End With
                    End If

                Else    ' SSL接続の場合
                    ' SSL証明書の検証 コールバック
                    Try
                        'SMTP サーバー : ポート = 465
                        tcpSslSocket.Connect(strSMTPServerName, SMTPPort)

                        ' ストリームの取得
                        _stream = tcpSslSocket.GetStream()

                        ' SSL 開始
                        sslStream = New System.Net.Security.SslStream(_stream, False, New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate), Nothing)

                        ' AuthenticateAsClient runs right after connect, so this path expects a
                        ' port that speaks TLS from the first byte; the certificate is judged by
                        ' ValidateServerCertificate. A handshake failure gives 201, any other
                        ' connect failure 200.
                        sslStream.AuthenticateAsClient(strSMTPServerName)

                    Catch oExcept As System.Security.Authentication.AuthenticationException
                        rtnCode = 201
                        sendContent = "SMTPサーバーへの接続に失敗しました。"
                        sendChk = "SMTPサーバーへの接続"
                        GoTo errorSet
                    Catch oExcept As Exception
                        rtnCode = 200
                        sendContent = "SMTPサーバー名ならびにポート番号を確認してください。"
                        sendChk = "SMTPサーバーへの接続"
                        GoTo errorSet
                    End Try

                    ' 挨拶
                    Try
                        ' The greeting and EHLO or HELO exchange repeat the plain-TCP logic with
                        ' the same codes, but commands are written as UTF-8 bytes and replies read
                        ' with ReadMessage.
                        Dim greeting As String = ReadMessage(sslStream)
                        If greeting.StartsWith("220") Then
                            ' スモールトーク
                            Dim weSayHello As Byte() = System.Text.Encoding.UTF8.GetBytes("EHLO " & strSMTPServerName & vbCrLf)
                            sslStream.Write(weSayHello)
                            sslStream.Flush()
                            greeting = ReadMessage(sslStream)
                            If greeting.StartsWith("250") = True Then
                                rtnCode = 0
                            Else
                                If greeting.StartsWith("500") = True Or greeting.StartsWith("501") = True Or greeting.StartsWith("502") = True Then
                                    weSayHello = System.Text.Encoding.UTF8.GetBytes("HELO " & strSMTPServerName & vbCrLf)
                                    sslStream.Write(weSayHello)
                                    sslStream.Flush()
                                    greeting = ReadMessage(sslStream)
                                    If greeting.StartsWith("250") = True Then
                                        rtnCode = 0
                                    Else
                                        rtnCode = 203
                                        sendContent = "SMTP拡張未対応のためHELOコマンドを送信しましたがエラーとなりました。"
                                    End If
                                Else
                                    rtnCode = 202
                                    sendContent = "EHLOコマンド送信時にSMTP拡張未対応以外のエラーが発生しました。"
                                End If
                            End If
                        Else
                            rtnCode = 201
                            sendContent = "SMTPサーバーへの接続に失敗しました。"
                        End If
                    Catch oExcept As Exception
                        rtnCode = 201
                        sendContent = "SMTPサーバーへの接続に失敗しました。"
                    End Try
                    If rtnCode > 0 Then
                        sendChk = "SMTPサーバーへの接続"
                        GoTo errorSet

                    End If

                    If rtnCode > 0 Then
                        sendChk = "SMTP認証"
                        GoTo errorSet
                    End If

                    ' AuthenticateSSL is mapped to the same result codes and messages as
                    ' Authenticate on the plain path.
                    If AuthSystem > 0 And SmtpOmitMode = False Then
                        rtnCode = AuthenticateSSL(sslStream) 'SMTP認証
                        Select Case rtnCode
                            Case 0
                                sendContent = "認証に成功しました。"
                            Case 211
                                sendContent = "PLAIN認証に失敗しました。"
                            Case 221
                                sendContent = "LOGINによる認証をサポートしているか確認してください。"
                            Case 222
                                sendContent = "LOGINによる認証が拒否されました。アカウントを確認してください。"
                            Case 223
                                sendContent = "LOGINによる認証が拒否されました。パスワードを確認してください。"
                            Case 231
                                sendContent = "CRAM-MD5による認証をサポートしているか確認してください。"
                            Case 232
                                sendContent = "CRAM-MD5による認証が拒否されました。アカウントとパスワードを確認してください。"
                            Case 240
                                sendContent = "SMTP認証のプロセスで原因不明のエラーが発生しました。"
                        End Select
                    Else
                        rtnCode = 0
                    End If
                End If
                FBase.InformationLabel.Text = "メールサーバー接続中"

                'メール送信処理
                'アドレス毎にメールを送信する

                Dim insertFlgUpper As Int16
                ' InsertFlag 1 to 4 enables 5, 10, 15 or 20 insertion fields, held in indexes 0 to
                ' insertFlgUpper, so InsertFlag 2 gives 0 to 9. Any other value leaves 0 and the
                ' per-row insertion loop is skipped.
                insertFlgUpper = 0
                Select Case InsertFlag
                    Case 0
                        insertFlgUpper = 0
                    Case 1
                        insertFlgUpper = 4
                    Case 2
                        insertFlgUpper = 9
                    Case 3
                        insertFlgUpper = 14
                    Case 4
                        insertFlgUpper = 19
                End Select

                InsertTextCheck()
                ' With AttachSwitch 0 the attachment set is prepared once per pass; AttachSwitch
                ' -1 reads file names for each row further down.
                If intAttachFileFlag > 0 And AttachSwitch = 0 Then setSendAttachMessage()
                ' For HTML mail the body is cut into the part before the inner body, the inner
                ' body, and the rest from </body>; positions are searched in a lowercased copy, so
                ' tag case does not matter, while the cuts are taken from the unchanged text.
                If MailType = -1 Then
                    Dim wkStr As String
                    wkStr = strMailBody.ToLower()
                    ' The inner body starts right after the <body ...> tag and the line break
                    ' that may follow it; with no ">" the result is 1. For "<html>" CRLF
                    ' "<body>" CRLF "Hi" CRLF "</body>", "<body" is at 9, the ">" search starts
                    ' at 13, finds 14, and the start is 17.
                    intBodyStartPos = HtmlBodyStart(wkStr)
                    ' lngBodyEndPos is the 1-based position of the last character before </body>,
                    ' or -1 when there is none. In the example above </body> starts at 21, so it
                    ' is 20; part 0 is the first 16 characters, part 1 is Mid from 17 for 4
                    ' characters ("Hi" and CRLF), and part 2 is "</body>".
                    lngBodyEndPos = InStr(1, wkStr, "</body>") - 1
                    ' A missing <body> or </body> ends the whole run with 303 before any mail of
                    ' this pass is sent.
                    If intBodyStartPos = 1 Or lngBodyEndPos = -1 Then
                        sendContent = "HMTL形式のメールには<body>タグが必要です。"
                        rtnCode = 303
                        GoTo errorSet
                    End If
                    strMailBodyPart(0) = Left(strMailBody, intBodyStartPos - 1)
                    strMailBodyPart(1) = Mid(strMailBody, intBodyStartPos, lngBodyEndPos - intBodyStartPos + 1)
                    strMailBodyPart(2) = Mid(strMailBody, lngBodyEndPos + 1)
                    strMailBodyPartOrg(1) = Mid(strMailBody, intBodyStartPos, lngBodyEndPos - intBodyStartPos + 1)
                End If

                ' strDomain keeps the sender's @ and everything after it, taken once per pass from
                ' the sender set before the rows are read, so "user@host" gives "@host". A sender
                ' without @ makes Substring throw, which ends the run with 300.
                strDomain = strFromAddress.Substring(strFromAddress.IndexOf("@")) 'ドメイン(@より後)の抽出
                For Each dRow In ds.Tables("Addressee").Rows
                    If intSleepTime > 0 Then        ' 送信間隔が設定されている場合の待機処理
                        ' intSleepTime is in units of 200 ms, so 5 waits one second before each
                        ' row.
                        System.Threading.Thread.Sleep(intSleepTime * 200)
                    End If
                    ' DoEvents keeps the form responsive between rows and lets pending UI events
                    ' run before SendCancelFlag is read.
                    System.Windows.Forms.Application.DoEvents()
                    ' Exit Do leaves both the For and the Do, so a cancel ends the run and the
                    ' Finally block records it.
                    If SendCancelFlag = -1 Then
                        Exit Do
                    End If
                    ' Only rows whose selection column is True or 1 are handled; all other rows
                    ' still count toward cnt and the send limit below.
                    If dRow(checkField) = True Or dRow(checkField) = 1 Then

                        ' 送信先からアドレスを取り出す

                        If IsDBNull(dRow("ID")) Then
                            sendMSec = ""
                        Else
                            sendMSec = dRow("ID")
                        End If
                        If IsDBNull(dRow("Email")) Then
                            sendAddress = ""
                        Else
                            ' An Email cell may hold several lines; only the part before the first
                            ' LF is used, and Trim removes a trailing CR. The CR check below
                            ' covers cells that use CR alone, so "user1@host" CR "user2@host" also
                            ' yields "user1@host".
                            If InStr(dRow("Email"), vbLf) > 0 Then
                                sendAddress = Mid(dRow("Email"), 1, InStr(dRow("Email"), vbLf) - 1)
                                sendAddress = sendAddress.Trim
                            Else
                                sendAddress = dRow("Email").ToString()
                                sendAddress = sendAddress.Trim
                            End If
                        End If

                        If InStr(sendAddress, vbCr) > 0 Then
                            sendAddress = Mid(sendAddress, 1, InStr(sendAddress, vbCr) - 1)
                        End If

                        strToAddress = sendAddress
                        ' The BCC list is split on semicolons for every row; these entries go
                        ' unchanged into RCPT TO on the hand-written paths, while the MimeKit
                        ' paths split BccAddress again and trim each entry.
                        strBccAddress = BccAddress.Split(";")
                        If IsDBNull(dRow("AName")) Then
                            sName = ""
                        Else
                            sName = dRow("AName").ToString()
                            sName = sName.Trim
                        End If
                        strToName = sName

                        ' refCompany, refDepartment and refTitle are empty when no column is
                        ' mapped, and then the column is not read at all; a mapped but null cell
                        ' also yields an empty string.
                        If refCompany.Length = 0 Then
                            compName = ""
                        Else
                            If IsDBNull(dRow("company")) Then
                                compName = ""
                            Else
                                compName = dRow("company").ToString()
                                compName = compName.Trim
                            End If
                        End If

                        If refDepartment.Length = 0 Then
                            deptName = ""
                        Else
                            If IsDBNull(dRow("department")) Then
                                deptName = ""
                            Else
                                deptName = dRow("department").ToString()
                                deptName = deptName.Trim
                            End If
                        End If
                        If refTitle.Length = 0 Then
                            ps = ""
                        Else
                            If IsDBNull(dRow("Title")) Then
                                ps = ""
                            Else
                                ps = dRow("Title").ToString()
                                ps = ps.Trim
                            End If
                        End If
                        Dim checkAttach As Int16 = 0
                        ' AttachSwitch -1 reads up to three file names from Attach1 to Attach3,
                        ' each only when its ref name is set; setSendAttachFile returning 1 makes
                        ' the row fail with 304 instead of being sent.
                        If AttachSwitch = -1 Then
                            Dim AttachFileName1, AttachFileName2, AttachFileName3 As String
                            AttachFileName1 = ""
                            AttachFileName2 = ""
                            AttachFileName3 = ""
                            If refAttach1.Length = 0 Then
                                AttachFileName1 = ""
                            Else
                                If IsDBNull(dRow("Attach1")) Then
                                    AttachFileName1 = ""
                                Else
                                    AttachFileName1 = dRow("Attach1").ToString()
                                    AttachFileName1 = AttachFileName1.Trim

                                End If
                            End If
                            If refAttach2.Length = 0 Then
                                AttachFileName2 = ""
                            Else
                                If IsDBNull(dRow("Attach2")) Then
                                    AttachFileName2 = ""
                                Else
                                    AttachFileName2 = dRow("Attach2").ToString()
                                    AttachFileName2 = AttachFileName2.Trim
                                End If
                            End If
                            If refAttach3.Length = 0 Then
                                AttachFileName3 = ""
                            Else
                                If IsDBNull(dRow("Attach3")) Then
                                    AttachFileName3 = ""
                                Else
                                    AttachFileName3 = dRow("Attach3").ToString()
                                    AttachFileName3 = AttachFileName3.Trim
                                End If
                            End If
                            checkAttach = setSendAttachFile(AttachFileName1, AttachFileName2, AttachFileName3)
                        End If
                        ' Fills iStr(0 to insertFlgUpper) from the columns named in refiStr. An
                        ' empty value is accepted as "" unless iStrUse marks the field as used and
                        ' refiNull does not allow it to be empty; then InsertERR makes the row
                        ' fail with 302.
                        If insertFlgUpper > 0 Then
                            For cnt64 = 0 To insertFlgUpper
                                If refiStr(cnt64).Length = 0 Then
                                    iStr(cnt64) = ""
                                Else
                                    If dRow(refiStr(cnt64)).ToString() = "" Then
                                        If iStrUse(cnt64) = True Then
                                            iStr(cnt64) = ""
                                            If refiNull(cnt64) <> True Then
                                                InsertERR = 1
                                            End If
                                        Else
                                            iStr(cnt64) = ""
                                        End If
                                    Else
                                        iStr(cnt64) = dRow(refiStr(cnt64))
                                    End If
                                End If
                            Next
                        End If
                        ' CC and sender columns are read inside Try, so a column missing from the
                        ' result throws and is caught; a missing column or null cell gives empty
                        ' CC values, or the default sender kept in strSenderNameOrg and
                        ' strFromAddressOrg.
                        If CcMode = True Then
                            Try
                                If IsDBNull(dRow("CCNameFld")) Then
                                    strCcName = ""
                                Else
                                    strCcName = dRow("CCNameFld").ToString()
                                    strCcName = strCcName.Trim
                                End If
                            Catch ex As Exception
                                strCcName = ""
                            End Try
                            Try
                                If IsDBNull(dRow("CCEmailFld")) Then
                                    strCcAddress = ""
                                Else
                                    strCcAddress = dRow("CCEmailFld").ToString()
                                    strCcAddress = strCcAddress.Trim
                                End If
                            Catch ex As Exception
                                strCcAddress = ""
                            End Try
                        End If
                        ' strFromAddress is overwritten for each row here, which is why the
                        ' default sender is held separately and restored on a null cell or an
                        ' error.
                        If SenderChangeMode = True Then
                            Try
                                If IsDBNull(dRow("SenderNameFld")) Then
                                    strSenderName = strSenderNameOrg
                                Else
                                    strSenderName = dRow("SenderNameFld").ToString()
                                    strSenderName = strSenderName.Trim
                                End If
                            Catch ex As Exception
                                strSenderName = strSenderNameOrg
                            End Try
                            Try
                                If IsDBNull(dRow("SenderEmailFld")) Then
                                    strFromAddress = strFromAddressOrg
                                Else
                                    strFromAddress = dRow("SenderEmailFld").ToString()
                                    strFromAddress = strFromAddress.Trim
                                End If
                            Catch ex As Exception
                                strFromAddress = strFromAddressOrg
                            End Try
                        End If

                        ' Only a row whose attachments and required insertion values are present
                        ' reaches the address check; otherwise the Else branch below records 304
                        ' or 302.
                        If checkAttach = 0 And InsertERR = 0 Then
                            ' CheckAddress returns -1 for an address it rejects; the row is then
                            ' marked 301 and logged but not sent.
                            rtnCode = CheckAddress(sendAddress.Trim())
                            If rtnCode = -1 Then
                                rtnCode = 301
                                ' With a send limit, a rejected row's ID is kept in BadRecord so
                                ' later passes can tell it apart. When BadRecordCheck finds the ID
                                ' already recorded, the row is skipped without logging, runCnt is
                                ' lowered by one, and Continue For also skips the cnt increment
                                ' and the send-limit test at the bottom.
                                If lngSendLimit > 0 Then
                                    If ms > 0 Then
                                        If BadRecordCheck(sendMSec) = 1 Then
                                            runCnt -= 1
                                            Continue For
                                        End If
                                    End If
                                    Try
                                        ' Writing past the end of BadRecord throws; the Catch
                                        ' grows the array by ten slots, keeping its contents, and
                                        ' writes again. With dateKey 10 and ms 10 the array
                                        ' becomes slots 0 to 19.
                                        BadRecord(ms) = sendMSec
                                    Catch ex As Exception
                                        dateKey += 10
                                        ReDim Preserve BadRecord(dateKey - 1)
                                        BadRecord(ms) = sendMSec
                                    End Try
                                    ms += 1
                                End If
                            End If
                            ' cntTH counts every row reaching this point, including rows marked
                            ' 301.
                            cntTH += 1
                            ' Str puts a leading space before a positive number, so the counter
                            ' reads " 37/ 250".
                            FBase.InformationLabel.Text = dRow("AName") & "送信中 ---> " &
                                Str(cntTH) & "/" & Str(sendCnt)
                            ' Progress is measured against the row count of the first query.
                            ' For example, 37 of 250 gives Int(14.8), which is 14. A row the
                            ' server refused is tried again and counted again in the next batch,
                            ' so the value stops at 100.
                            With FBase.ProgressBar1
                                .Minimum = 0
                                .Maximum = 100
                                .Visible = True
                                .Value = FBase.ProgressBar1.Minimum
                                ' 現在のValue プロパティ値を設定します。
                                .Value = Math.Min(Int(cntTH / sendCnt * 100), 100)
                            End With

                            ' メールメッセージ処理
                            Call setSendMessage(Val(dRow("ID")), sName, compName, deptName, ps)
                            If SslSendMode = False Then ' SSL未使用の場合のSMTPサーバー応答待ち open
                                If SslConnMode = False AndAlso blnOAuthConnect = False Then

                                    ' A 301 row skips the conversation. MAIL FROM and the main
                                    ' RCPT TO must get 250; the RCPT replies for CC and BCC are
                                    ' read but not tested. After a 354 to DATA, strMailMessage is
                                    ' written as it is, so it must already be dot-stuffed and end
                                    ' with the lone-dot line, since the server only replies after
                                    ' that line.
                                    If rtnCode <> 301 Then
                                        rtnCode = 0
                                        SendData("MAIL FROM:<" & strFromAddress & ">" & vbCrLf)
                                        ReceiveData()
                                        If _recMsg.StartsWith("250") = True Then
                                            SendData("RCPT TO:<" & strToAddress & ">" & vbCrLf)
                                            ReceiveData()
                                            If _recMsg.StartsWith("250") = True Then
                                                If strCcAddress <> "" Then
                                                    SendData("RCPT TO:<" & strCcAddress & ">" & vbCrLf)
                                                    ReceiveData()
                                                End If
                                                If BccAddress <> "" Then
                                                    For Each bcc As String In strBccAddress
                                                        SendData("RCPT TO:<" & bcc & ">" & vbCrLf)
                                                        ReceiveData()
                                                    Next
                                                End If
                                                ' メールメッセージの送信
                                                ' メールメッセージの本文中もドットスタッフィングをしなければならない
                                                SendData("DATA" & vbCrLf)
                                                ReceiveData()
                                                If _recMsg.StartsWith("354") = True Then
                                                    SendData(strMailMessage)
                                                    ReceiveData()
                                                Else
                                                    ' A rejected step gives 253, 252 or 251 for DATA,
                                                    ' RCPT TO or MAIL FROM, and RSET clears the
                                                    ' transaction so the same session can go on with the
                                                    ' next row.
                                                    rtnCode = 253
                                                    SendData("RSET" & vbCrLf)
                                                    ReceiveData()
                                                End If

                                            Else
                                                rtnCode = 252
                                                SendData("RSET" & vbCrLf)
                                                ReceiveData()
                                            End If
                                        Else
                                            rtnCode = 251
                                            SendData("RSET" & vbCrLf)
                                            ReceiveData()
                                        End If
                                    End If

                                Else
                                    ' ターゲットメールを決定
                                    If rtnCode <> 301 Then
                                        ' The address suffix picks a target group: 0 to 4 for the
                                        ' listed domain groups, 5 for any other address. Group 1
                                        ' changes how attachment file names are encoded, and
                                        ' groups 2 and 5 choose encodings on the per-target path.
                                        Dim targetMail As Integer
                                        If strToAddress.EndsWith("@docomo.ne.jp") = True Then
                                            targetMail = 0
                                        ElseIf strToAddress.EndsWith("@ezweb.ne.jp") = True Then
                                            targetMail = 1
                                        ElseIf strToAddress.EndsWith("@softbank.ne.jp") = True OrElse strToAddress.EndsWith("@i.softbank.jp") = True OrElse strToAddress.EndsWith("@disney.ne.jp") = True Then
                                            targetMail = 2
                                        ElseIf strToAddress.EndsWith("@emnet.ne.jp") = True Then
                                            targetMail = 3
                                        ElseIf strToAddress.EndsWith("@willcom.com") = True Or strToAddress.EndsWith("@pdx.ne.jp") = True Or strToAddress.EndsWith(".pdx.ne.jp") = True Then
                                            targetMail = 4
                                        Else
                                            targetMail = 5
                                        End If

                                        'メール送信 MimeKit
                                        If ecnt = 0 Then
                                            Dim message1 As New MimeKit.MimeMessage
                                            Dim myEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(CharCode)
                                            rtnCode = 0
                                            With message1
                                                ' Both unsubscribe headers are added to every
                                                ' message; the second points at the sender address
                                                ' as a mailto target.
                                                .Headers.Add("List-Unsubscribe-Post", "List-Unsubscribe=One-Click")
                                                .Headers.Add("List-Unsubscribe", "<MailTo:" & strFromAddress & ">")

                                                If strSenderName <> "" Then
                                                    ' Display names are passed through myEncode with the
                                                    ' chosen encoding; an empty sender or recipient name
                                                    ' gives an address-only mailbox.
                                                    .From.Add(New MimeKit.MailboxAddress(myEncode(strSenderName, myEnc), strFromAddress))
                                                Else
                                                    .From.Add(New MimeKit.MailboxAddress("", strFromAddress.Trim))
                                                End If

                                                If strToName <> "" Then
                                                    .To.Add(New MimeKit.MailboxAddress(myEncode(strToName, myEnc), strToAddress))
                                                Else
                                                    .To.Add(New MimeKit.MailboxAddress("", strToAddress.Trim))
                                                End If
                                                If ReplyAddress <> "" Then
                                                    .ReplyTo.Add(New MimeKit.MailboxAddress("", ReplyAddress))
                                                End If

                                                ' A CC mailbox is added only when a CC name is
                                                ' present.
                                                If strCcName <> "" Then
                                                    .Cc.Add(New MimeKit.MailboxAddress(myEncode(strCcName, myEnc), strCcAddress))
                                                End If

                                                If BccAddress <> "" Then
                                                    ' This local strBccAddress hides the per-row BCC
                                                    ' array of the same name only inside this block;
                                                    ' each entry is trimmed.
                                                    Dim strBccAddress As String
                                                    Dim bccArray() As String
                                                    bccArray = BccAddress.Split(";")
                                                    For Each strBccAddress In bccArray
                                                        .Bcc.Add(New MimeKit.MailboxAddress("", strBccAddress.Trim))
                                                    Next
                                                End If

                                                ' With insertion fields enabled, ReplaceString fills
                                                ' the placeholders in the subject for this row.
                                                If InsertFlag = 0 Then
                                                    .Subject = strMailSubject
                                                Else
                                                    .Subject = ReplaceString(strMailSubject)
                                                End If

                                                '重要度の設定
                                                If strPriorityValue = "Normal" Then
                                                    .Priority = MimeKit.MessagePriority.Normal
                                                ElseIf strPriorityValue = "High" Then
                                                    .Priority = MimeKit.MessagePriority.Urgent
                                                ElseIf strPriorityValue = "Low" Then
                                                    .Priority = MimeKit.MessagePriority.NonUrgent
                                                Else
                                                    .Priority = MimeKit.MessagePriority.Normal
                                                End If

                                                'MailType　=> 0:テキストメール　-1:HTMLメール
                                                Dim txtPart As MimeKit.TextPart
                                                If MailType = 0 Then
                                                    txtPart = New MimeKit.TextPart(MimeKit.Text.TextFormat.Plain)

                                                Else
                                                    txtPart = New MimeKit.TextPart(MimeKit.Text.TextFormat.Html)

                                                End If
                                                '------------------------------------------------------------
                                                'strMailMessage     メール本文（string型）
                                                txtPart.SetText(myEnc, strMailMessage)
                                                txtPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64

                                                ' 添付ファイル用の MimePart オブジェクトの作成
                                                If intAttachFileFlag > 0 Then
                                                    ' Create a multipart/mixed container to hold the text part and the attachments.
                                                    Dim attachments As New MimeKit.Multipart
                                                    ' start by adding the text part.
                                                    attachments.Add(txtPart)
                                                    ' now create the first MimePart and add it to the multipart/mixed container
                                                    Dim attachPart As New MimeKit.MimePart()
                                                    attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(0)), MimeKit.ContentEncoding.Default)
                                                    attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                    attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                    attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(0))

                                                    If blnAscFlg(0) = True And targetMail = 1 Then
                                                        Dim chgParam As MimeKit.Parameter
                                                        For Each chgParam In attachPart.ContentDisposition.Parameters
                                                            chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                        Next
                                                    End If
                                                    attachments.Add(attachPart)
                                                    If intAttachFileFlag > 1 Then
                                                        ' now add the second part as before
                                                        attachPart = New MimeKit.MimePart()
                                                        attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(1)), MimeKit.ContentEncoding.Default)
                                                        attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                        attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                        attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(1))
                                                        If blnAscFlg(1) = True And targetMail = 1 Then
                                                            Dim chgParam As MimeKit.Parameter
                                                            For Each chgParam In attachPart.ContentDisposition.Parameters
                                                                chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                            Next
                                                        End If
                                                        attachments.Add(attachPart)
                                                        If intAttachFileFlag > 2 Then
                                                            ' now add the third part as before
                                                            attachPart = New MimeKit.MimePart()
                                                            attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(2)), MimeKit.ContentEncoding.Default)
                                                            attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                            attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                            attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(2))
                                                            If blnAscFlg(2) = True And targetMail = 1 Then
                                                                Dim chgParam As MimeKit.Parameter
                                                                For Each chgParam In attachPart.ContentDisposition.Parameters
                                                                    chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                                Next
                                                            End If
                                                            attachments.Add(attachPart)
                                                        End If
                                                    End If

                                                    ' now set the multipart/mixed as the message body
                                                    .Body = attachments
                                                Else
                                                    ' 添付ファイルなしの場合
                                                    .Body = txtPart
                                                End If
                                            End With

                                            Try
                                                ' Any exception from MailKit's Send is recorded as
                                                ' 204 for this row, and the loop goes on with the
                                                ' next one.
                                                client.Send(message1)
                                                rtnCode = 0
                                            Catch ex As Exception
                                                rtnCode = 204
                                            End Try
                                        Else
                                            Dim message1 As New MimeKit.MimeMessage
                                            Dim myEnc As System.Text.Encoding
                                            ' Group 2 uses UTF-8, group 5 the CharCode encoding,
                                            ' and every other group MAIL_CHARACTER_CODE.
                                            If targetMail = 2 Then
                                                myEnc = System.Text.Encoding.GetEncoding("utf-8")
                                            ElseIf targetMail = 5 Then
                                                myEnc = System.Text.Encoding.GetEncoding(CharCode)
                                            Else
                                                myEnc = System.Text.Encoding.GetEncoding(MAIL_CHARACTER_CODE)
                                            End If
                                            rtnCode = 0
                                            With message1
                                                .Headers.Add("List-Unsubscribe-Post", "List-Unsubscribe=One-Click")
                                                .Headers.Add("List-Unsubscribe", "<MailTo:" & strFromAddress & ">")

                                                If strSenderName <> "" Then
                                                    .From.Add(New MimeKit.MailboxAddress(myEncode(strSenderName, myEnc), strFromAddress))
                                                Else
                                                    .From.Add(New MimeKit.MailboxAddress("", strFromAddress))
                                                End If

                                                If strToName <> "" Then
                                                    .To.Add(New MimeKit.MailboxAddress(myEncode(strToName, myEnc), strToAddress))
                                                Else
                                                    .To.Add(New MimeKit.MailboxAddress("", strToAddress))
                                                End If
                                                If ReplyAddress <> "" Then
                                                    .ReplyTo.Add(New MimeKit.MailboxAddress("", ReplyAddress))
                                                End If

                                                If strCcName <> "" Then
                                                    .Cc.Add(New MimeKit.MailboxAddress(myEncode(strCcName, myEnc), strCcAddress))
                                                End If

                                                If BccAddress <> "" Then
                                                    Dim strBccAddress As String
                                                    Dim bccArray() As String
                                                    bccArray = BccAddress.Split(";")
                                                    For Each strBccAddress In bccArray
                                                        .Bcc.Add(New MimeKit.MailboxAddress("", strBccAddress.Trim))
                                                    Next
                                                End If

                                                ' Every branch runs the subject through SetEmoji
                                                ' with mode 3; with insertion fields, ReplaceString
                                                ' is then applied to its result.
                                                If InsertFlag = 0 Then
                                                    If targetMail = 5 Then
                                                        .Subject = SetEmoji(strMailSubject, 3)
                                                    Else
                                                        .Subject = SetEmoji(strMailSubject, 3)
                                                    End If
                                                Else
                                                    If targetMail = 2 Then
                                                        .Subject = ReplaceString(SetEmoji(strMailSubject, 3))
                                                    ElseIf targetMail = 5 Then
                                                        .Subject = ReplaceString(SetEmoji(strMailSubject, 3))
                                                    Else
                                                        .Subject = ReplaceString(SetEmoji(strMailSubject, 3))
                                                    End If
                                                End If

                                                '重要度の設定
                                                If strPriorityValue = "Normal" Then
                                                    .Priority = MimeKit.MessagePriority.Normal
                                                ElseIf strPriorityValue = "High" Then
                                                    .Priority = MimeKit.MessagePriority.Urgent
                                                ElseIf strPriorityValue = "Low" Then
                                                    .Priority = MimeKit.MessagePriority.NonUrgent
                                                Else
                                                    .Priority = MimeKit.MessagePriority.Normal
                                                End If

                                                'MailType　=> 0:テキストメール　-1:HTMLメール
                                                Dim txtPart As MimeKit.TextPart = Nothing
                                                Dim multipart1 As MimeKit.MimePart = Nothing
                                                ' Group 5 gets a TextPart built from strMailMessage
                                                ' and marked 7bit. Every other group gets a MimePart
                                                ' whose content is the bytes in byteMailBody,
                                                ' labelled UTF-8 for group 2 or with code page 932's
                                                ' header name otherwise; only HTML for group 2 is
                                                ' Base64, the rest is marked 7bit.
                                                If targetMail = 5 Then
                                                    If MailType = 0 Then
                                                        txtPart = New MimeKit.TextPart(MimeKit.Text.TextFormat.Plain)

                                                    Else
                                                        txtPart = New MimeKit.TextPart(MimeKit.Text.TextFormat.Html)

                                                    End If
                                                    txtPart.SetText(myEnc, strMailMessage)
                                                    txtPart.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                Else
                                                    If MailType = 0 Then
                                                        Dim msBuffer As New System.IO.MemoryStream(byteMailBody)
                                                        Dim encoding As System.Text.Encoding
                                                        If targetMail = 2 Then
                                                            encoding = System.Text.Encoding.UTF8
                                                        Else
                                                            encoding = System.Text.Encoding.GetEncoding(932)
                                                        End If
                                                        multipart1 = New MimeKit.MimePart("text/plain; charset=" & encoding.HeaderName)

                                                        multipart1.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                        multipart1.Content = New MimeKit.MimeContent(msBuffer, MimeKit.ContentEncoding.Default)
                                                    Else
                                                        Dim msBuffer As New System.IO.MemoryStream(byteMailBody)
                                                        Dim encoding As System.Text.Encoding
                                                        If targetMail = 2 Then

                                                            encoding = System.Text.Encoding.UTF8
                                                            multipart1 = New MimeKit.MimePart("text/html; charset=" & encoding.HeaderName)
                                                            multipart1.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                            multipart1.Content = New MimeKit.MimeContent(msBuffer, MimeKit.ContentEncoding.Default)
                                                        Else
                                                            encoding = System.Text.Encoding.GetEncoding(932)
                                                            multipart1 = New MimeKit.MimePart("text/html; charset=" & encoding.HeaderName)
                                                            multipart1.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                            multipart1.Content = New MimeKit.MimeContent(msBuffer, MimeKit.ContentEncoding.Default)
                                                        End If

                                                    End If
                                                End If

                                                ' 添付ファイル用の MimePart オブジェクトの作成
                                                If intAttachFileFlag > 0 Then
                                                    ' Create a multipart/mixed container to hold the text part and the attachments.
                                                    Dim attachments As New MimeKit.Multipart
                                                    ' The body part chosen above goes first in the
                                                    ' multipart, followed by the attachments.
                                                    If targetMail = 5 Then
                                                        attachments.Add(txtPart)
                                                    Else
                                                        ' start by adding the text part.
                                                        attachments.Add(multipart1)
                                                    End If

                                                    ' now create the first MimePart and add it to the multipart/mixed container
                                                    Dim attachPart As New MimeKit.MimePart()
                                                    attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(0)), MimeKit.ContentEncoding.Default)
                                                    attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                    ' Attachments on this path are Base64 in HTML mail
                                                    ' and marked 7bit in text mail.
                                                    If MailType = -1 Then
                                                        attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                    Else
                                                        attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                    End If
                                                    attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(0))
                                                    If blnAscFlg(0) = True And targetMail = 1 Then
                                                        Dim chgParam As MimeKit.Parameter
                                                        For Each chgParam In attachPart.ContentDisposition.Parameters
                                                            chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                        Next
                                                    End If
                                                    attachments.Add(attachPart)
                                                    If intAttachFileFlag > 1 Then
                                                        ' now add the second part as before
                                                        attachPart = New MimeKit.MimePart()
                                                        attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(1)), MimeKit.ContentEncoding.Default)
                                                        attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                        If MailType = -1 Then
                                                            attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                        Else
                                                            attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                        End If
                                                        attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(1))
                                                        If blnAscFlg(1) = True And targetMail = 1 Then
                                                            Dim chgParam As MimeKit.Parameter
                                                            For Each chgParam In attachPart.ContentDisposition.Parameters
                                                                chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                            Next
                                                        End If
                                                        attachments.Add(attachPart)
                                                        If intAttachFileFlag > 2 Then
                                                            ' now add the third part as before
                                                            attachPart = New MimeKit.MimePart()
                                                            attachPart.Content = New MimeKit.MimeContent(System.IO.File.OpenRead(strAttachFile(2)), MimeKit.ContentEncoding.Default)
                                                            attachPart.ContentDisposition = New MimeKit.ContentDisposition
                                                            If MailType = -1 Then
                                                                attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.Base64
                                                            Else
                                                                attachPart.ContentTransferEncoding = MimeKit.ContentEncoding.SevenBit
                                                            End If
                                                            attachPart.FileName = System.IO.Path.GetFileName(strAttachFile(2))
                                                            If blnAscFlg(2) = True And targetMail = 1 Then
                                                                Dim chgParam As MimeKit.Parameter
                                                                For Each chgParam In attachPart.ContentDisposition.Parameters
                                                                    chgParam.EncodingMethod = MimeKit.ParameterEncodingMethod.Rfc2047
                                                                Next
                                                            End If
                                                            attachments.Add(attachPart)
                                                        End If
                                                    End If

                                                    ' now set the multipart/mixed as the message body
                                                    .Body = attachments
                                                Else
                                                    ' 添付ファイルなしの場合
                                                    If targetMail = 5 Then
                                                        ' Without attachments the body is the single part
                                                        ' built for the target group.
                                                        .Body = txtPart
                                                    Else
                                                        .Body = multipart1
                                                    End If

                                                End If
                                            End With

                                            Try
                                                client.Send(message1)
                                                rtnCode = 0
                                            Catch ex As Exception
                                                rtnCode = 204
                                            End Try

                                        End If

                                    End If
                                End If
                                'SSL接続の場合のみ実行
                            Else
                                ' On the SslStream path the address is checked again with
                                ' CheckAddress, and the conversation follows the plain-TCP path,
                                ' with SMTP commands written as UTF-8 bytes and replies read with
                                ' ReadMessage.
                                rtnCode = CheckAddress(sendAddress.Trim())
                                If rtnCode <> 301 Then
                                    Dim writeHello As Byte()
                                    writeHello = System.Text.Encoding.UTF8.GetBytes("MAIL FROM:<" & strFromAddress & ">" & vbCrLf)
                                    sslStream.Write(writeHello)
                                    sslStream.Flush()
                                    _recMsg = ReadMessage(sslStream)
                                    If _recMsg.StartsWith("250") = True Then
                                        writeHello = System.Text.Encoding.UTF8.GetBytes("RCPT TO:<" & strToAddress & ">" & vbCrLf)
                                        sslStream.Write(writeHello)
                                        sslStream.Flush()
                                        _recMsg = ReadMessage(sslStream)
                                        If _recMsg.StartsWith("250") = True Then
                                            If strCcAddress <> "" Then
                                                writeHello = System.Text.Encoding.UTF8.GetBytes("RCPT TO:<" & strCcAddress & ">" & vbCrLf)
                                                sslStream.Write(writeHello)
                                                sslStream.Flush()
                                                _recMsg = ReadMessage(sslStream)
                                            End If
                                            If BccAddress <> "" Then
                                                For Each bcc As String In strBccAddress
                                                    writeHello = System.Text.Encoding.UTF8.GetBytes("RCPT TO:<" & bcc & ">" & vbCrLf)
                                                    sslStream.Write(writeHello)
                                                    sslStream.Flush()
                                                    _recMsg = ReadMessage(sslStream)
                                                Next
                                            End If

                                            writeHello = System.Text.Encoding.UTF8.GetBytes("DATA" & vbCrLf)
                                            sslStream.Write(writeHello)
                                            sslStream.Flush()
                                            _recMsg = ReadMessage(sslStream)
                                            If _recMsg.StartsWith("354") = True Then
                                                ' The message itself is encoded with CodePage rather
                                                ' than UTF-8; the reply after it is read but not
                                                ' tested.
                                                writeHello = System.Text.Encoding.GetEncoding(CodePage).GetBytes(strMailMessage)
                                                sslStream.Write(writeHello)
                                                sslStream.Flush()
                                                _recMsg = ReadMessage(sslStream)
                                            Else
                                                rtnCode = 253
                                                writeHello = System.Text.Encoding.UTF8.GetBytes("RSET" & vbCrLf)
                                                sslStream.Write(writeHello)
                                                sslStream.Flush()
                                                _recMsg = ReadMessage(sslStream)
                                            End If
                                        Else
                                            rtnCode = 252
                                            writeHello = System.Text.Encoding.UTF8.GetBytes("RSET" & vbCrLf)
                                            sslStream.Write(writeHello)
                                            sslStream.Flush()
                                            _recMsg = ReadMessage(sslStream)
                                        End If
                                    Else
                                        rtnCode = 251
                                        writeHello = System.Text.Encoding.UTF8.GetBytes("RSET" & vbCrLf)
                                        sslStream.Write(writeHello)
                                        sslStream.Flush()
                                        _recMsg = ReadMessage(sslStream)
                                    End If
                                End If
                            End If 'SSL使用の場合のSMTPサーバー応答待ち close

                        Else

                            ' A row that was not sent gets 304 for a missing attachment or 302 for
                            ' a missing insertion value; when both apply 302 is kept because it is
                            ' set last. Both flags are cleared so the next row starts with no
                            ' error flags.
                            If checkAttach = 1 Then
                                rtnCode = 304
                            End If

                            If InsertERR = 1 Then
                                rtnCode = 302
                            End If

                            checkAttach = 0
                            InsertERR = 0
                            ' With a send limit, the row's ID is recorded in BadRecord the same
                            ' way as for a rejected address, and a row already recorded is skipped
                            ' without logging.
                            If lngSendLimit > 0 Then
                                If ms > 0 Then
                                    If BadRecordCheck(sendMSec) = 1 Then
                                        runCnt -= 1
                                        Continue For
                                    End If
                                End If
                                Try
                                    BadRecord(ms) = sendMSec
                                Catch ex As Exception
                                    dateKey += 10
                                    ReDim Preserve BadRecord(dateKey - 1) '記録処理用配列の長さを延長
                                    BadRecord(ms) = sendMSec
                                End Try
                                ms += 1
                            End If
                        End If

                        ' A sent row adds to rtnOK; with sendCheckFlag -1 its selection field is
                        ' set to textFlgOn through cmdDB on the already open connection. The ID
                        ' goes into the SQL text unquoted, so it has to be numeric. If the UPDATE
                        ' fails, a message box reports it and errorCode -1 stops the run after
                        ' this row is logged.
                        If rtnCode = 0 Then
                            rtnOK = rtnOK + 1
                            If sendCheckFlag = -1 Then
                                Try
                                    '送信チェックフィールドの更新
                                    cmdDB.CommandText = "UPDATE " & refTableName & " SET " & refSendCheck & "=" & textFlgOn & " WHERE " & refIDNo & "=" & dRow("ID")
                                    cmdDB.ExecuteNonQuery()
                                Catch ex As Exception
                                    MessageBox.Show("データファイルの送信先選択として指定したフィールドを更新でないため処理を中止します。" & vbCrLf & "ただし、1通は送信され送信ログに記録されています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    errorCode = -1
                                End Try
                            End If
                        Else
                            rtnERR = rtnERR + 1
                        End If

                        Try
                            rtnMessage = ""
                            ' The string Case labels are compared with the Int16 rtnCode as
                            ' numbers; codes without a label, such as 202 or 211, get the generic
                            ' message.
                            Select Case rtnCode
                                Case "0"
                                    rtnMessage = "正常送信"
                                Case 204
                                    rtnMessage = "SSL接続の送信処理でSMTPサーバーに接続できません。"
                                Case "251"
                                    rtnMessage = "SMTPサーバーにFROMの情報を拒否されました。"
                                Case "252"
                                    rtnMessage = "SMTPサーバーにTOの情報を拒否されました。"
                                Case "253"
                                    rtnMessage = "SMTPサーバーにメールDATAの送信を拒否されました。"
                                Case "301"
                                    rtnMessage = "メールアドレスに使用出来ない文字等が含まれています"
                                Case "302"
                                    rtnMessage = "挿入文字の値がありません"
                                Case "304"
                                    rtnMessage = "添付ファイルが存在しません。"
                                Case Else
                                    rtnMessage = "エラーの原因を特定できません"
                            End Select

                            'ログデータベースへの書き込み処理
                            If InsertFlag = 0 Then
                                ' Only strUniqueSubject goes into the Log insert below.
                                strUniqueSubject = SetEmoji_Text(strMailSubject)
                                ' Each apostrophe becomes a closed literal, a chr(39) call and a
                                ' reopened literal: it's becomes it'& chr(39) &'s.
                                strMailSubjectLog = Replace(strUniqueSubject, "'", "'& chr(39) &'")
                            Else
                                strUniqueSubject = ReplaceString(SetEmoji_Text(strMailSubject))
                                strMailSubjectLog = Replace(strUniqueSubject, "'", "'& chr(39) &'")
                            End If
                            logAddress = ""
                            ' refPrivacyLevel 1 and 2 log masked addresses from ReplaceAsterisk, 3
                            ' logs them as they are, and any other level logs an empty recipient
                            ' address.
                            If refPrivacyLevel = 1 Then
                                logAddress = ReplaceAsterisk(sendAddress)
                                If String.IsNullOrEmpty(strCcAddress) Then
                                    noValue = ""
                                Else
                                    noValue = ReplaceAsterisk(strCcAddress)
                                End If

                            ElseIf refPrivacyLevel = 2 Then
                                logAddress = ReplaceAsterisk(sendAddress)
                                If String.IsNullOrEmpty(strCcAddress) Then
                                    noValue = ""
                                Else
                                    noValue = ReplaceAsterisk(strCcAddress)
                                End If
                            ElseIf refPrivacyLevel = 3 Then
                                logAddress = sendAddress
                                If String.IsNullOrEmpty(strCcAddress) Then
                                    noValue = ""
                                Else
                                    noValue = strCcAddress
                                End If
                            End If

                            ' SendNo, the time as a #...# literal, DatabaseID and ErrorCode go
                            ' into the SQL text; the other seven values are bound by position, so
                            ' the AddWithValue calls must follow the ? order MailAddress,
                            ' AddressName, AddressCompany, MailSubject, ErrorNote, CcMailAddress,
                            ' CcAddressName.
                            cmdLog = New System.Data.OleDb.OleDbCommand(
                                                        "INSERT INTO Log (" &
                                                        "SendNo, SendTime, DatabaseID, MailAddress, AddressName, " &
                                                        "AddressCompany, MailSubject, ErrorCode, ErrorNote, CcMailAddress, CcAddressName) VALUES (" & cntTH.ToString & "," &
                                                        "#" & Now().ToString("yyyy/MM/dd HH:mm:ss") & "#," &
                                                        dRow("ID").ToString & ",?,?,?,?," &
                                                        rtnCode & ",?,?,?)", cn)
                            cmdLog.Parameters.AddWithValue("@MailAddress", If(logAddress, ""))
                            cmdLog.Parameters.AddWithValue("@AddressName", If(sName, ""))
                            cmdLog.Parameters.AddWithValue("@AddressCompany", If(compName, ""))
                            cmdLog.Parameters.AddWithValue("@MailSubject", If(strUniqueSubject, ""))
                            cmdLog.Parameters.AddWithValue("@ErrorNote", rtnMessage)
                            cmdLog.Parameters.AddWithValue("@CcMailAddress", If(noValue, ""))
                            cmdLog.Parameters.AddWithValue("@CcAddressName", If(strCcName, ""))

                            cmdLog.ExecuteNonQuery()

                        Catch ex As Exception
                            ' A failed Log insert shows a message box but does not stop the run;
                            ' the row has already been counted as sent or failed.
                            MessageBox.Show("送信ログが制限数を超えている可能性があります。" & vbCrLf & "送信ログを削除してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        ' New entries go to the top of the list. Level 1 leaves the address column
                        ' out; the last two columns hold cntTH as seven digits and the ID as ten,
                        ' so 37 becomes 0000037.
                        If refPrivacyLevel = 1 Then
                            Dim logItem As New ListViewItem(New String() {cntTH, Now(), rtnCode, dRow("ID"), sName, compName, strUniqueSubject, Format(cntTH, "0000000"), Format(dRow("ID"), "0000000000")})
                            FBase.SendMailList.Items.Insert(0, logItem)
                        Else
                            Dim logItem As New ListViewItem(New String() {cntTH, Now(), rtnCode, dRow("ID"), sendAddress, sName, compName, strUniqueSubject, Format(cntTH, "0000000"), Format(dRow("ID"), "0000000000")})
                            FBase.SendMailList.Items.Insert(0, logItem)
                        End If

                        ' Resetting rtnCode keeps one row's failure from carrying into the next
                        ' row or into the Finally block's choice of outcome.
                        rtnCode = 0

                        dRowCnt = runCnt

                        ' runCnt only grows for handled rows, and it drives the Do condition.
                        runCnt += 1

                    End If ' 送信対象レコード判定 Close

                    ' The limit is tested before cnt grows: with lngSendLimit 100 the For exits
                    ' after the 100th row of the pass, and roopCount makes the next pass refetch.
                    If lngSendLimit > 0 Then
                        If Not cnt < lngSendLimit Then
                            roopCount += 1
                            Exit For
                        End If
                    End If
                    cnt += 1
                    ' A failed send-check UPDATE stops this pass here and the Do below.
                    If errorCode = -1 Then
                        Exit For
                    End If
                Next  ' アドレスフィールドのならび　close

                ' The hand-written paths end the session with QUIT and close their sockets; the
                ' MailKit branch sends nothing here.
                If SslSendMode = False Then     'SSL接続ではない場合
                    If SslConnMode = False AndAlso blnOAuthConnect = False Then ' スロットリングはOFF
                        SendData("QUIT" & vbCrLf)
                        ReceiveData()
                        tcpSslSocket.Close()
                    Else
                        'MailKit 送信処理
                    End If
                Else
                    Dim tcpSslReset As Byte()
                    tcpSslReset = System.Text.Encoding.UTF8.GetBytes("QUIT" & vbCrLf)
                    sslStream.Write(tcpSslReset)
                    sslStream.Flush()
                    _recMsg = ReadMessage(sslStream)
                    ' The SslStream is closed before the TcpClient under it.
                    sslStream.Close()
                    tcpSslSocket.Close()

                End If

                ' Fill adds rows to an existing table, so the table is emptied before the next
                ' pass refetches into it.
                ds.Tables("Addressee").Clear()

                ' Without sendCheckFlag marking sent rows, the run is a single pass even when the
                ' send limit cut it short.
                If sendCheckFlag = 0 Then
                    Exit Do
                End If
                If errorCode = -1 Then
                    Exit Do
                End If

            Loop 'アドレスからデータ取得 end

' noError is the target for an empty query result; it is the last statement of the Try, so the
' Finally block follows it.
noError:
        Catch ex As Exception
            ' Any exception not handled inside the loop ends the run with 300.
            rtnCode = 300
        Finally
            ' 301 counts as a normal end because a row skipped through Continue For after an
            ' address rejection leaves rtnCode at 301. Cancel is tested first, then an empty
            ' query, then a failed UPDATE, which returns 0 but logs 290.
            If rtnCode = 0 Or rtnCode = 301 Or rtnCode = 301 Then
                If SendCancelFlag = -1 Then
                    sendChk = "メール送信中止"
                    sendContent = "メールの送信が中止されました。"
                    returnCode = 0
                ElseIf sendCnt = 0 Then
                    sendChk = "メール未送信"
                    sendContent = "送信先が1件も選択されていないため処理を中止しました。"
                    returnCode = 290
                ElseIf errorCode = -1 Then
                    sendChk = "メール送信強制終了"
                    sendContent = "送信先選択で指定したフィールドが更新できないため処理を中止しました。"
                    returnCode = 0
                    rtnCode = 290
                Else
                    sendChk = "メール送信終了"
                    sendContent = "メールの送信が終了しました。"
                    returnCode = 0
                End If
            Else
                ' Every other code is returned as it is, with the sendChk and sendContent set by
                ' the step that failed.
                returnCode = rtnCode
            End If
            'ログデータベースへの書き込み処理
            cmdLog = New System.Data.OleDb.OleDbCommand(
                                                        "INSERT INTO ConnLog (" &
                                                        "RecordTime, SettingName, MailSubject, ConnectionProcess, ResultCode, ResultNote) VALUES (" &
                                                        "#" & Now().ToString("yyyy/MM/dd HH:mm:ss") & "#," &
                                                        "?,?,?," &
                                                        rtnCode & ",?)", cn)
            ' The closing ConnLog row uses the same positional parameters as the start row;
            ' ResultCode is rtnCode, so a forced stop logs 290 while the function returns 0.
            cmdLog.Parameters.AddWithValue("@SettingName", If(strSettingName, ""))
            cmdLog.Parameters.AddWithValue("@MailSubject", SetEmoji_Text(strMailSubjectORG))
            cmdLog.Parameters.AddWithValue("@ConnectionProcess", If(sendChk, ""))
            cmdLog.Parameters.AddWithValue("@ResultNote", If(sendContent, ""))

            cmdLog.ExecuteNonQuery()
            ' When StateValue is 0 and at least one mail went out, ClassRegistry.setStateValue
            ' runs, and Module7.setLicenseNote is called when setTrialLimitValue returns 0.
            If StateValue = 0 And rtnOK > 0 Then
                Call ClassRegistry.setStateValue()
                If ClassRegistry.setTrialLimitValue() = 0 Then

                    Call Module7.setLicenseNote()

                End If
            End If

            '開いたデータベースを閉じる
            If Not (cn Is Nothing) Then
                'ファイルのクローズ
                cn.Close()
            End If
            'カレントデータベースを閉じる
            If Not (cnDB Is Nothing) Then
                'ファイルのクローズ

                cnDB.Close()
            End If
            'データセットの破棄
            ds.Dispose()
            ' endTime closes the span begun by startTime after both connections are closed.
            endTime = Now()
            ' The progress bar is reset and the status label gets AutoSize back after the fixed
            ' width set for the run.
            FBase.ProgressBar1.Value = 0
            FBase.InformationLabel.AutoSize = True

        End Try
' errorSet follows the Try, so any GoTo to it from inside the Try runs the Finally block first and
' returns the returnCode set there.
errorSet:
        Return returnCode
    End Function

End Module
