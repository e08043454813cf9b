Imports System.Data.OleDb

Partial Class FBase

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| ログメニュー（送信ログ・接続ログの閲覧、CSV出力、削除、削除ルール）・署名設定
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||

    '送信ログ閲覧
    Private Sub mnuLogView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogView.Click
        ' The arguments are the dataset, the database table, the dataset table name, and the state
        ' flag (1 for the send log).
        Call showLog(dtSetLog, "Log", "SendLog", 1)
    End Sub

    '接続ログ閲覧
    Private Sub mnuConnLogView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConnLogView.Click
        Call showLog(dtSetConnLog, "ConnLog", "ConnLog", 2)
    End Sub

    'ログを閉じて送信先一覧に戻る
    Private Sub mnuLogClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogClose.Click, mnuConnLogClose.Click
        ' The grid is detached before its data sets are cleared. The send-setting selection
        ' handler is then run as if the selection had changed, which brings the send list back.
        DataGridView1.DataSource = Nothing
        dtSetLog.Clear()
        dtSetConnLog.Clear()
        InformationLabel.Text = ""
        SelectRule_SelectedIndexChanged(SelectRule, EventArgs.Empty)
    End Sub

    '送信ログCSVエクスポート
    Private Sub mnuLogCsvExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogCsvExport.Click
        Call exportLog("Log", "SendLog")
    End Sub

    '接続ログCSVエクスポート
    Private Sub mnuConnLogCsvExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConnLogCsvExport.Click
        Call exportLog("ConnLog", "ConnLog")
    End Sub

    '送信ログ全削除
    Private Sub mnuLogDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogDel.Click
        Call SendLogDelete(sender, e)
        ' The grid is reloaded only when the send log is the one currently on screen.
        If FBaseStateFlag = 1 Then Call showLog(dtSetLog, "Log", "SendLog", 1)
    End Sub

    '接続ログ全削除
    Private Sub mnuConLogDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConLogDel.Click
        Call SendLogDelete(sender, e, "ConnLog", "接続ログ")
        ' Same as above for the connection log, which is reloaded only when FBaseStateFlag is 2.
        If FBaseStateFlag = 2 Then Call showLog(dtSetConnLog, "ConnLog", "ConnLog", 2)
    End Sub

    '削除ルール設定
    Private Sub mnuDelRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelRule.Click
        TimerOff()
        ' Unlike the other dialog handlers, this one restarts the timer when the dialog closes.
        RegLogDelete.ShowDialog()
        TimerOn()
    End Sub

    '署名設定
    Private Sub mnuSigneture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSigneture.Click
        TimerOff()
        FSignList.ShowDialog()
    End Sub

    '表示中のログの表（FBaseStateFlag 1:送信ログ 2:接続ログ）
    Private Function LogTable() As DataTable
        ' Any flag other than 2, including 0, returns the send log table.
        If FBaseStateFlag = 2 Then Return dtSetConnLog.Tables("ConnLog")
        Return dtSetLog.Tables("SendLog")
    End Function

    'ログを読み込んで DataGridView1 に表示（表示・検索項目・件数は全表示と同じ）
    Private Sub showLog(ByVal ds As DataSet, ByVal strTable As String, ByVal strMember As String, ByVal flag As Int16)
        '表示中の表を読み直す前に外す（表示中のまま読み直すと DataGridView が壊れる）
        DataGridView1.DataSource = Nothing
        ' If loading fails, the grid stays unbound and FBaseStateFlag keeps its old value, so the
        ' screen does not switch to the log.
        If getLogDataSet(ds, strTable, strMember) <> 0 Then Exit Sub
        ' The flag is set before ShowAllButton_Click so that it takes the log branch and LogTable
        ' returns this table.
        FBaseStateFlag = flag
        SendMailList.Visible = False
        DataGridView1.Visible = True
        InformationLabel.Location = New Point(9, 60)
        ' ShowAllButton_Click binds the grid, writes the count label and refills both
        ' search-column lists.
        ShowAllButton_Click(ShowAllButton, EventArgs.Empty)
    End Sub

    'logPRO.nbs の表をデータセットに読み込む　戻り値 0:正常 -1:エラー
    Private Function getLogDataSet(ByVal ds As DataSet, ByVal strTable As String, ByVal strMember As String) As Short
        Dim DB As New OleDbConnection()

        Try
            DB.ConnectionString = setLogConnectionString()
            DB.Open()
            ' strTable is the database table, while strMember names the table inside the DataSet.
            Dim da As New OleDbDataAdapter("SELECT * FROM " & strTable & ";", DB)
            ' Fill appends to an existing table, so old rows are cleared first. A reload therefore
            ' replaces the rows instead of doubling them.
            If ds.Tables.Contains(strMember) Then ds.Tables(strMember).Clear()
            da.Fill(ds, strMember)
            getLogDataSet = 0
        Catch ex As Exception
            MessageBox.Show("ログ取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            getLogDataSet = -1
        Finally
            ' The connection is closed on both the success path and the error path.
            DB.Close()
        End Try
    End Function

    'ログをCSVファイルに出力（表示中のログとは別に読み込む）
    Private Sub exportLog(ByVal strTable As String, ByVal strMember As String)
        ' A separate DataSet is used so that exporting does not touch the grid's data. Cancelling
        ' the file dialog returns before any database access.
        Dim ds As New DataSet()
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "CSVファイル(*.csv)|*.csv"
        sfd.FileName = strMember & ".csv"
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        stFileName = sfd.FileName

        ' getLogDataSet has already shown its own error message.
        If getLogDataSet(ds, strTable, strMember) <> 0 Then Exit Sub
        Try
            ExportCSV(ds, strMember, stFileName)
            MessageBox.Show("CSVファイルの出力が終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("CSVファイル出力の際にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '削除ルール（RegLogDelete で設定した日数）より古いログを削除する　0 日（未設定は -1）は削除しない
    Private Sub LogDeleteByRule()
        ' The two arrays are paired by index: 0 is the send log (Log.SendTime) and 1 is the
        ' connection log (ConnLog.RecordTime).
        Dim intDays() As Short = {ClassRegistry.getLogSave1(), ClassRegistry.getLogSave2()}
        Dim strSQL() As String = {"DELETE FROM Log WHERE SendTime < ?;", "DELETE FROM ConnLog WHERE RecordTime < ?;"}
        Dim DB As New OleDbConnection()

        Try
            DB.ConnectionString = setLogConnectionString()
            DB.Open()
            For i As Integer = 0 To 1
                ' A day count of zero or less skips that log. For example, 30 deletes rows older
                ' than exactly 30 days before the current moment, time of day included.
                If intDays(i) > 0 Then
                    Dim DBCommand As New OleDbCommand(strSQL(i), DB)
                    ' OleDb binds ? placeholders by position, so the parameter name is ignored.
                    DBCommand.Parameters.AddWithValue("?", Now.AddDays(-intDays(i)))
                    DBCommand.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            ' An error on the first delete skips the second one.
            MessageBox.Show("ログ削除の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DB.Close()
        End Try
    End Sub

End Class
