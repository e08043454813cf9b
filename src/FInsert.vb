''' <summary>
''' Lists each insertion mark with its field name and writes the chosen mark into the subject or
''' body of the form that opened the picker. InsertSwitch chooses the target: 0 for FMakeMsg, 2 for
''' FConnectRule, and any other value inserts nothing. FieldName and InsertWord are overridable, so
''' a derived picker can change both where the names come from and where the mark goes.
''' </summary>
Friend Class FInsert
    Inherits System.Windows.Forms.Form

    '挿入文字の一覧を作成する
    Private Sub FInsert_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim marks As String = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳"
        InsertList.Items.Clear()
        ' marks holds 20 characters, so InsertMax may be at most 19.
        For i As Short = 0 To InsertMax
            ' 先頭2文字が挿入文字、その後ろに挿入フィールド名
            InsertList.Items.Add("\" & marks.Substring(i, 1) & "  " & FieldName(i))
        Next
    End Sub

    ' 送信設定画面からは編集中の挿入フィールド、それ以外は読込済みの送信設定の挿入フィールド
    Protected Overridable Function FieldName(ByVal i As Short) As String
        If InsertSwitch = 2 Then Return FConnectRule.iStrs(i).Text
        Return refiStr(i)
    End Function

    Private Sub InsertButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertButton.Click, InsertList.DoubleClick
        If InsertList.SelectedIndex = -1 Then Exit Sub
        ' The first two characters are the backslash and the mark, so from "\①  Name" only "\①" is
        ' inserted.
        InsertWord(InsertList.Text.Substring(0, 2))
    End Sub

    '選択された挿入文字を、開いた画面の件名又は本文のフォーカス位置に挿入する
    Protected Overridable Sub InsertWord(ByVal InsertMOJI As String)
        If InsertSwitch = 0 Then
            '新規メッセージ
            If FMakeMsg.ActiveControl Is FMakeMsg.MailSubject Then
                FMakeMsg.MailSubject.SelectedText = InsertMOJI
            Else
                FMakeMsg.MailBody.SelectedText = InsertMOJI
            End If
        ElseIf InsertSwitch = 2 Then
            'ルール新規・編集
            If FConnectRule.ActiveControl Is FConnectRule.SubjectText Then
                FConnectRule.SubjectText.SelectedText = InsertMOJI
            Else
                FConnectRule.BodyText.SelectedText = InsertMOJI
            End If
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
