Friend Class FInsertR
    Inherits System.Windows.Forms.Form

    '挿入文字の一覧を作成する
    Private Sub FInsertR_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim marks As String = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳"
        InsertList.Items.Clear()
        For i As Short = 0 To InsertMax
            ' 先頭2文字が挿入文字、その後ろに送信設定の挿入フィールド名
            InsertList.Items.Add("\" & marks.Substring(i, 1) & "  " & refiStr(i))
        Next
    End Sub

    '選択された挿入文字を予約メールに挿入する
    Private Sub InsertButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertButton.Click, InsertList.DoubleClick
        If InsertList.SelectedIndex = -1 Then Exit Sub
        FMakeMsgR.InsertPlace(InsertList.Text.Substring(0, 2))
        Me.Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
