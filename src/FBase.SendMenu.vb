Partial Class FBase

    'メール作成 & 送信
    ' FMakeMsg is shown modeless, so that 送信中止 on this window can be clicked while it sends.
    ' Its FormClosed turns the timer back on.
    Private Sub mnuMakeMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMakeMail.Click, ToolStripButton1.Click
        If String.IsNullOrEmpty(strSettingName) Then
            MessageBox.Show("送信設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        TimerOff()
        FMakeMsg.Show()
    End Sub

    '送信中止（送信中の sendMail が次の送信先の前に見て止まる）
    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click, ToolStripButton4.Click
        SendCancelFlag = -1
    End Sub

End Class
