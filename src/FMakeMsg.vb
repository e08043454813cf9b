Partial Friend Class FMakeMsg
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the typed subject and body to the members of the setting chosen in FBase, as
    ''' AutoSendBeginning does for the fixed text. With TestSendCheck on, only the test members get
    ''' it (intSendMode 1).
    ''' </summary>
    Private Sub SendMessage()
        If sendCheck() = -1 Then Exit Sub
        If getAccountTableName(strSettingName) = -1 Then Exit Sub
        If TestSendCheck.Checked Then
            intSendMode = 1 'テスト送信
        Else
            intSendMode = 0
        End If
        ''添付ファイル
        intAttachFileFlag = AttachFile.Items.Count
        For i As Short = 0 To 2
            If i < AttachFile.Items.Count Then
                strAttachFile(i) = AttachFile.Items(i).ToString
            Else
                strAttachFile(i) = ""
            End If
        Next
        ''重要度は標準、開封通知なし
        ImportanceHeader = ""
        strPriorityValue = "Normal"
        DNT = False
        ecnt = 0
        strMailSubject = CheckEmoji(MailSubject.Text)
        strMailSubjectORG = strMailSubject
        ' A TextBox under Mono ends typed lines with LF only. The mail is built on CRLF lines.
        strMailBody = CheckEmoji(MailBody.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        strMailBodyOrg = strMailBody

        Dim rv As Int16

        If String.IsNullOrEmpty(strWFlag) Then
            strWFlag = 0
        End If
        If strWFlag = 1 Then
            MasterWhere = MakeMasterWhere()
        ElseIf strWFlag = 2 Then
            MasterWhere = strWString
        End If

        Dim WinSize As Size
        WinSize = FBase.ClientSize

        FBase.InformationLabel.Location = New System.Drawing.Point(380, 60)
        FBase.InformationLabel.Size = New System.Drawing.Size(WinSize.Width - 350, 20)
        FBase.ProgressBar1.Visible = True
        RegularFlag = 0
        ' sendMail calls DoEvents, so the form is locked until it returns.
        Me.Enabled = False
        rv = sendMail()
        Me.Enabled = True
        Select Case rv
            Case 0
                ' With no successful and no failed sends, InsertERR tells an empty recipient
                ' selection apart from an insert field that has no value.
                If rtnOK = 0 And rtnERR = 0 Then
                    If InsertERR = 0 Then
                        MessageBox.Show("送信先が1件も選択されていません。" & vbCrLf & "送信先一覧のSENDCHECKが選択されているか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("挿入文字で設定しているフィールドに値がありません。" & vbCrLf & "挿入文字の設定を変更するか挿入文字の値を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If rtnERR > 0 Then
                        FBase.InformationLabel.ForeColor = Color.Red
                    Else
                        FBase.InformationLabel.ForeColor = Color.Black
                    End If
                    ' Times are shown as 24-hour HH:mm:ss.
                    FBase.InformationLabel.Text = "送信開始時間: " & String.Format("{0:HH:mm:ss}", startTime) & "  送信終了時刻: " & String.Format("{0:HH:mm:ss}", endTime) & "  / 正常送信数: " & rtnOK & "  異常送信数: " & rtnERR
                End If

            ' 1xx codes are POP3 failures, 2xx are SMTP connection and authentication failures,
            ' and 3xx are errors in the send process. Any code not listed here shows nothing.
            Case 100
                MessageBox.Show("POP3サーバーへの接続に失敗しました。" & vbCrLf & "送信設定のPOP3サーバー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 101
                MessageBox.Show("POP3のユーザー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 102
                MessageBox.Show("POP3のユーザー名又はパスワードを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 200
                MessageBox.Show("SMTPサーバー名ならびにポート番号を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 201
                MessageBox.Show("SMTPサーバーに接続できません。" & vbCrLf & "送信設定のSMTPサーバー名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case 202
                MessageBox.Show("EHLOコマンドが拒否されました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 203
                MessageBox.Show("HELOコマンドが拒否されました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 204
                MessageBox.Show("SSL接続の送信処理でSMTPサーバーに接続できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 211
                MessageBox.Show("SMTP認証(PLAN)に失敗しました。" & vbCrLf & "SMTPサーバーがPLANの認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 221
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPサーバーがLOGINの認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 222
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPのアカウントを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 223
                MessageBox.Show("SMTP認証(LOGIN)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 231
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPサーバーがCRAM-MD5の認証をサポートいるか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 232
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 251
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 252
                MessageBox.Show("SMTP認証(CRAM-MD5)に失敗しました。" & vbCrLf & "SMTPのアカウント又はパスワードを確認してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case 300
                Select Case dbFileTypeFlag
                    Case 10, 11
                        MessageBox.Show("メール送信のプロセスでエラーが発生しました。" & vbCrLf & vbCrLf & "データファイルがExcelの場合、送信先選択として指定したフィールド、又は、テスト送信先で指定したフィールドのデータを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case Else
                        MessageBox.Show("メール送信のプロセスで原因不明のエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            Case 303
                MessageBox.Show("HTML形式のメールには、本文に<body>などのタグが必要です。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

    ''プレビュー
    Private Sub PreviewMessage()
        If getAccountTableName(strSettingName) = -1 Then Exit Sub
        If TestSendCheck.Checked Then
            intSendMode = 1
        Else
            intSendMode = 0
        End If
        strMailSubjectORG = MailSubject.Text
        strMailMessageORG = MailBody.Text
        ' SendBeginningPre sets strMailSubject only when its checks pass or the user goes on.
        strMailSubject = Nothing
        SendBeginningPre(strMailSubjectORG, strMailMessageORG)
        If strMailSubject Is Nothing Then Exit Sub
        FMailPreView.PvAttachFile.Items.Clear()
        For m As Short = 0 To AttachFile.Items.Count - 1
            FMailPreView.PvAttachFile.Items.Add(AttachFile.Items(m).ToString)
        Next
        FMailPreView.ShowDialog()
    End Sub

    Private Sub FMakeMsg_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim cSize As Size = Me.ClientSize
        Dim ClientW As Integer = cSize.Width
        Dim ClientH As Integer = cSize.Height
        MailSubject.Width = ClientW - 120
        If AttachFile.Items.Count = 0 Then
            MailBody.Size = New Size(ClientW, ClientH - 124)
            AttachFile.Visible = False
        Else
            MailBody.Size = New Size(ClientW, ClientH - 124 - 42)
            AttachFile.Location = New Point(0, ClientH - 40)
            AttachFile.Width = ClientW
            AttachFile.Visible = True
        End If
    End Sub

    Private Sub FMakeMsg_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TimerOn() ''送信側の自動更新タイマーをONに戻す
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click ''メール送信
        SendMessage()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click ''プレビュー
        PreviewMessage()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, mnuInsert.Click ''挿入文字
        InsertSwitch = 0
        FInsert.Show(Me)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click, mnuRegist.Click ''ファイル添付
        'ダイアログを表示する
        Dim dlg As New OpenFileDialog
        Try
            With dlg
                .Title = "添付ファイル選択"
                .Filter = "すべてのファイル|*.*"
                .RestoreDirectory = True
            End With
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' strAttachFile holds three files.
                If AttachFile.Items.Count < 3 Then
                    AttachFile.Items.Add(dlg.FileName)
                Else
                    MessageBox.Show("添付できるファイルは3つまでに制限されています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
        Finally
            dlg.Dispose()
        End Try
        FMakeMsg_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
        If (AttachFile.SelectedIndex = -1) Then Return
        AttachFile.Items.RemoveAt(AttachFile.SelectedIndex)
        FMakeMsg_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub mnuEmoji_Click(sender As System.Object, e As System.EventArgs) Handles mnuEmoji.Click
        EmojiFlag = 0
        DialogEmoji.Show(Me)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
