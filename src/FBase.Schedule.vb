Imports System.Data.OleDb

Partial Class FBase

    ' 予約送信の実行中を示すフラグ(送信中の DoEvents で Tick が重ならないように)
    Private RsvSendFlag As Boolean

    '予約メール作成
    Private Sub mnuRsvMakeMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRsvMakeMail.Click, ToolStripButton2.Click
        ' The timer is stopped for the mail-list dialog and is not restarted afterwards.
        TimerOff()
        FMailList.ShowDialog()
    End Sub

    '送信予約
    Private Sub mnuReserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReserve.Click, ToolStripButton3.Click
        TimerOff()
        FReserve.ShowDialog()
        ' The reservations are reloaded after the dialog so that later ticks see its changes.
        getReserveDataSet()
    End Sub

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| 予約送信（送信時刻になった予約を送信し、結果を TimeTable に書き込む）
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' 送信中、または試用期限切れで送信メニューが使えないときは何もしない
        If RsvSendFlag Or mnuSend.Enabled = False Then Exit Sub

        Try
            ' Rows are scanned in order on each tick. A row is due when its state is "予約" and its
            ' time is not later than Now.
            For i As Short = 0 To dtSetRsv.Tables("rsvTimeTable").Rows.Count - 1
                Dim row As DataRow = dtSetRsv.Tables("rsvTimeTable").Rows(i)
                If row("rsvState").ToString() = "予約" And row("rsvTime") <= Now Then

                    ' The first due row sets the flag and stops the timer. The Finally block
                    ' undoes both after all due rows are handled.
                    If RsvSendFlag = False Then
                        RsvSendFlag = True
                        TimerOff()
                    End If

                    Dim rsvTime As DateTime = row("rsvTime")
                    Dim rsvSetupName As String = row("rsvSetupName").ToString()
                    Dim rsvMailName As String = row("rsvMailName").ToString()
                    Dim rsvRepeatPoint As String = row("rsvRepeatPoint").ToString()
                    ' Val returns 0 for text that is not numeric, which disables repetition for
                    ' that row.
                    Dim rsvInterval As Integer = Val(row("tmpInterval").ToString())
                    Dim n As Short = i

                    ' The state string returned here is written back to the row. Only the state
                    ' "予約" lets the row be rescheduled.
                    Dim rtn As String = RsvSendBeginning(n)

                    ' リピートは次の送信日時(現在より後)へ進める
                    Dim nextTime As DateTime = rsvTime
                    ' The time is advanced until it is strictly after Now, which skips missed
                    ' repeats. For example, 10:00 with 30 分 at 11:10 gives 11:30. An unknown unit
                    ' counts months. A one-off row keeps its old time.
                    If rtn = "予約" And rsvInterval > 0 Then
                        Do
                            Select Case rsvRepeatPoint
                                Case "分"
                                    nextTime = nextTime.AddMinutes(rsvInterval)
                                Case "時間"
                                    nextTime = nextTime.AddHours(rsvInterval)
                                Case "日"
                                    nextTime = nextTime.AddDays(rsvInterval)
                                Case "週"
                                    nextTime = nextTime.AddDays(rsvInterval * 7)
                                Case Else
                                    nextTime = nextTime.AddMonths(rsvInterval)
                            End Select
                        Loop While nextTime <= Now
                    End If

                    Dim rsvAccess As New OleDbConnection(setRsvConnectionString())
                    ' The row is found by its old time, setup name and mail name, together with
                    ' unused=False.
                    Dim rsvAC As New OleDbCommand("UPDATE TimeTable SET rsvState=?, rsvTime=? WHERE rsvTime=? AND rsvSetupName=? AND rsvMailName=? AND unused=False;", rsvAccess)
                    rsvAC.Parameters.AddWithValue("?", rtn)
                    rsvAC.Parameters.AddWithValue("?", nextTime)
                    rsvAC.Parameters.AddWithValue("?", rsvTime)
                    rsvAC.Parameters.AddWithValue("?", rsvSetupName)
                    rsvAC.Parameters.AddWithValue("?", rsvMailName)
                    Try
                        rsvAccess.Open()
                        rsvAC.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed update is reported, and the loop goes on to the next due row.
                        MessageBox.Show("送信予約の更新の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        rsvAccess.Close()
                    End Try
                End If
            Next

        Finally
            If RsvSendFlag Then
                ' The reservation table is reread so that the next tick works from the states and
                ' times just written to TimeTable.
                getReserveDataSet()
                ' RsvSendBeginning が読み込んだ予約の送信設定を、メイン画面で選択中の送信設定と一覧に戻す
                If SelectRule.SelectedIndex >= 0 Then SelectRule_SelectedIndexChanged(SelectRule, EventArgs.Empty)
                RsvSendFlag = False
                ' The timer is restarted only here, and only when something was sent.
                TimerOn()
            End If
        End Try

    End Sub

End Class
