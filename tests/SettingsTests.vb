Imports System.IO
Imports BitMailPRO9

''' <summary>
''' The send-settings dialog (FConnectRule): opened from the main window's 送信設定 menu item, a new
''' setting is made on an Access-type member file and saved, and opens again with its values; a
''' name that another setting has is refused; the connection test against the tests' mail servers.
''' </summary>
Public Class SettingsTests

    ' Opens the dialog from the menu with the given setting selected ("" = none) and lets act fill it
    ' and press its buttons, once.
    Private Shared Sub OpenSetting(f As FBase, selected As String, act As Action(Of FConnectRule))
        ' done limits act to the first FConnectRule, and any other dialog is ignored. The final
        ' assertion fails if that dialog never appeared.
        Dim done = False
        UiHost.OnDialog = Sub(d)
                              If done OrElse TypeOf d IsNot FConnectRule Then Return
                              done = True
                              ' Run from the dialog's own message loop, so that its message boxes are answered.
                              d.BeginInvoke(Sub() act(DirectCast(d, FConnectRule)))
                          End Sub
        Try
            UiHost.Run(Sub()
                           ' When selected is not among the items, IndexOf gives -1, which clears
                           ' the selection, so the dialog opens for a new setting.
                           f.SelectRule.SelectedIndex = f.SelectRule.Items.IndexOf(selected)
                           ' The dialog is handed to OnDialog, act runs on its own message loop,
                           ' and Run returns once the dialog has closed.
                           f.mnuSendSetting.PerformClick()
                       End Sub)
        Finally
            UiHost.OnDialog = Nothing
        End Try
        Assert.True(done)
    End Sub

    ' A new setting on the member file: its table and fields chosen from the lists the dialog fills.
    Private Shared Sub FillNew(d As FConnectRule, name As String, member As String)
        d.NicName.Text = name
        ' The Access type is chosen before defTable gets the member file's path.
        d.DatabaseType.SelectedItem = "Access2007-(*.accd*)"
        d.defTable.Text = member
        ' Dropping the table list down and closing it again fills it from the member file, so
        ' Members can then be chosen and the field lists filled from that table.
        d.CTable.DroppedDown = True
        d.CTable.DroppedDown = False
        d.CTable.SelectedItem = "Members"
        d.CIDNo.SelectedItem = "ID"
        d.CSendCheck.SelectedItem = "SendCheck"
        d.CName.SelectedItem = "CustomerName"
        d.CEmail.SelectedItem = "MailAddress"
    End Sub

    <Fact>
    Public Sub ANewSettingIsSavedListedAndOpensAgainWithItsValues()
        Dim f = UiHost.MainWindow()
        Dim member = TestData.MemberFile("taro@example.test,Taro,Pelvolor")
        Dim name = "settings-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Messages is cleared on the UI thread, so the final Assert.Empty sees only this test's
        ' messages.
        UiHost.Run(Sub() UiHost.Messages.Clear())
        OpenSetting(f, "", Sub(d)
                               FillNew(d, name, member)
                               ' Option16 carries the text AUTH-LOGIN in the connection test
                               ' below, and it comes back as AuthSystem "2".
                               d.Option16.Checked = True
                               d.SMTPServerName.Text = "127.0.0.1"
                               d.SMTPPort.Text = "2525"
                               d.SmtpAccount.Text = "taro"
                               ' The apostrophe in the password must survive saving and loading
                               ' unchanged.
                               d.SmtpPassword.Text = "pa's"
                               d.Sender.Text = "Taro"
                               d.address.Text = "taro@example.test"
                               d.Option10.Checked = True
                               ' With Option10 on and Company chosen, reopening must show
                               ' ComboBox0 enabled and ComboBox5 disabled.
                               d.ComboBox0.SelectedItem = "Company"
                               d.Option8.Checked = True
                               d.cmbOAuthProvider.SelectedIndex = 2
                               ' CloseButton saves the setting and closes the dialog.
                               d.CloseButton.PerformClick()
                           End Sub)
        UiHost.Run(Sub()
                       ' The new setting becomes the main window's selection, and its member
                       ' file's single row fills the grid, the new-row placeholder aside.
                       Assert.Equal(name, f.SelectRule.Text)
                       Assert.Equal(1, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                   End Sub)

        Dim seen As String = ""
        OpenSetting(f, name, Sub(d)
                                 ' All values are gathered into one string while the dialog is
                                 ' open and compared after it closes, so a mismatch is reported
                                 ' outside the dialog's loop.
                                 seen = String.Join("|", d.NicName.Text, d.AuthSystem.Text, d.Option16.Checked, d.SMTPServerName.Text, d.SMTPPort.Text,
                                                    d.SmtpAccount.Text, d.SmtpPassword.Text, d.Sender.Text, d.address.Text, d.DatabaseType.Text, d.defTable.Text,
                                                    d.CTable.Text, d.CIDNo.Text, d.CSendCheck.Text, d.CName.Text, d.CEmail.Text,
                                                    d.Option10.Checked, d.ComboBox0.Text, d.ComboBox0.Enabled, d.ComboBox5.Enabled,
                                                    d.Option8.Checked, d.cmbOAuthProvider.SelectedIndex, d.cboMailChar.Text)
                                 ' Only the port is changed before saving again, to show that an
                                 ' edit updates the existing row.
                                 d.SMTPPort.Text = "2626"
                                 d.CloseButton.PerformClick()
                             End Sub)
        ' cboMailChar was never touched and comes back as 日本語(JIS).
        Assert.Equal(String.Join("|", name, "2", True, "127.0.0.1", "2525", "taro", "pa's", "Taro", "taro@example.test", "Access2007-(*.accd*)", member,
                                 "Members", "ID", "SendCheck", "CustomerName", "MailAddress", True, "Company", True, False, True, 2, "日本語(JIS)"), seen)
        Dim rows = TestData.Query(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "SELECT SMTPPort FROM ConnectRule WHERE NicName = '" & name & "'")
        ' Exactly one row, holding 2626, shows that the second save updated in place and did not
        ' add another row under the same name.
        Assert.Equal("2626", String.Join(",", rows.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString())))
        Assert.Empty(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub ALetterTypedInThePortIsDroppedWhereItWasTyped()
        Dim f = UiHost.MainWindow()
        Dim name = "settings-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim srv As New MailServer()
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       TestData.AddSetting(name, TestData.MemberFile("taro@example.test,Taro,Pelvolor"), srv)
                       getSelectRuleItem()
                   End Sub)
        OpenSetting(f, name, Sub(d)
                                 d.SMTPPort.Text = ""
                                 ' Each character replaces the empty selection at the caret. The x
                                 ' is dropped where it was typed, so "35x25" leaves 3525.
                                 For Each c In "35x25"
                                     d.SMTPPort.SelectedText = c
                                 Next
                                 d.CloseButton.PerformClick()
                             End Sub)
        Dim rows = TestData.Query(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "SELECT SMTPPort FROM ConnectRule WHERE NicName = '" & name & "'")
        Assert.Equal("3525", rows.Rows(0)(0).ToString())
        Assert.Empty(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub ANameThatAnotherSettingHasIsRefused()
        Dim f = UiHost.MainWindow()
        Dim member = TestData.MemberFile("taro@example.test,Taro,Pelvolor")
        Dim name = "settings-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim srv As New MailServer()
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       TestData.AddSetting(name, member, srv)
                       getSelectRuleItem()
                   End Sub)
        Dim refused = False
        OpenSetting(f, "", Sub(d)
                               ' The hex digits in the name become capitals, so the name is
                               ' refused even though only its case differs.
                               FillNew(d, name.ToUpper(), member)
                               d.CloseButton.PerformClick()
                               ' After CloseButton the dialog must still be open with the
                               ' duplicate-name message shown. Cancel then closes it without
                               ' saving.
                               refused = d.Visible AndAlso UiHost.Said("同じ送信設定名が既に存在します")
                               d.Cancel.PerformClick()
                           End Sub)
        Assert.True(refused)
        ' The setting itself, edited under its own name, is saved.
        OpenSetting(f, name, Sub(d) d.CloseButton.PerformClick())
        Dim rows = TestData.Query(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "SELECT Count(*) FROM ConnectRule WHERE NicName = '" & name & "'")
        ' Count(*) comes back as a Long, and exactly one row carries the name.
        Assert.Equal(1L, rows.Rows(0)(0))
        ' The duplicate-name refusal is the only message in the whole test.
        Assert.Single(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub TheConnectionTestPassesWithTheRightPasswordOnly()
        Dim srv As New MailServer()
        Dim results As New List(Of String)
        UiHost.Run(Sub()
                       targetNicName = ""
                       blnOAuthConnect = True  ' as an OAuth setting chosen in the main window leaves it
                       ' The dialog is shown modelessly with Show, not through the menu, so its
                       ' controls are driven directly within this one Run call.
                       Dim d = BitMailPRO9.My.MyProject.Forms.FConnectRule
                       d.Show()
                       d.SMTPServerName.Text = "127.0.0.1"
                       d.SMTPPort.Text = srv.SmtpPort
                       d.SmtpAccount.Text = MailServer.User
                       d.address.Text = "sender@example.test"
                       d.POP3ServerName.Text = "127.0.0.1"
                       d.POP3Port.Text = srv.Pop3Port
                       d.Pop3Account.Text = MailServer.User
                       ' Each of the four options is checked in turn, and each is tried with the
                       ' server's password and then a wrong one. The eight results are recorded in
                       ' that order, as the option text followed by the trimmed messages joined by
                       ' "/".
                       For Each auth In {d.Option15, d.Option16, d.Option14, d.Option17}
                           auth.Checked = True
                           For Each pass In {srv.Password, "wrong"}
                               d.SmtpPassword.Text = pass
                               d.Pop3Password.Text = pass
                               UiHost.Messages.Clear()
                               d.TestButton.PerformClick()
                               results.Add(auth.Text & ":" & String.Join("/", UiHost.Messages.Select(Function(m) m.Trim())))
                           Next
                       Next
                       d.Close()
                   End Sub)
        ' Each method reports its own failure message. A wrong password under CRAM-MD5 gives the
        ' general unknown-error message.
        Assert.Equal({"AUTH-PLAIN:接続成功", "AUTH-PLAIN:PLAIN認証に失敗しました。",
                      "AUTH-LOGIN:接続成功", "AUTH-LOGIN:LOGINによる認証が拒否されました。パスワードを確認してください。",
                      "AUTH-CRAM-MD5:接続成功", "AUTH-CRAM-MD5:SMTP認証のプロセスで原因不明のエラーが発生しました。",
                      "POP before SMTP:接続成功", "POP before SMTP:アカウント名およびパスワードを確認してください。"}, results)
    End Sub

End Class
