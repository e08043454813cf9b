Imports System.IO

''' <summary>
''' The ログ menu: the send-log view after a send, the CSV export, the delete rule applied at start;
''' and a signature made in 署名設定 reaching a sent mail.
''' </summary>
Public Class LogTests

    ''' <summary>
    ''' The send and connection log database in the test data folder; the CSV and delete-rule tests
    ''' write rows straight into its Log and ConnLog tables through TestData.Exec.
    ''' </summary>
    Private Shared ReadOnly LogFile As String = Path.Combine(TestData.DataFolder(), "logPRO.nbs")

    ''' <summary>
    ''' Sends one mail through a fresh setting, opens the send log view and checks this send's row
    ''' and the count label, then searches the connection log by setting name and closes it again.
    ''' </summary>
    <Fact>
    Public Sub LogViewsShowAndSearchTheRowsOfASend()
        Dim srv As New MailServer()
        ' The GUID suffix makes the setting name unique, so this test's rows can be picked out of
        ' log tables shared with every other test and run.
        Dim name = "log-view-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        ' AddSetting binds the new setting to srv, so the send below reaches this in-process
        ' server and can be counted there.
        TestData.AddSetting(name, TestData.MemberFile("view@example.test,V,Co,1"), srv)
        UiHost.Run(Sub()
                       ' The setting list is reloaded first, so the name that was just added
                       ' exists as an item before it is selected.
                       BitMailPRO9.getSelectRuleItem()
                       f.SelectRule.SelectedItem = name
                       f.mnuMakeMail.PerformClick()
                       Dim m = BitMailPRO9.My.MyProject.Forms.FMakeMsg
                       m.MailSubject.Text = name
                       m.MailBody.Text = "Body"
                       m.ToolStripButton1.PerformClick()
                       m.Close()
                       f.mnuLogView.PerformClick()
                   End Sub)
        ' The count is read at once, without srv.WaitFor, so this relies on the send having
        ' finished inside the UI run above.
        Assert.Equal(1, srv.Mails.Count)
        UiHost.Run(Sub()
                       Dim v = CType(f.DataGridView1.DataSource, DataView)
                       ' The row of this send must carry ErrorCode "0"; Single also fails if the
                       ' subject was logged twice or not at all.
                       Assert.Equal("0", v.Cast(Of DataRowView)().Single(Function(r) r("MailSubject").ToString() = name)("ErrorCode").ToString())
                       ' The label counts every row in the view, not only this send's rows, so it
                       ' is compared with v.Count rather than with a fixed number.
                       Assert.Equal("送信ログ総数 ---> " & v.Count, f.InformationLabel.Text)
                       ' The connection log, in a state of its own: the search reads its rows (opening and closing).
                       f.mnuConnLogView.PerformClick()
                       f.SearchColumn.SelectedItem = "SettingName"
                       f.SearchKey.Text = name
                       f.SearchButton.PerformClick()
                       ' Only the prefix is checked, because the total after the slash grows with
                       ' the rows other tests leave behind.
                       Assert.StartsWith("検索条件一致数/接続ログ総数 ---> 2 / ", f.InformationLabel.Text)
                       f.mnuConnLogClose.PerformClick()
                       ' Closing the connection log must bind the grid back to the very SendList
                       ' table of the shared dataset.
                       Assert.Same(BitMailPRO9.dtSetDGV.Tables("SendList"), f.DataGridView1.DataSource)
                   End Sub)
    End Sub

    ''' <summary>
    ''' A subject holding a comma and a space is written straight into Log, exported through the
    ''' save dialog, and read back as one field.
    ''' </summary>
    <Fact>
    Public Sub CsvExportKeepsASubjectWithAComma()
        Dim subject = "件名, " & Guid.NewGuid().ToString("N")
        Dim csv = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim f = UiHost.MainWindow()
        ' The placeholders are bound in order: the text-formatted SendTime first, then the
        ' subject.
        TestData.Exec(LogFile, "INSERT INTO Log (SendNo, SendTime, MailSubject, ErrorCode) VALUES (1, ?, ?, 0)", Now.ToString("yyyy-MM-dd HH:mm:ss"), subject)
        UiHost.OnDialog = Sub(d)
                              ' The save dialog: the file name box holds the proposed name.
                              d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".csv")).Text = csv
                              ' The dialog's AcceptButton confirms the save with the path typed
                              ' into the name box.
                              CType(d.AcceptButton, Button).PerformClick()
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuLogCsvExport.PerformClick())
        Finally
            ' Cleared in Finally so that no later test's dialogs reach this handler, even when the
            ' export throws.
            UiHost.OnDialog = Nothing
        End Try
        ' The file is parsed as Shift_JIS with quoted fields, so a comma inside a quoted subject
        ' stays inside one field.
        Using p As New FileIO.TextFieldParser(csv, Text.Encoding.GetEncoding("shift_jis")) With {.Delimiters = {","}, .HasFieldsEnclosedInQuotes = True}
            Dim head = p.ReadFields()
            Dim rows As New List(Of String())
            Do Until p.EndOfData
                rows.Add(p.ReadFields())
            Loop
            ' The log is shared, so the row is found by the exact subject among every exported
            ' row.
            Dim row = rows.Single(Function(r) r.Contains(subject))
            ' A row with as many fields as the header shows that the comma did not split the
            ' subject.
            Assert.Equal(head.Length, row.Length)
            Assert.Equal(subject, row(Array.IndexOf(head, "MailSubject")))
        End Using
    End Sub

    ''' <summary>
    ''' Sets a 30-day limit, inserts rows 31 and 29 days old into both log tables, restarts the main
    ''' window, and expects only the 29-day rows to remain.
    ''' </summary>
    <Fact>
    Public Sub DeleteRuleRemovesOnlyRowsOlderThanItsDaysAtStart()
        Dim id = Guid.NewGuid().ToString("N")
        Dim f = UiHost.MainWindow()
        UiHost.OnDialog = Sub(d)
                              Dim r = CType(d, BitMailPRO9.RegLogDelete)
                              r.NumericUpDown1.Value = 30
                              ' Both spinners get the same limit, so one pair of ages tests both
                              ' tables.
                              r.NumericUpDown2.Value = 30
                              r.Set_Button.PerformClick()
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuDelRule.PerformClick())
            ' 31 days is one day past the limit and 29 one day within it.
            For Each age In {31, 29}
                Dim t = Now.AddDays(-age).ToString("yyyy-MM-dd HH:mm:ss")
                ' The subject is the age followed by id, for example "31" & id, so LIKE '%' & id
                ' finds both rows and the prefix tells which one survived.
                TestData.Exec(LogFile, "INSERT INTO Log (SendNo, SendTime, MailSubject) VALUES (1, ?, ?)", t, age & id)
                TestData.Exec(LogFile, "INSERT INTO ConnLog (RecordTime, MailSubject) VALUES (?, ?)", t, age & id)
            Next
            ' Closing and reopening the main window runs the delete rule applied at start.
            UiHost.CloseMainWindow()
            UiHost.MainWindow()
            For Each table In {"Log", "ConnLog"}
                Dim left = TestData.Query(LogFile, "SELECT MailSubject FROM " & table & " WHERE MailSubject LIKE '%" & id & "'")
                Assert.Equal({"29" & id}, left.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray())
            Next
        Finally
            UiHost.OnDialog = Nothing
            ' Reset even on failure, so the 30-day rule does not carry into later starts of the
            ' main window in other tests.
            BitMailPRO9.ClassRegistry.setLogSave("0", "0")
        End Try
    End Sub

    ''' <summary>
    ''' Makes a signature in FSign, writes a reserved mail whose body gets that signature from the
    ''' 署名 menu, makes a reservation for it due a minute ago, raises Timer1's Tick, and expects the
    ''' sent mail to end with the body and then the signature.
    ''' </summary>
    <Fact>
    Public Sub SignatureMadeInSignatureSettingEndsTheNextMail()
        Dim srv As New MailServer()
        Dim name = "log-sig-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The handler can see a list dialog twice: the first time it clicks the list's New button,
        ' the next time it closes the list.
        Dim opened As New List(Of Form)
        Dim f = UiHost.MainWindow()
        TestData.AddSetting(name, TestData.MemberFile("sig@example.test,S,Co,1"), srv)
        ' 署名設定: 新規作成 in the list, then the signature typed in FSign; the reserved mail:
        ' 新規作成 in the list, then the body with the signature put at its end from the 署名 menu.
        UiHost.OnDialog = Sub(d)
                              If TypeOf d Is BitMailPRO9.FSign Then
                                  Dim s = CType(d, BitMailPRO9.FSign)
                                  s.sigName.Text = name
                                  s.sigText.Text = "-- " & name
                                  s.OKButton.PerformClick()
                              ElseIf TypeOf d Is BitMailPRO9.FMakeMsgR Then
                                  Dim m = CType(d, BitMailPRO9.FMakeMsgR)
                                  m.RsvName.Text = name
                                  m.RsvMailSubject.Text = "Signed"
                                  m.RsvMailBody.Text = "Body" & vbCrLf
                                  ' The caret is put at the end so the signature menu item inserts
                                  ' the signature after the body.
                                  m.RsvMailBody.SelectionStart = m.RsvMailBody.TextLength
                                  m.mnuSigneture.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = name).PerformClick()
                                  m.ToolStripButton1.PerformClick()
                              ElseIf opened.Contains(d) Then
                                  d.Close()
                              Else
                                  opened.Add(d)
                                  ' Any list dialog other than FSignList is cast to FMailList; If
                                  ' evaluates only the branch it picks, so the cast that does not
                                  ' apply is never attempted.
                                  Dim b = If(TypeOf d Is BitMailPRO9.FSignList, CType(d, BitMailPRO9.FSignList).NewSignButton, CType(d, BitMailPRO9.FMailList).NewMailButton)
                                  ' The click is deferred with BeginInvoke, so the New dialog
                                  ' opens after this handler returns instead of nested inside it.
                                  d.BeginInvoke(Sub() b.PerformClick())
                              End If
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuSigneture.PerformClick())
            UiHost.Run(Sub() f.mnuRsvMakeMail.PerformClick())
        Finally
            UiHost.OnDialog = Nothing
        End Try
        UiHost.Run(Sub()
                       TestData.Exec(Path.Combine(TestData.DataFolder(), "rsvPRO.nbs"), "INSERT INTO TimeTable (rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, rsvInterval, rsvImportance, rsvDNT, rsvMailClass, unused) VALUES (?, ?, ?, '予約', '通常', 0, '標準', 0, 0, 0)", Now.AddMinutes(-1).ToString("yyyy-MM-dd HH:mm:ss"), name, name)
                       BitMailPRO9.getReserveDataSet()
                       ' OnTick is called through reflection to raise Tick at once instead of
                       ' waiting for the timer's interval.
                       GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Timer1, New Object() {EventArgs.Empty})
                   End Sub)
        Assert.Equal(1, srv.Mails.Count)
        ' TrimEnd drops the CRLF the server appends to the last DATA line, so the signature line
        ' must be the very end of the text.
        Assert.EndsWith("Body" & vbCrLf & "-- " & name, srv.Mails(0).Data.TrimEnd())
    End Sub

End Class
