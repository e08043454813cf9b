Imports System.Data.Odbc
Imports System.IO
Imports BitMailPRO9

''' <summary>
''' The member grid of the main window: a send setting shows its member table, the search finds rows,
''' and the ファイル menu writes the ticks to the member table (an Access-type file, or MariaDB on an ODBC DSN
''' made by tests/dbsetup.sh).
''' </summary>
Public Class GridTests

    ' A send setting on table Members (until the send-setting dialog saves one), chosen in the main window.
    Private Shared Sub ShowSetting(f As FBase, dbType As Integer, defTable As String, dsn As String)
        ' The name is "grid-" and the first 8 hex digits of a GUID, so each call inserts its own
        ' ConnectRule row. The ? marks are filled in order: name, dbType, defTable, dsn,
        ' CryptPasswd.
        Dim name = "grid-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        UiHost.Run(Sub()
                       UiHost.Messages.Clear()
                       ' CryptPasswd is read as the INSERT's last argument, after
                       ' Encrypt("bitmail") has run, so any value Encrypt leaves in it is what the
                       ' row stores.
                       CryptFlag = "Pass"
                       Encrypt("bitmail")
                       TestData.Exec(Path.Combine(TestData.DataFolder(), "regPRO.nbs"), "INSERT INTO ConnectRule (NicName, AuthSystem, SMTPPort, POP3Port, dbFileType, defTable, ServerName, dbUserID, dbPassword, CTable, CIDNo, CSendCheck, CEmail, CName, CReplyCheck) " &
                           "VALUES (?, 1, 25, 110, ?, ?, ?, 'bitmail', ?, 'Members', 'ID', 'send', 'email', 'uname', 'reply')", name, dbType, defTable, dsn, CryptPasswd)
                       getSelectRuleItem()
                       f.SelectRule.SelectedItem = name
                   End Sub)
    End Sub

    ' An Access-type member file: Taro's address twice, Hanako's a mobile-carrier one; none ticked.
    Private Shared Function MemberFile(f As FBase) As String
        Dim mdb = Path.Combine(Path.GetTempPath(), "grid-" & Guid.NewGuid().ToString("N") & ".mdb")
        ' send defaults to 0 and reply to -1, so every new row starts unticked with reply set; the
        ' reply-off test expects reply to end empty.
        TestData.Exec(mdb, "CREATE TABLE Members (ID INTEGER, send BIT NOT NULL DEFAULT 0, email TEXT(255), uname TEXT(255), reply BIT NOT NULL DEFAULT -1)")
        TestData.Exec(mdb, "INSERT INTO Members (ID, email, uname) VALUES (1, 'taro@example.test', 'Taro'), (2, 'hanako@docomo.ne.jp', 'Hanako'), " &
                           "(3, 'jiro@example.test', 'Jiro'), (4, 'taro@example.test', 'Taro 2')")
        ShowSetting(f, 0, mdb, "")
        Return mdb
    End Function

    Private Shared Function Ticked(mdb As String, Optional col As String = "send") As String
        ' The column name is put into the SQL as it stands, so only column names may be passed.
        ' With col = "ID" the filter ID<>0 holds for IDs 1 to 4, which lists every row left and
        ' lets a test see a deletion.
        Return String.Join(",", TestData.Query(mdb, "SELECT ID FROM Members WHERE " & col & "<>0 ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
    End Function

    Private Shared Sub Search(f As FBase, col As String, key As String)
        f.SearchColumn.SelectedItem = col
        f.SearchKey.Text = key
        f.SearchButton.PerformClick()
    End Sub

    Private Shared Function Shown(f As FBase) As String
        ' Shown is used only after a search or the duplicate view, where these tests expect the
        ' grid's source to be a DataView; other tests cast the same source to DataTable.
        Return String.Join(",", CType(f.DataGridView1.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) r("ID").ToString()))
    End Function

    <Fact>
    Public Sub SearchOnATextColumnFindsItsRow()
        Dim f = UiHost.MainWindow()
        MemberFile(f)
        UiHost.Run(Sub()
                       ' The grid's own new-row line is left out, so the count is the four table
                       ' rows.
                       Assert.Equal(4, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                       ' Only "Hanako" contains "Hana", so one row of four is shown and the label
                       ' reads 1 / 4.
                       Search(f, "NAME", "Hana")
                       Assert.Equal("2", Shown(f))
                       Assert.Equal("検索条件一致数/レコード総数 ---> 1 / 4", f.InformationLabel.Text)
                   End Sub)
        Assert.Empty(UiHost.Messages)
        ' A range (TO) on a text column is refused, and the rows found before stay shown.
        UiHost.Run(Sub()
                       ' A range from "A" to "Z" on NAME; after the refusal the result of the
                       ' earlier search, ID 2, must still be shown.
                       f.SearchJoin.SelectedItem = "TO"
                       f.SearchColumn2.SelectedItem = "NAME"
                       f.SearchKey2.Text = "Z"
                       Search(f, "NAME", "A")
                       Assert.Equal("2", Shown(f))
                   End Sub)
        Assert.True(UiHost.Said("検索条件に何らかの問題があります。"))
    End Sub

    <Fact>
    Public Sub SelectAllThenUncheckTheSearchAndTickWhatItLeavesOut()
        Dim f = UiHost.MainWindow()
        Dim mdb = MemberFile(f)
        UiHost.Run(Sub()
                       f.mnuAllCheck.PerformClick()
                       Assert.Equal("1,2,3,4", Ticked(mdb))
                       ' "Taro" matches "Taro" and "Taro 2" (IDs 1 and 4), so taking their ticks
                       ' off leaves 2 and 3 ticked, 2 of 4.
                       Search(f, "NAME", "Taro")
                       f.mnuSearchCheckOff.PerformClick()
                       Assert.Equal("2,3", Ticked(mdb))
                       Assert.Equal("送信対象数/レコード総数 ---> 2 / 4", f.InformationLabel.Text)
                       ' Untick all, then tick the rows outside the last search: getting "2,3"
                       ' again shows the search result survives mnuCheckOff.
                       f.mnuCheckOff.PerformClick()
                       f.mnuSearchExpectCheck.PerformClick()
                       Assert.Equal("2,3", Ticked(mdb))
                   End Sub)
        Assert.Empty(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub PcAndMobileAddressesAreTickedApart()
        Dim f = UiHost.MainWindow()
        Dim mdb = MemberFile(f)
        UiHost.Run(Sub()
                       f.mnuMobileCheck.PerformClick()
                       Assert.Equal("2", Ticked(mdb))
                       ' The result has no 2, so the PC tick leaves the earlier mobile tick off
                       ' rather than adding to it.
                       f.mnuPCCheck.PerformClick()
                       Assert.Equal("1,3,4", Ticked(mdb))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DuplicateViewShowsTheRowsSharingAnAddress()
        Dim f = UiHost.MainWindow()
        MemberFile(f)
        UiHost.Run(Sub()
                       f.mnuDuplicationCheck.PerformClick()
                       Assert.Equal("1,4", Shown(f))
                   End Sub)
    End Sub

    <Fact>
    Public Sub GridTickAndDeleteAndReplyCheckOffReachTheTable()
        Dim f = UiHost.MainWindow()
        Dim mdb = MemberFile(f)
        UiHost.Run(Sub()
                       ' Row index 2 is the third row, ID 3, and the tick is expected in the file
                       ' at once.
                       f.DataGridView1.Rows(2).Cells("SENDCHECK").Value = True
                       Assert.Equal("3", Ticked(mdb))
                       ' Row index 3 is ID 4; listing all rows afterwards gives "1,2,3", so the
                       ' delete reached the file.
                       CType(f.DataGridView1.DataSource, DataTable).Rows(3).Delete()
                       Assert.Equal("1,2,3", Ticked(mdb, "ID"))
                       Assert.True(f.mnuReplyCheckOff.Enabled)
                       f.mnuReplyCheckOff.PerformClick()
                       Assert.Equal("", Ticked(mdb, "reply"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ShowAllAndChoosingASettingEmptyTheJoinBox()
        Dim f = UiHost.MainWindow()
        Dim mdb = MemberFile(f)
        UiHost.Run(Sub()
                       ' OR is chosen before Show all; the search on "Hana" alone then still gives
                       ' ID 2, which is expected only once the join box is emptied.
                       f.SearchJoin.SelectedItem = "OR"
                       f.ShowAllButton.PerformClick()
                       Search(f, "NAME", "Hana")
                       Assert.Equal("2", Shown(f))
                       f.SearchJoin.SelectedItem = "OR"
                   End Sub)
        ' A second setting on the same file; the OR picked just before must not join a second
        ' condition to the "Jiro" search, which should find ID 3 alone.
        ShowSetting(f, 0, mdb, "")
        UiHost.Run(Sub()
                       Search(f, "NAME", "Jiro")
                       Assert.Equal("3", Shown(f))
                   End Sub)
        Assert.Empty(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub AValueTypedInTheNewRowIsAddedToTheTable()
        Dim f = UiHost.MainWindow()
        Dim mdb = MemberFile(f)
        ' The row that the grid adds for a value typed in its new row, then the value committed to its
        ' cell; Mono's own grid fails between the two (see the README).
        UiHost.Run(Sub()
                       Dim t = CType(f.DataGridView1.DataSource, DataTable)
                       ' The added row is the fifth, index 4; the test expects the grid and the
                       ' file both to give it ID 5 with the typed address.
                       t.Rows.Add(t.NewRow())
                       f.DataGridView1.Rows(4).Cells("EMAIL").Value = "saburo@example.test"
                   End Sub)
        UiHost.Run(Sub() Assert.Equal("1,2,3,4,5", String.Join(",", CType(f.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("ID").ToString()))))
        Assert.Equal("saburo@example.test", TestData.Query(mdb, "SELECT email FROM Members WHERE ID=5").Rows(0)(0))
        Assert.Empty(UiHost.Messages)
    End Sub

    <Fact>
    Public Sub EmptySearchKeyIsRefused()
        Dim f = UiHost.MainWindow()
        MemberFile(f)
        UiHost.Run(Sub() Search(f, "NAME", ""))
        Assert.True(UiHost.Said("検索キー(文字列等)を入力してください。"))
    End Sub

    <Fact>
    Public Sub SettingOnAMariaDbDsnShowsItsMembers()
        Dim f = UiHost.MainWindow()
        Using cn As New OdbcConnection("DSN=BitMailMySQL;UID=bitmail;PWD=bitmail"), cmd = cn.CreateCommand()
            cn.Open()
            ' Row 1 starts with send TRUE, so the label reads 1 / 2; after the mobile tick only ID
            ' 2, the mobile-carrier address, is expected to keep send set.
            For Each q In {"DROP TABLE IF EXISTS Members", "CREATE TABLE Members (ID INTEGER PRIMARY KEY, send BOOLEAN, email VARCHAR(255), uname VARCHAR(255), reply BOOLEAN)",
                           "INSERT INTO Members VALUES (1, TRUE, 'taro@example.test', 'Taro', FALSE), (2, FALSE, 'hanako@docomo.ne.jp', 'Hanako', FALSE)"}
                cmd.CommandText = q
                cmd.ExecuteNonQuery()
            Next
            ShowSetting(f, 40, "", "BitMailMySQL")
            UiHost.Run(Sub()
                           Assert.Equal("送信対象数/レコード総数 ---> 1 / 2", f.InformationLabel.Text)
                           f.mnuMobileCheck.PerformClick()
                       End Sub)
            cmd.CommandText = "SELECT group_concat(ID) FROM Members WHERE send"
            Assert.Equal("2", cmd.ExecuteScalar().ToString())
        End Using
        Assert.Empty(UiHost.Messages)
    End Sub
End Class
