Imports System.Data.OleDb

''' <summary>
''' Lists send reservations from the rsvTimeTable table of dtSetRsv and adds, changes or deletes
''' rows of TimeTable through positional OleDb parameters, reloading the list after each command.
''' </summary>
Friend Class FReserve
    Inherits System.Windows.Forms.Form

    ' getMailBodyType overwrites these globals of the main window's setting; they are put back on close.
    Private saveMailType As Short
    Private saveCharCode As String

    '初期化を行う
    Private Sub FReserve_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Saved before the setup list is filled, since selecting a setup runs getMailBodyType.
        saveMailType = MailType
        saveCharCode = CharCode

        getAccountInfo(SetupName)   '送信設定名リスト
        getSendMailData(MailName)   '予約メールリスト
        Importance.SelectedIndex = 0
        RepeatPoint.SelectedIndex = 0
        RsvTime.Value = Now

        ' getReserveDataSet comes first because ShowReserveList reads dtSetRsv.
        getReserveDataSet()
        ShowReserveList()
    End Sub

    'メインに制御を返す
    Private Sub FReserve_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MailType = saveMailType
        CharCode = saveCharCode
        ' Turns the auto-update timer back on after the saved globals are restored.
        TimerOn()
    End Sub

    '終了処理を行う
    Private Sub CloseButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    '予約一覧の表示
    Private Sub ShowReserveList()
        ReserveList.Items.Clear()
        ' Items are added in table row order, and the update, delete and selection handlers rely
        ' on that: a ListView index is used directly as a row index.
        For Each row As DataRow In dtSetRsv.Tables("rsvTimeTable").Rows
            ' Shown to the minute. AddReserveParameters stores seconds as zero.
            Dim item As New ListViewItem(String.Format("{0:yyyy/MM/dd HH:mm}", row("rsvTime")))
            item.SubItems.Add(row("rsvSetupName").ToString())
            ' rsvMailClass 0 is a stored mail shown by name. Any other value shows the fixed-text
            ' label.
            If Val(row("rsvMailClass").ToString()) = 0 Then
                item.SubItems.Add(row("rsvMailName").ToString())
            Else
                item.SubItems.Add("固定文面")
            End If
            item.SubItems.Add(row("rsvState").ToString())
            item.SubItems.Add(row("rsvMode").ToString())
            item.SubItems.Add(row("tmpInterval").ToString())
            item.SubItems.Add(row("rsvRepeatPoint").ToString())
            item.SubItems.Add(row("rsvImportance").ToString())
            ' rsvDNT 0 leaves the column blank. Any other value shows the request label.
            If row("rsvDNT") = 0 Then
                item.SubItems.Add("")
            Else
                item.SubItems.Add("要求")
            End If
            ReserveList.Items.Add(item)
        Next
    End Sub

    '選択された予約を入力欄に表示する
    Private Sub ReserveList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ReserveList.SelectedIndexChanged
        If ReserveList.SelectedIndices.Count = 0 Then Exit Sub
        Dim row As DataRow = dtSetRsv.Tables("rsvTimeTable").Rows(ReserveList.SelectedIndices(0))

        ' IndexOf gives -1 for a name no longer in the list, which leaves that box unselected.
        SetupName.SelectedIndex = SetupName.Items.IndexOf(row("rsvSetupName").ToString())
        If Val(row("rsvMailClass").ToString()) = 0 Then
            MailClassData.Checked = True
            MailName.SelectedIndex = MailName.Items.IndexOf(row("rsvMailName").ToString())
        Else
            MailClassFixed.Checked = True
        End If
        RsvTime.Value = row("rsvTime")
        ' The mode is matched against the same literal that AddReserveParameters writes for repeat
        ' mode. Anything else loads as normal.
        If row("rsvMode").ToString() = "リピート" Then
            ModeRepeat.Checked = True
            RsvInterval.Value = Val(row("tmpInterval").ToString())
            RepeatPoint.SelectedIndex = RepeatPoint.Items.IndexOf(row("rsvRepeatPoint").ToString())
        Else
            ModeNormal.Checked = True
        End If
        Importance.SelectedIndex = Importance.Items.IndexOf(row("rsvImportance").ToString())
        DNTCheck.Checked = (row("rsvDNT") <> 0)
    End Sub

    '送信設定のメール形式を表示する
    Private Sub SetupName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SetupName.SelectedIndexChanged
        If SetupName.Text <> "" Then getMailBodyType(SetupName.Text)
    End Sub

    '入力内容の確認
    Private Function CheckReserve() As Boolean
        If SetupName.Text = "" Then
            MessageBox.Show("送信設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' A fixed-text reservation needs no mail name, so only the data-mail choice checks
        ' MailName.
        If MailClassData.Checked And MailName.Text = "" Then
            MessageBox.Show("予約メールを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    '入力内容をパラメータに設定する(rsvTime～rsvMailClassの順)
    Private Sub AddReserveParameters(ByVal cmd As OleDbCommand)
        Dim t As DateTime = RsvTime.Value
        ' Seconds are dropped, so 10:15:42 is stored as 10:15:00.
        cmd.Parameters.AddWithValue("?", New DateTime(t.Year, t.Month, t.Day, t.Hour, t.Minute, 0))
        cmd.Parameters.AddWithValue("?", SetupName.Text)
        cmd.Parameters.AddWithValue("?", If(MailClassData.Checked, MailName.Text, ""))
        ' New and changed reservations are always stored with the reserved state.
        cmd.Parameters.AddWithValue("?", "予約")
        If ModeRepeat.Checked Then
            cmd.Parameters.AddWithValue("?", "リピート")
            cmd.Parameters.AddWithValue("?", CInt(RsvInterval.Value))
            cmd.Parameters.AddWithValue("?", RepeatPoint.Text)
        Else
            cmd.Parameters.AddWithValue("?", "通常")
            ' Normal mode stores interval 0 and an empty repeat point in place of the repeat
            ' values.
            cmd.Parameters.AddWithValue("?", 0)
            cmd.Parameters.AddWithValue("?", "")
        End If
        cmd.Parameters.AddWithValue("?", Importance.Text)
        cmd.Parameters.AddWithValue("?", DNTCheck.Checked)
        ' 0 marks a data mail and 1 marks fixed text, matching the test in ShowReserveList.
        cmd.Parameters.AddWithValue("?", CShort(If(MailClassData.Checked, 0, 1)))
    End Sub

    '予約を実行し、一覧を読み直す
    Private Sub ExecuteReserve(ByVal cmd As OleDbCommand)
        ' The connection is closed in Finally, and the list is reloaded whether or not the command
        ' succeeded.
        Dim rsvAccess As New OleDbConnection(setRsvConnectionString())
        Try
            rsvAccess.Open()
            cmd.Connection = rsvAccess
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("送信予約の更新の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsvAccess.Close()
        End Try

        getReserveDataSet()
        ShowReserveList()
    End Sub

    '新しい予約を登録する
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If CheckReserve() = False Then Exit Sub

        ' unused is written as False, and the UPDATE and DELETE match only rows where it is False.
        Dim rsvAC As New OleDbCommand("INSERT INTO TimeTable (rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, rsvInterval, rsvRepeatPoint, rsvImportance, rsvDNT, rsvMailClass, unused) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, False);")
        AddReserveParameters(rsvAC)
        ExecuteReserve(rsvAC)
    End Sub

    '選択された予約を変更する
    Private Sub UpdateButton_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click
        If ReserveList.SelectedIndices.Count = 0 Then
            MessageBox.Show("変更する予約を一覧から選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If CheckReserve() = False Then Exit Sub
        Dim row As DataRow = dtSetRsv.Tables("rsvTimeTable").Rows(ReserveList.SelectedIndices(0))

        ' A reservation is found by its stored time, setup name and mail name. Every unused row
        ' with all three equal is changed.
        Dim rsvAC As New OleDbCommand("UPDATE TimeTable SET rsvTime=?, rsvSetupName=?, rsvMailName=?, rsvState=?, rsvMode=?, rsvInterval=?, rsvRepeatPoint=?, rsvImportance=?, rsvDNT=?, rsvMailClass=? WHERE rsvTime=? AND rsvSetupName=? AND rsvMailName=? AND unused=False;")
        AddReserveParameters(rsvAC)
        ' These three values come from the selected row as loaded, not from the edited fields, so
        ' a changed time or setup still finds the old row.
        rsvAC.Parameters.AddWithValue("?", row("rsvTime"))
        rsvAC.Parameters.AddWithValue("?", row("rsvSetupName").ToString())
        rsvAC.Parameters.AddWithValue("?", row("rsvMailName").ToString())
        ExecuteReserve(rsvAC)
    End Sub

    '選択された予約を削除する
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If ReserveList.SelectedIndices.Count = 0 Then
            MessageBox.Show("削除する予約を一覧から選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim row As DataRow = dtSetRsv.Tables("rsvTimeTable").Rows(ReserveList.SelectedIndices(0))

        ' Uses the same three-column match as the update, so it also removes every unused row
        ' sharing those values.
        Dim rsvAC As New OleDbCommand("DELETE FROM TimeTable WHERE rsvTime=? AND rsvSetupName=? AND rsvMailName=? AND unused=False;")
        rsvAC.Parameters.AddWithValue("?", row("rsvTime"))
        rsvAC.Parameters.AddWithValue("?", row("rsvSetupName").ToString())
        rsvAC.Parameters.AddWithValue("?", row("rsvMailName").ToString())
        ExecuteReserve(rsvAC)
    End Sub

End Class
