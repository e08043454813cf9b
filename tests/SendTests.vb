Imports System.IO

''' <summary>
''' メール作成 &amp; 送信: a mail typed in FMakeMsg (opened from the main window) goes to the ticked
''' members through sendMail, with insertion words, emoji, attachments, preview, test send and cancel.
''' </summary>
Public Class SendTests

    ''' <summary>
    ''' The program's send log database, which Rows queries to check the Log and ConnLog entries a
    ''' send writes.
    ''' </summary>
    Private Shared ReadOnly LogFile As String = Path.Combine(TestData.DataFolder(), "logPRO.nbs")

    ' A setting for srv on the member rows ("address,name,company,tick"), clearing the send check
    ' after a send; more columns as "col=value, ...". Returns its name and member file.
    Private Shared Function Setting(srv As MailServer, more As String, ParamArray rows() As String) As (Name As String, Members As String)
        ' An 8-hex-character random suffix makes each setting name unique, so log rows can be
        ' picked out by name among rows left by other tests.
        Dim name = "send-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim members = TestData.MemberFile(rows)
        TestData.AddSetting(name, members, srv)
        ' more is pasted into the SET list as-is, so it must start with a comma. For example, ",
        ' SendLimit=10" gives "SET sendCheckClear=-1, SendLimit=10".
        TestData.Exec(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "UPDATE ConnectRule SET sendCheckClear=-1" & more & " WHERE NicName=?", name)
        Return (name, members)
    End Function

    ' Chooses the setting, opens メール作成 & 送信 (timer off), types subject and body, lets act use
    ' the form, clicks メール送信 and closes the form (timer on).
    Private Shared Sub Compose(name As String, subject As String, body As String, Optional act As Action(Of BitMailPRO9.FMakeMsg) = Nothing)
        Dim f = UiHost.MainWindow()
        UiHost.Run(Sub()
                       ' Cleared first, so that UiHost.Said afterwards sees only the messages from
                       ' this compose.
                       UiHost.Messages.Clear()
                       BitMailPRO9.getSelectRuleItem()
                       f.SelectRule.SelectedItem = name
                       f.mnuMakeMail.PerformClick()
                       Dim m = BitMailPRO9.My.MyProject.Forms.FMakeMsg
                       ' The main window's timer must be off while the compose form is open and
                       ' back on after the form closes.
                       Assert.True(m.Visible)
                       Assert.False(f.Timer1.Enabled)
                       m.MailSubject.Text = subject
                       m.MailBody.Text = body
                       If act IsNot Nothing Then act(m)
                       m.ToolStripButton1.PerformClick()
                       m.Close()
                       Assert.True(f.Timer1.Enabled)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Runs sql on the log database with positional ? parameters bound in the order given, and
    ''' joins each row's values with "|". For example, a row (1, 0, 正常送信) becomes "1|0|正常送信", so
    ''' whole results compare as string arrays.
    ''' </summary>
    Private Shared Function Rows(sql As String, ParamArray values() As Object) As String()
        Dim t As New DataTable
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & LogFile)
            cn.Open()
            Using a As New Mono.Data.Sqlite.SqliteDataAdapter(sql, cn)
                For Each v In values
                    a.SelectCommand.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = v})
                Next
                a.Fill(t)
            End Using
        End Using
        Return t.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>
    ''' Parses the raw DATA text that MailServer stored into a MimeKit message.
    ''' </summary>
    Private Shared Function Mail(data As String) As MimeKit.MimeMessage
        Return MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(data)))
    End Function

    <Fact>
    Public Sub TypedMailWithInsertionWordAndEmojiReachesTheTickedMembersOnly()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        ' Each row is address, name, company, tick. The first two members are ticked and the third
        ' is not.
        Dim s = Setting(srv, "", "pc@example.test,A,CoA,1", "m@docomo.ne.jp,B,CoB,1", "off@example.test,C,CoC,0")
        ' Marks the unticked member as the test-send recipient, so the test send goes to it alone.
        TestData.Exec(s.Members, "UPDATE Members SET TestSend=-1 WHERE MailAddress='off@example.test'")
        ' Emoji from the picker: 晴れ (EB_0) at the subject's start, トイレ (EB_48) at the body's end.
        Dim emoji = Sub(m As BitMailPRO9.FMakeMsg)
                        m.mnuEmoji.PerformClick()
                        m.ActiveControl = m.MailSubject
                        m.MailSubject.Select(0, 0)
                        BitMailPRO9.My.MyProject.Forms.DialogEmoji.EB_0.PerformClick()
                        m.ActiveControl = m.MailBody
                        m.MailBody.SelectionStart = m.MailBody.TextLength
                        BitMailPRO9.My.MyProject.Forms.DialogEmoji.EB_48.PerformClick()
                    End Sub
        ' A test send, then the send; the body typed with LF line ends, as a TextBox gives them here,
        ' and a line of 39 full-width characters, which wraps after 38 (76 bytes).
        Dim text = "本文 \①" & vbLf & StrDup(39, "あ") & vbLf & "2行目"
        Compose(s.Name, "\① " & s.Name, text, Sub(m)
                                                  emoji(m)
                                                  m.TestSendCheck.Checked = True
                                              End Sub)
        Assert.Equal({"off@example.test"}, srv.Mails.Single().Rcpt)
        ' The second compose is the real send to the two ticked members, which brings the total to
        ' three mails.
        Compose(s.Name, "\① " & s.Name, text, emoji)

        Assert.True(srv.WaitFor(3))
        ' Skip(1) passes over the test-send mail. Each real mail carries one envelope recipient,
        ' in member order.
        Assert.Equal({"pc@example.test", "m@docomo.ne.jp"}, srv.Mails.Skip(1).Select(Function(x) x.Rcpt.Single()).ToArray())
        Dim pc = Mail(srv.Mails(1).Data)
        Assert.Equal("[晴れ]CoA " & s.Name, pc.Subject)
        ' The insertion word becomes CoA. The 39 あ wrap into 38 plus 1, since 38 full-width
        ' characters are 76 bytes. The body emoji appears as its bracketed name. CRs are removed
        ' and trailing whitespace trimmed so only the content is compared.
        Assert.Equal("本文 CoA" & vbLf & StrDup(38, "あ") & vbLf & "あ" & vbLf & "2行目[トイレ]", pc.TextBody.Replace(vbCr, "").TrimEnd())
        Assert.Equal("iso-2022-jp", pc.Body.ContentType.Charset)
        Dim v = GetType(BitMailPRO9.FBase).Assembly.GetName().Version
        ' X-Mailer carries the assembly's Major.Minor.Build, without the revision.
        Assert.Equal("Pelvolor BitMailPRO Version" & v.Major & "." & v.Minor & "." & v.Build, pc.Headers("X-Mailer"))
        Assert.EndsWith("@example.test", pc.MessageId)
        ' The docomo address gets the emoji as its Shift_JIS code bytes.
        Dim body As New MemoryStream
        ' Decodes the second real mail's single part out of its transfer encoding into raw bytes.
        ' BitConverter then renders those bytes as hyphenated hex for searching.
        CType(Mail(srv.Mails(2).Data).Body, MimeKit.MimePart).Content.DecodeTo(body)
        Assert.Contains("F8-CF", BitConverter.ToString(body.ToArray()))

        ' One Log row per mail, including the test send, and each has error code 0.
        Assert.Equal({"1|0|正常送信", "2|0|正常送信", "3|0|正常送信"}, Rows("SELECT DatabaseID, ErrorCode, ErrorNote FROM Log WHERE MailSubject LIKE ? ORDER BY DatabaseID", "%" & s.Name))
        Dim conn = Rows("SELECT MailSubject, ConnectionProcess, ResultCode FROM ConnLog WHERE SettingName=? ORDER BY ID", s.Name)
        ' Each compose writes a start row and an end row, so the pair appears twice. The logged
        ' subject has the emoji prefix but the insertion word is left unreplaced.
        Assert.Equal(Enumerable.Repeat({"[晴れ]\① " & s.Name & "|メール送信開始|0", "[晴れ]\① " & s.Name & "|メール送信終了|0"}, 2).SelectMany(Function(x) x).ToArray(), conn)
        ' With sendCheckClear on, no member is left with SendCheck set after the send.
        Assert.Equal(0L, CLng(TestData.Query(s.Members, "SELECT Count(*) FROM Members WHERE SendCheck<>0").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ASendWithNoMemberTickedSaysSo()
        Dim srv As New MailServer()
        ' The only member is unticked, so the send must stop with the no-recipient message and
        ' send nothing.
        Compose(Setting(srv, "", "a@example.test,A,CoA,0").Name, "件名", "本文")
        Assert.True(UiHost.Said("送信先が1件も選択されていません"), String.Join(vbLf, UiHost.Messages))
        Assert.Empty(srv.Mails)
    End Sub

    <Fact>
    Public Sub PreviewShowsTheFirstRecipientAndAttachmentsReachTheMail()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        ' A new temporary folder keeps the attachment files apart from other runs.
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllText(Path.Combine(dir, "message.txt"), "message file")
        File.WriteAllText(Path.Combine(dir, "member.txt"), "member file")
        Dim shown = ""
        ' Every dialog the sends open comes through this hook. The preview's recipient, subject
        ' and first attachment are recorded, and each dialog is closed so the send can go on.
        UiHost.OnDialog = Sub(d)
                              Dim p = TryCast(d, BitMailPRO9.FMailPreView)
                              If p IsNot Nothing Then shown = p.PvMailTo.Text & "|" & p.PvMailSubject.Text & "|" & p.PvAttachFile.Items(0).ToString()
                              d.Close()
                          End Sub
        Try
            ' The message's own attachment, shown in the preview of the first recipient.
            Dim s = Setting(srv, "", "a@example.test,A,CoA,1", "b@example.test,B,CoB,1")
            Compose(s.Name, "件名 \①", "本文", Sub(m)
                                                  m.AttachFile.Items.Add(Path.Combine(dir, "message.txt"))
                                                  ' This click opens FMailPreView, which the hook
                                                  ' records and closes.
                                                  m.ToolStripButton2.PerformClick()
                                              End Sub)
            ' Each member's own file (Attach column), the setting's PersonalAttach on.
            s = Setting(srv, ", PersonalAttach=-1", "c@example.test,C,CoC,1")
            TestData.Exec(s.Members, "UPDATE Members SET Attach=?", Path.Combine(dir, "member.txt"))
            Compose(s.Name, "件名", "本文")
        Finally
            ' Removed in Finally, so even a failing compose doesn't leave the hook to later tests.
            UiHost.OnDialog = Nothing
        End Try
        ' The preview shows the first ticked member, with the insertion word already replaced by
        ' that member's company.
        Assert.Equal("a@example.test|件名 CoA|" & Path.Combine(dir, "message.txt"), shown)
        Assert.True(srv.WaitFor(3))
        ' The mail order is two from the first setting with the message's attachment, then the
        ' single member of the second setting with its own file.
        For Each x In {(0, "message.txt", "message file"), (1, "message.txt", "message file"), (2, "member.txt", "member file")}
            Dim a = CType(Mail(srv.Mails(x.Item1).Data).Attachments.Single(), MimeKit.TextPart)
            Assert.Equal(x.Item2, a.FileName)
            Assert.Equal(x.Item3, a.Text)
        Next
    End Sub

    <Fact>
    Public Sub HtmlMailWithTheBodyTagOnItsFirstLineGoesOutWholeOnce()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        ' The body's first line starts with the html and body tags and carries content on the same
        ' line.
        Compose(Setting(srv, ", MailType=-1, InsertNum=0", "a@example.test,A,CoA,1").Name, "件名", "<html><body><p>本文</p>" & vbLf & "</body></html>")
        Assert.True(srv.WaitFor(1), String.Join(vbLf, UiHost.Messages))
        Dim html = Mail(srv.Mails.Single().Data).HtmlBody
        Assert.Contains("<body><p>本文</p>", html)
        ' Splitting on "</body>" gives one more piece than there are occurrences, so Length - 1
        ' counts them; exactly one means the closing tag wasn't added twice.
        Assert.Equal(1, html.Split({"</body>"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub FilterOnATextColumnOfAMariaDbDsnSendsToTheMatchingMemberOnly()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        Dim name = "send-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        TestData.AddSetting(name, "", srv)
        ' CryptPasswd, as it stands after Encrypt, is what gets stored as dbPassword below.
        BitMailPRO9.Module1.CryptFlag = "Pass"
        BitMailPRO9.Module5.Encrypt("bitmail")
        ' No member file is given. Members come from the named DSN's members table instead,
        ' filtered on the uname column for Taro, with the send, email and uname columns mapped.
        TestData.Exec(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "UPDATE ConnectRule SET dbFileType=40, ServerName='BitMailMySQL', dbUserID='bitmail', dbPassword=?, CTable='members', CSendCheck='send', CTestSend='', CEmail='email', CName='uname', CCompany='', CAttach1='', InsertNum=0, iStr1='', wFlag='1', wCol1='uname', wKey1='Taro' WHERE NicName=?", BitMailPRO9.Module1.CryptPasswd, name)
        Compose(name, "件名", "本文")
        Assert.Equal({"taro@example.test"}, srv.Mails.Single().Rcpt)
    End Sub

    <Fact>
    Public Sub InvalidAddressIsLoggedAsAnErrorAndNotSent()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        ' Plain SMTP, then the MailKit path (SSL接続 on; the server offers no TLS).
        For Each more In {"", ", SSLConnect=-1"}
            Dim s = Setting(srv, more, "bad..dot@example.test,X,Co,1", "ok@example.test,Y,Co,1")
            ' Mails is shared by both passes of the loop, so it is emptied before each compose.
            srv.Mails.Clear()
            Compose(s.Name, s.Name, "本文")
            Assert.Equal({"ok@example.test"}, srv.Mails.Single().Rcpt)
            ' The malformed address is logged with code 301 and never reaches the server, while
            ' the valid one goes out with code 0 and no error box appears.
            Assert.Equal({"1|301", "2|0"}, Rows("SELECT DatabaseID, ErrorCode FROM Log WHERE MailSubject=? ORDER BY DatabaseID", s.Name))
            Assert.False(UiHost.Said("エラー"))
        Next
    End Sub

    <Fact>
    Public Sub ARecipientTheServerRefusesIsTriedAgainInTheNextBatchWhileTheRestGoOut()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        ' 11 members, 10 a batch (the least the form takes); the server refuses the first.
        Dim s = Setting(srv, ", SendLimit=10, ReconnectInterval=0", {"refused@example.test,R,Co,1"}.Concat(Enumerable.Range(1, 10).Select(Function(i) "m" & i & "@example.test,M,Co,1")).ToArray())
        Compose(s.Name, s.Name, "本文")
        ' Only m1 to m10 arrive as mails, because the server answers 550 for the refused@ address.
        Assert.Equal(10, srv.Mails.Count)
        ' DatabaseID 1 gets two Log rows with code 252, one for each attempt.
        Assert.Equal({"252", "252"}, Rows("SELECT ErrorCode FROM Log WHERE MailSubject=? AND DatabaseID=1", s.Name))
        ' Even with two batches, ConnLog holds a single start and end pair.
        Assert.Equal({"メール送信開始|0", "メール送信終了|0"}, Rows("SELECT ConnectionProcess, ResultCode FROM ConnLog WHERE SettingName=? ORDER BY ID", s.Name))
    End Sub

    <Fact>
    Public Sub WrongSmtpPasswordGivesTheAuthenticationErrorCode()
        Dim srv As New MailServer()
        UiHost.MainWindow()
        Dim s = Setting(srv, "", "a@example.test,A,Co,1")
        ' Changed after Setting, so the saved setting still holds the old password and AUTH fails.
        srv.Password = "changed"
        Compose(s.Name, s.Name, "本文")
        Assert.Empty(srv.Mails)
        Assert.True(UiHost.Said("SMTP認証(PLAN)に失敗しました。"))
        ' ConnLog stops at SMTP認証 with result 211, and no Log rows are written for the subject.
        Assert.Equal({"メール送信開始|0", "SMTP認証|211"}, Rows("SELECT ConnectionProcess, ResultCode FROM ConnLog WHERE SettingName=? ORDER BY ID", s.Name))
        Assert.Empty(Rows("SELECT ID FROM Log WHERE MailSubject=?", s.Name))
    End Sub

    <Fact>
    Public Sub CancelDuringASendOfManyStopsIt()
        Dim srv As New MailServer()
        Dim f = UiHost.MainWindow()
        ' 20 members, 400 ms apart; 送信中止 clicked on the main window half a second in.
        Dim s = Setting(srv, ", SleepTime=2", Enumerable.Range(1, 20).Select(Function(i) "m" & i & "@example.test,M,Co,1").ToArray())
        Compose(s.Name, s.Name, "本文", Sub(m)
                                            ' A one-shot WinForms timer that fires on the UI
                                            ' thread while the send is still running, then clicks
                                            ' the main window's button.
                                            Dim t As New Timer With {.Interval = 500}
                                            AddHandler t.Tick, Sub()
                                                                   t.Stop()
                                                                   f.ToolStripButton4.PerformClick()
                                                               End Sub
                                            t.Start()
                                        End Sub)
        ' How many mails get out before the cancel depends on timing, so only an upper bound of 10
        ' is checked.
        Assert.InRange(srv.Mails.Count, 0, 10)
        ' ConnLog ends with the cancel entry instead of the end entry.
        Assert.Equal({"メール送信開始", "メール送信中止"}, Rows("SELECT ConnectionProcess FROM ConnLog WHERE SettingName=? ORDER BY ID", s.Name))
    End Sub

End Class
