Imports Mono.Data.Sqlite

''' <summary>
''' Test data written straight into the SQLite files that the program's Access-type files are here:
''' member files made for a test, and send settings in the per-user regPRO.nbs.
''' </summary>
Friend Module TestData

    Public Function DataFolder() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Pelvolor", "BitMailPRO9")
    End Function

    Public Sub Exec(file As String, sql As String, ParamArray values() As Object)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Query(file As String, sql As String) As DataTable
        Dim t As New DataTable
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using a As New SqliteDataAdapter(sql, cn)
                a.Fill(t)
            End Using
        End Using
        Return t
    End Function

    ''' <summary>A member file (table Members) with one row per "address,name,company[,tick]".</summary>
    Public Function MemberFile(ParamArray rows() As String) As String
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "members-" & Guid.NewGuid().ToString("N") & ".accdb")
        Exec(file, "CREATE TABLE Members (ID INTEGER PRIMARY KEY AUTOINCREMENT, SendCheck BIT NOT NULL DEFAULT 0, TestSend BIT NOT NULL DEFAULT 0, MailAddress TEXT(255), CustomerName TEXT(64), Company TEXT(255), Attach TEXT(255))")
        For Each r In rows
            Dim f = r.Split(","c)
            Exec(file, "INSERT INTO Members (MailAddress, CustomerName, Company, SendCheck) VALUES (?, ?, ?, ?)", f(0), f(1), f(2), If(f.Length > 3 AndAlso f(3) = "1", -1, 0))
        Next
        Return file
    End Function

    ''' <summary>A send setting on a member file made by MemberFile, sending through srv with AUTH PLAIN.</summary>
    Public Sub AddSetting(name As String, memberFile As String, srv As MailServer)
        BitMailPRO9.Module1.CryptFlag = "Pass"
        BitMailPRO9.Module5.Encrypt(srv.Password)
        Exec(IO.Path.Combine(DataFolder(), "regPRO.nbs"),
             "INSERT INTO ConnectRule (NicName, SMTPServerName, SMTPPort, POP3Port, AuthSystem, SmtpAccount, SmtpPassword, Sender, address, dbFileType, defTable, CTable, CIDNo, CSendCheck, CTestSend, CEmail, CName, CCompany, CAttach1, InsertNum, iStr1, MailCharacter) " &
             "VALUES (?, '127.0.0.1', ?, 110, 1, ?, ?, 'Sender', 'sender@example.test', 1, ?, 'Members', 'ID', 'SendCheck', 'TestSend', 'MailAddress', 'CustomerName', 'Company', 'Attach', 1, 'Company', 'iso-2022-jp')",
             name, srv.SmtpPort, MailServer.User, BitMailPRO9.Module1.CryptPasswd, memberFile)
    End Sub
End Module
