Imports System.Data.Common
Imports System.IO
Imports System.Reflection

''' <summary>
''' Reserved sending: the main window's Timer1 sends the reservations that are due and stores their
''' state in TimeTable; FReserve refuses a reservation with no mail text.
''' </summary>
Public Class ScheduleTests

    ' SQL through the program's OLE DB (the stand-in in the program; System.Data's type has the same name).
    Private Shared Function Sql(cs As String, text As String, ParamArray values() As Object) As Object
        Dim t = GetType(BitMailPRO9.FBase).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Using cn = CType(Activator.CreateInstance(t, cs), DbConnection)
            cn.Open()
            Using cmd = cn.CreateCommand()
                cmd.CommandText = text
                For Each v In values
                    Dim p = cmd.CreateParameter()
                    p.Value = v
                    cmd.Parameters.Add(p)
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' A send setting for the server on an Access-type member file: members a and b ticked, c not.
    Private Shared Sub MakeSetting(name As String, srv As MailServer)
        Dim mdb = Path.Combine(Path.GetTempPath(), name & ".mdb")
        File.WriteAllBytes(mdb, New Byte() {})
        Dim cs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdb & ";"
        Sql(cs, "CREATE TABLE Members (ID INTEGER, send BIT, email TEXT(255), uname TEXT(255))")
        Sql(cs, "INSERT INTO Members VALUES (1, True, 'a@example.test', 'A'), (2, True, 'b@example.test', 'B'), (3, False, 'c@example.test', 'C')")
        BitMailPRO9.CryptFlag = "Pass"
        BitMailPRO9.Encrypt(srv.Password)
        Sql(BitMailPRO9.setRegConnectionString(), "INSERT INTO ConnectRule (NicName, AuthSystem, SMTPServerName, SMTPPort, SmtpAccount, SmtpPassword, POP3Port, Sender, address, dbFileType, defTable, CTable, CIDNo, CSendCheck, CEmail, CName) " &
            "VALUES (?, 1, '127.0.0.1', ?, ?, ?, 110, 'Sender', 'sender@example.test', 0, ?, 'Members', 'ID', 'send', 'email', 'uname')",
            name, srv.SmtpPort, MailServer.User, BitMailPRO9.CryptPasswd, mdb)
    End Sub

    Private Shared Sub Reserve(setting As String, mail As String, time As DateTime, mode As String, interval As Integer, unit As String)
        Sql(BitMailPRO9.setRsvConnectionString(), "INSERT INTO TimeTable (rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, rsvInterval, rsvRepeatPoint, rsvImportance, rsvDNT, rsvMailClass, unused) " &
            "VALUES (?, ?, ?, '予約', ?, ?, ?, '標準', False, 0, False)", time, setting, mail, mode, interval, unit)
    End Sub

    ' Raises Timer1's Tick as the timer does.
    Private Shared Sub Tick(f As BitMailPRO9.FBase)
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.Timer1, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Minute(offset As Integer) As DateTime
        Dim n = Now
        Return New DateTime(n.Year, n.Month, n.Day, n.Hour, n.Minute, 0).AddMinutes(offset)
    End Function

    <Fact>
    Public Sub DueReservationsAreSentAndTheirStateStored()
        Dim srv As New MailServer()
        Dim name = "sched-due-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim due = Minute(-1)
        Dim f = UiHost.MainWindow()
        ' The first mail of a run starts the trial, whose notice is answered with OK.
        UiHost.OnDialog = Sub(d) If TypeOf d Is BitMailPRO9.DialogTrial Then CType(d, BitMailPRO9.DialogTrial).OK_Button.PerformClick()
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       MakeSetting(name, srv)
                       Sql(BitMailPRO9.setRsvConnectionString(), "INSERT INTO MailData (NicName, Subject, BodyMessage, Attach1, Attach2, Attach3) VALUES (?, 'Reserved subject', 'Reserved body', '', '', '')", name)
                       Reserve(name, name, due, "通常", 0, "")
                       Reserve(name, name, due.AddMinutes(-1), "リピート", 1, "日")
                       BitMailPRO9.getReserveDataSet()
                       Tick(f)
                   End Sub)
        UiHost.OnDialog = Nothing

        Assert.Equal(New String() {}, UiHost.Messages.ToArray())
        Assert.Equal(4, srv.Mails.Count)
        Assert.Equal(New String() {"a@example.test", "a@example.test", "b@example.test", "b@example.test"}, srv.Mails.SelectMany(Function(m) m.Rcpt).OrderBy(Function(r) r).ToArray())
        Assert.Contains("Reserved body", srv.Mails(0).Data)
        UiHost.Run(Sub()
                       Dim rsv = BitMailPRO9.setRsvConnectionString()
                       Assert.Equal("終了", Sql(rsv, "SELECT rsvState FROM TimeTable WHERE rsvSetupName=? AND rsvMode='通常'", name))
                       Assert.Equal("予約", Sql(rsv, "SELECT rsvState FROM TimeTable WHERE rsvSetupName=? AND rsvMode='リピート'", name))
                       Assert.Equal(due.AddMinutes(-1).AddDays(1), CDate(Sql(rsv, "SELECT rsvTime FROM TimeTable WHERE rsvSetupName=? AND rsvMode='リピート'", name)))
                       Assert.True(f.Timer1.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ReservationNotYetDueIsLeftAlone()
        Dim name = "sched-later-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        UiHost.Run(Sub()
                       Reserve(name, name, Minute(60), "通常", 0, "")
                       BitMailPRO9.getReserveDataSet()
                       Tick(f)
                       Assert.Equal("予約", Sql(BitMailPRO9.setRsvConnectionString(), "SELECT rsvState FROM TimeTable WHERE rsvSetupName=?", name))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ReservationWhoseMailTextIsGoneSendsNoEmptyMail()
        Dim srv As New MailServer()
        Dim name = "sched-gone-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        UiHost.Run(Sub()
                       MakeSetting(name, srv)
                       Reserve(name, name, Minute(-1), "通常", 0, "")
                       BitMailPRO9.getReserveDataSet()
                       Tick(f)
                       Assert.Equal("異常終了", Sql(BitMailPRO9.setRsvConnectionString(), "SELECT rsvState FROM TimeTable WHERE rsvSetupName=?", name))
                   End Sub)
        Assert.Empty(srv.Mails)
    End Sub

    <Fact>
    Public Sub FReserveRefusesAReservationWithNoMailText()
        Dim name = "sched-nomail-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f = UiHost.MainWindow()
        Dim acted = False
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       Sql(BitMailPRO9.setRegConnectionString(), "INSERT INTO ConnectRule (NicName, FixedSubject, FixedBody) VALUES (?, '', '')", name)
                   End Sub)
        UiHost.OnDialog = Sub(d)
                              Dim r = TryCast(d, BitMailPRO9.FReserve)
                              If r Is Nothing OrElse acted Then Return
                              acted = True
                              ' Acts after this call returns, so that the message boxes it opens are answered.
                              r.BeginInvoke(Sub()
                                                r.SetupName.SelectedIndex = r.SetupName.Items.IndexOf(name)
                                                r.MailClassData.Checked = True
                                                r.MailName.SelectedIndex = -1
                                                r.AddButton.PerformClick()
                                                r.CloseButton.PerformClick()
                                            End Sub)
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuReserve.PerformClick())
        Finally
            UiHost.OnDialog = Nothing
        End Try

        Assert.True(acted)
        Assert.True(UiHost.Said("予約メールを選択してください"))
        UiHost.Run(Sub() Assert.Equal(0L, CLng(Sql(BitMailPRO9.setRsvConnectionString(), "SELECT Count(*) FROM TimeTable WHERE rsvSetupName=?", name))))
    End Sub

End Class
