Partial Class FBase

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| 送信設定（選択中の送信設定を編集、未選択なら新規作成）
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub mnuSendSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSetting.Click, ToolStripButton5.Click
        ' Kept so the same setting is reselected after the dialog closes; an OK result replaces it
        ' with the name that was saved.
        Dim strName As String = SelectRule.Text

        TimerOff()
        targetNicName = strName
        OpenModeFlag = 0
        If FConnectRule.ShowDialog() = DialogResult.OK Then
            '保存した送信設定を選択する
            strName = FConnectRule.NicName.Text.Trim
        End If

        '送信設定リストと送信先一覧の再表示
        Call getSelectRuleItem()
        ' Clearing first makes SelectRule_SelectedIndexChanged run again and reload the grid, even
        ' when the same index is reselected.
        SelectRule.SelectedIndex = -1
        ' IndexOf gives -1 for a name not in the list, which leaves nothing selected.
        SelectRule.SelectedIndex = SelectRule.Items.IndexOf(strName)
    End Sub

End Class
