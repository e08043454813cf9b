Partial Friend Class FMakeMsg
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the typed subject and body to the members of the setting chosen in FBase, as
    ''' AutoSendBeginning does for the fixed text. With TestSendCheck on, only the test members get
    ''' it (intSendMode 1).
    ''' </summary>
    Private Sub SendMessage()
        ' Both checks return -1 on failure. getAccountTableName loads the chosen setting's row
        ' into the module globals that the send reads.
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
        ' Subject and body go through CheckEmoji before sending, and the Org copies start out
        ' equal to the checked text.
        strMailSubject = CheckEmoji(MailSubject.Text)
        strMailSubjectORG = strMailSubject
        strMailBody = CheckEmoji(MailBody.Text)
        strMailBodyOrg = strMailBody

        ' sendMail calls DoEvents, so the form is locked until it returns.
        Me.Enabled = False
        Dim rv As Int16 = StartSendMail()
        ' Enabled is restored before ShowSendResult, so the form is usable again while the result
        ' is shown.
        Me.Enabled = True
        ShowSendResult(rv)
    End Sub

    ''プレビュー
    Private Sub PreviewMessage()
        If getAccountTableName(strSettingName) = -1 Then Exit Sub
        If TestSendCheck.Checked Then
            intSendMode = 1
        Else
            intSendMode = 0
        End If
        ' Unlike SendMessage, the preview takes the subject and body as typed, without CheckEmoji.
        strMailSubjectORG = MailSubject.Text
        strMailMessageORG = MailBody.Text
        ' SendBeginningPre sets strMailSubject only when its checks pass or the user goes on.
        strMailSubject = Nothing
        SendBeginningPre(strMailSubjectORG, strMailMessageORG)
        If strMailSubject Is Nothing Then Exit Sub
        ' The preview's list is cleared first so that files from an earlier preview are not shown
        ' again.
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
        ' The subject leaves 120 pixels of width. The body takes the client height less 124, and
        ' 42 more while files are attached, with the file list 40 above the bottom. For a 600 by
        ' 400 client area the body is 600 by 276 with no files, or 600 by 234 with the list at y
        ' 360.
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
        ' 0 makes FInsert write into this form's subject or body, whichever has focus.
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
        ' Runs after a cancel or an error as well, so the file list's visibility and the body
        ' height match the current count.
        FMakeMsg_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
        If (AttachFile.SelectedIndex = -1) Then Return
        AttachFile.Items.RemoveAt(AttachFile.SelectedIndex)
        ' Removing the last file hides the list and gives its space back to the body.
        FMakeMsg_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub mnuEmoji_Click(sender As System.Object, e As System.EventArgs) Handles mnuEmoji.Click
        EmojiFlag = 0
        ' Shown without blocking, with this form as owner.
        DialogEmoji.Show(Me)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
