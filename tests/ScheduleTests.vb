Imports System.Reflection

''' <summary>
''' Reserved sending: the main window's Timer1 sends the reservations that are due and stores their
''' state in TimeTable; FReserve refuses a reservation with no mail text.
''' </summary>
Public Class ScheduleTests
    ''' <summary>
    ''' The reservation database: TimeTable holds the schedule rows and MailData the mail texts they
    ''' name.
    ''' </summary>
    Private Shared ReadOnly Rsv As String = IO.Path.Combine(TestData.DataFolder(), "rsvPRO.nbs")

    ''' <summary>
    ''' Inserts a row in state 予約 whose setting and mail name are both name; a リピート row moves on by
    ''' interval and unit, for example 1 and 日.
    ''' </summary>
    Private Shared Sub Reserve(name As String, time As DateTime, mode As String, interval As Integer, unit As String)
        TestData.Exec(Rsv, "INSERT INTO TimeTable (rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, rsvInterval, rsvRepeatPoint, rsvImportance, rsvDNT, rsvMailClass, unused) " &
            "VALUES (?, ?, ?, '予約', ?, ?, ?, '標準', 0, 0, 0)", time, name, name, mode, interval, unit)
    End Sub

    ' The stored schedule rows of one setting.
    Private Shared Function Rows(name As String) As DataRow()
        ' The whole table is read and filtered in memory, so name needs no quoting in SQL.
        Return TestData.Query(Rsv, "SELECT * FROM TimeTable").Select().Where(Function(r) r("rsvSetupName").ToString() = name).ToArray()
    End Function

    ' The program reloads the schedule; then Timer1's Tick is raised as the timer does.
    Private Shared Sub Tick(f As BitMailPRO9.FBase)
        UiHost.Run(Sub()
                       ' The reload lets rows inserted directly in the database reach the tick.
                       BitMailPRO9.getReserveDataSet()
                       GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.Timer1, New Object() {EventArgs.Empty})
                   End Sub)
    End Sub

    ' A time on the minute, as FReserve stores it.
    Private Shared Function Minute(offset As Integer) As DateTime
        Dim n = Now
        ' Seconds are dropped: at 10:42:37 an offset of -1 gives 10:41:00.
        Return New DateTime(n.Year, n.Month, n.Day, n.Hour, n.Minute, 0).AddMinutes(offset)
    End Function

    Private Shared Function Setting(prefix As String, srv As MailServer) As String
        Dim name = prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The first two members end with a 1 and the third has no such field; the assertions
        ' expect mail only for a and b.
        TestData.AddSetting(name, TestData.MemberFile("a@example.test,A,Co,1", "b@example.test,B,Co,1", "c@example.test,C,Co"), srv)
        Return name
    End Function

    <Fact>
    Public Sub DueReservationsAreSentAndTheirStateStored()
        Dim srv As New MailServer()
        Dim f = UiHost.MainWindow()
        Dim name = Setting("sched-due-", srv)
        ' A body and a signature as FMakeMsgR stores them from Mono's TextBox: lines ended by LF.
        Dim body = "Reserved body: thank you for your order of the spring collection." & vbLf & "It ships tomorrow." & vbLf & vbLf & "The Shop" & vbLf & "Tel 03-1111-2222"
        TestData.Exec(Rsv, "INSERT INTO MailData (NicName, Subject, BodyMessage, Attach1, Attach2, Attach3) VALUES (?, 'Reserved subject', ?, '', '', '')", name, body)
        ' Both reservations are in the past: the one-off a minute ago, the repeating one a minute
        ' earlier.
        Dim due = Minute(-1)
        Reserve(name, due, "通常", 0, "")
        Reserve(name, due.AddMinutes(-1), "リピート", 1, "日")

        Tick(f)

        ' Two due reservations each reach a and b, so four recipients in sorted order, and none
        ' for c.
        Assert.Equal(New String() {"a@example.test", "a@example.test", "b@example.test", "b@example.test"}, srv.Mails.SelectMany(Function(m) m.Rcpt).OrderBy(Function(r) r).ToArray())
        ' The body stored with LF line ends must arrive with CRLF, after the blank line that ends
        ' the header.
        Assert.Contains(vbCrLf & vbCrLf & body.Replace(vbLf, vbCrLf) & vbCrLf, srv.Mails(0).Data)
        Dim rs = Rows(name)
        Assert.Equal("終了", rs.Single(Function(r) r("rsvMode") = "通常")("rsvState"))
        Dim repeat = rs.Single(Function(r) r("rsvMode") = "リピート")
        Assert.Equal("予約", repeat("rsvState"))
        ' The repeating row moves on by one day and stays 予約: due at 10:40 today, it next falls at
        ' 10:40 tomorrow.
        Assert.Equal(due.AddMinutes(-1).AddDays(1), CDate(repeat("rsvTime")))
        ' Timer1 must still be enabled after handling the tick.
        UiHost.Run(Sub() Assert.True(f.Timer1.Enabled))
    End Sub

    <Fact>
    Public Sub ReservationNotYetDueIsLeftAlone()
        Dim name = "sched-later-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        ' Due an hour from now, so the tick must leave the row untouched.
        Reserve(name, Minute(60), "通常", 0, "")

        Tick(f)

        Assert.Equal("予約", Rows(name).Single()("rsvState"))
    End Sub

    <Fact>
    Public Sub ReservationWhoseMailTextIsGoneSendsNoEmptyMail()
        Dim srv As New MailServer()
        Dim f = UiHost.MainWindow()
        Dim name = Setting("sched-gone-", srv)
        ' No MailData row exists for this name, so the reservation points at a mail text that is
        ' not there.
        Reserve(name, Minute(-1), "通常", 0, "")

        Tick(f)

        Assert.Equal("異常終了", Rows(name).Single()("rsvState"))
        Assert.Empty(srv.Mails)
    End Sub

    <Fact>
    Public Sub FReserveRefusesAReservationWithNoMailText()
        Dim name = "sched-nomail-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        ' A ConnectRule row with an empty fixed subject and body, so the setting appears in
        ' FReserve's list.
        TestData.Exec(IO.Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "INSERT INTO ConnectRule (NicName, FixedSubject, FixedBody) VALUES (?, '', '')", name)
        UiHost.Messages.Clear()
        Dim acted = False
        UiHost.OnDialog = Sub(d)
                              Dim r = TryCast(d, BitMailPRO9.FReserve)
                              ' acted makes the handler act once, and only on FReserve.
                              If r Is Nothing OrElse acted Then Return
                              acted = True
                              r.SetupName.SelectedIndex = r.SetupName.Items.IndexOf(name)
                              r.MailClassData.Checked = True
                              ' With the mail-data class checked and no mail selected, adding must
                              ' be refused.
                              r.MailName.SelectedIndex = -1
                              r.AddButton.PerformClick()
                              r.CloseButton.PerformClick()
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuReserve.PerformClick())
        Finally
            UiHost.OnDialog = Nothing
        End Try

        Assert.True(acted)
        Assert.True(UiHost.Said("予約メールを選択してください"))
        ' No TimeTable row may exist for the name after the refusal.
        Assert.Empty(Rows(name))
    End Sub

End Class
