''' <summary>
''' Password gate that unlocks the FConnectRule settings form. On load it clears the entry box and
''' collects FConnectRule's ComboBox0 to ComboBox19 into iStrs. OK compares the typed text with
''' FConnectRule.EditLockPass. On a match it enables the form's editing controls, but keeps
''' dependent fields disabled when the checkbox or text they rely on is unset; it also clears the
''' lock password and hides EditModeButton. On a mismatch it shows an error, and both OK and Cancel
''' close the dialog, so each opening gives one attempt.
''' </summary>
Public Class DialogPwd
    ''' <summary>
    ''' Filled by DialogPwd_Load with FConnectRule.ComboBox0 to ComboBox19; OK_Click enables
    ''' FConnectRule's own iStrs array, not this one.
    ''' </summary>
    Dim iStrs() As ComboBox
    ''' <summary>
    ''' Unlocks the form only when the entry equals the text currently held in EditLockPass, then
    ''' closes the dialog whether or not it matched.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles OK.Click

        Dim i As Integer
        If Me.PasswordTextBox.Text = FConnectRule.EditLockPass.Text Then
            FConnectRule.NicName.Enabled = True         'ニックネーム
            FConnectRule.Sender.Enabled = True          '送信者名
            FConnectRule.address.Enabled = True         'メールアドレス
            FConnectRule.Frame6.Enabled = True          'エラーメール応答
            FConnectRule.SMTPServerName.Enabled = True  'SMTP
            FConnectRule.SmtpAccount.Enabled = True     'アカウント
            FConnectRule.SmtpPassword.Enabled = True    'パスワード
            FConnectRule.SMTPPort.Enabled = True        'ポート番号
            FConnectRule.SSLConn.Enabled = True         '接続
            FConnectRule.SSLSend.Enabled = True         '送信
            FConnectRule.POP3ServerName.Enabled = True  'POP3
            FConnectRule.Pop3Account.Enabled = True     'アカウント
            FConnectRule.Pop3Password.Enabled = True    'パスワード
            FConnectRule.POP3Port.Enabled = True        'ポート番号
            FConnectRule.DatabaseType.Enabled = True    'データベース種別
            FConnectRule.defTable.Enabled = True        '初期テーブル名
            FConnectRule.defServerName.Enabled = True   '既定のサーバーデータベース
            FConnectRule.defDatabaseName.Enabled = True '既定のデータベース名
            FConnectRule.OpenFileDialog_OpenButton.Enabled = True  '参照ボタン
            FConnectRule.dbUserID.Enabled = True        'ユーザーID
            FConnectRule.dbPasswd.Enabled = True        'パスワード
            FConnectRule.CTable.Enabled = True          '送信対象テーブル名
            FConnectRule.CIDNo.Enabled = True           'IDフィールド 
            FConnectRule.CSendCheck.Enabled = True      '送信チェックフィールド
            FConnectRule.CName.Enabled = True           '宛名フィールド
            FConnectRule.CEmail.Enabled = True          'Emailフィールド
            FConnectRule.CCompany.Enabled = True        '会社フィールド
            FConnectRule.CDepartment.Enabled = True     '部署フィールド
            FConnectRule.CTitle.Enabled = True          '肩書フィールド
            FConnectRule.CTestSend.Enabled = True       'テスト送信フィールド
            FConnectRule.CExclude.Enabled = True        '除外フィールド  
            FConnectRule.CReplyCheck.Enabled = True     'エラーメール受信フィールド
            FConnectRule.Frame5.Enabled = True          '個人振り分け属性
            FConnectRule.PersonalAttach.Enabled = True  '添付趣旨
            FConnectRule.CAttach1.Enabled = True        '特定のフィールドから１
            FConnectRule.CAttach2.Enabled = True        '特定のフィールドから２
            FConnectRule.CAttach3.Enabled = True        '特定のフィールドから３

            ' Enables entry i of FConnectRule's iStrs and i_nulls for every index from 0 through
            ' InsertMax inclusive, so both arrays need at least InsertMax + 1 elements or the loop
            ' throws IndexOutOfRangeException.
            For i = 0 To InsertMax
                FConnectRule.iStrs(i).Enabled = True
                FConnectRule.i_nulls(i).Enabled = True
            Next

            FConnectRule.Frame1.Enabled = True          'メールの編集
            FConnectRule.chkTitle.Enabled = True
            FConnectRule.memberFlag.Enabled = True      '会員フラグ
            ' MemberFormat and MemberStr follow the member flag checkbox instead of being unlocked
            ' outright, so an unchecked flag keeps them disabled.
            If FConnectRule.memberFlag.Checked = True Then  '会員フラグ
                FConnectRule.MemberFormat.Enabled = True    '会員属性
                FConnectRule.MemberStr.Enabled = True       '会員文字
            Else
                FConnectRule.MemberFormat.Enabled = False   '会員属性
                FConnectRule.MemberStr.Enabled = False      '会員文字
            End If

            FConnectRule.Frame2.Enabled = True          'Upload用テーブル
            FConnectRule.SaveText.Enabled = True        'Upload用テキスト
            FConnectRule.Frame4.Enabled = True          'メール送信設定
            FConnectRule.cboMailChar.Enabled = True     'メール文字コード
            FConnectRule.MailCharCode.Enabled = True    '文字
            ' SendLimitValue and ReconnectInterval are enabled only while sendCheckClear is
            ' checked; the CheckInterval test below reads CheckState instead, which differs from
            ' Checked only when the box is Indeterminate.
            If FConnectRule.sendCheckClear.Checked = True Then
                FConnectRule.SendLimitValue.Enabled = True
                FConnectRule.ReconnectInterval.Enabled = True
            Else
                FConnectRule.SendLimitValue.Enabled = False
                FConnectRule.ReconnectInterval.Enabled = False
            End If
            FConnectRule.TrackBar1.Enabled = True
            FConnectRule.NewLinePosition.Enabled = True
            FConnectRule.CheckStatusQuo.Enabled = True  '送信ログからチェック
            FConnectRule.CheckMobile.Enabled = True     '携帯Emailアドレスに置き換える
            If FConnectRule.sendCheckClear.CheckState = CheckState.Checked Then
                FConnectRule.CheckInterval.Enabled = True
            Else
                FConnectRule.CheckInterval.Enabled = False
            End If
            FConnectRule.CheckRFC.Enabled = True
            FConnectRule.Panel1.Enabled = True          '件名本文
            FConnectRule.SubjectText.Enabled = True     '件名
            FConnectRule.BodyText.Enabled = True        '本文
            FConnectRule.wOption1.Enabled = True
            FConnectRule.wOption2.Enabled = True
            FConnectRule.wOption3.Enabled = True
            FConnectRule.wFlag.Enabled = True


            ' Each filter row wColN, wKeyN, wJoinN is unlocked only when its column box already
            ' holds text; e.g. with wCol2.Text empty, wCol2, wKey2 and wJoin2 all stay disabled
            ' after a correct password.
            If String.IsNullOrEmpty(FConnectRule.wCol1.Text) Then
                FConnectRule.wCol1.Enabled = False
                FConnectRule.wKey1.Enabled = False
                FConnectRule.wJoin1.Enabled = False
            Else
                FConnectRule.wCol1.Enabled = True
                FConnectRule.wKey1.Enabled = True
                FConnectRule.wJoin1.Enabled = True
            End If

            If String.IsNullOrEmpty(FConnectRule.wCol2.Text) Then
                FConnectRule.wCol2.Enabled = False
                FConnectRule.wKey2.Enabled = False
                FConnectRule.wJoin2.Enabled = False
            Else
                FConnectRule.wCol2.Enabled = True
                FConnectRule.wKey2.Enabled = True
                FConnectRule.wJoin2.Enabled = True
            End If

            If String.IsNullOrEmpty(FConnectRule.wCol3.Text) Then
                FConnectRule.wCol3.Enabled = False
                FConnectRule.wKey3.Enabled = False
                FConnectRule.wJoin3.Enabled = False
            Else
                FConnectRule.wCol3.Enabled = True
                FConnectRule.wKey3.Enabled = True
                FConnectRule.wJoin3.Enabled = True
            End If

            If String.IsNullOrEmpty(FConnectRule.wCol4.Text) Then

                FConnectRule.wCol4.Enabled = False
                FConnectRule.wKey4.Enabled = False
                FConnectRule.wJoin4.Enabled = False
            Else
                FConnectRule.wCol4.Enabled = True
                FConnectRule.wKey4.Enabled = True
                FConnectRule.wJoin4.Enabled = True
            End If

            ' The fifth row has no join control, so only wCol5 and wKey5 are toggled.
            If String.IsNullOrEmpty(FConnectRule.wCol5.Text) Then
                FConnectRule.wCol5.Enabled = False
                FConnectRule.wKey5.Enabled = False
            Else
                FConnectRule.wCol5.Enabled = True
                FConnectRule.wKey5.Enabled = True
            End If

            ' wString is likewise enabled only when it already contains text.
            If String.IsNullOrEmpty(FConnectRule.wString.Text) Then
                FConnectRule.wString.Enabled = False
            Else
                FConnectRule.wString.Enabled = True
            End If
            FConnectRule.SmtpOmit.Enabled = True
            FConnectRule.SenderChange.Enabled = True
            ' SenderName and SenderEmail follow the SenderChange checkbox.
            If FConnectRule.SenderChange.Checked = True Then
                FConnectRule.SenderName.Enabled = True
                FConnectRule.SenderEmail.Enabled = True
            Else
                FConnectRule.SenderName.Enabled = False
                FConnectRule.SenderEmail.Enabled = False
            End If
            FConnectRule.EditLockPass.Enabled = True    'パスワード
            ' After this, the next OK_Click compares against whatever is later typed into
            ' EditLockPass, not the password just matched.
            FConnectRule.EditLockPass.Text = ""
            FConnectRule.PanelOAuth.Enabled = True  'OAuth2.0認証設定

            'OAuth接続の時、不要な項目を無効にする
            If blnOAuthConnect = True Then
                ' When blnOAuthConnect is True this undoes the earlier enabling of SmtpPassword,
                ' SSLConn and SSLSend, so this block must stay after those lines to take effect.
                FConnectRule.SmtpPassword.Enabled = False
                FConnectRule.SSLConn.Enabled = False
                FConnectRule.SSLSend.Enabled = False
            Else
                FConnectRule.SmtpPassword.Enabled = True
                FConnectRule.SSLConn.Enabled = True
                FConnectRule.SSLSend.Enabled = True
            End If

            ' Runs only on a match, so a failed attempt leaves EditModeButton visible.
            FConnectRule.EditModeButton.Visible = False 'パスワードを変更する


        Else
            ' On a mismatch nothing on FConnectRule changes; the message box uses _AssemblyName as
            ' its caption.
            MessageBox.Show("パスワードが正しくありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Reached on both paths, so a wrong password closes the dialog instead of letting the user
        ' retry.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Clears the typed password before closing and leaves FConnectRule untouched.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Cancel.Click
        PasswordTextBox.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the entry box on load; Cancel also clears it, while OK leaves it as typed.
    ''' </summary>
    Private Sub DialogPwd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PasswordTextBox.Text = ""

        ' Upper bound 19 gives 20 slots, indices 0 to 19, one for each ComboBox assigned below.
        ReDim iStrs(19)
        iStrs(0) = FConnectRule.ComboBox0
        iStrs(1) = FConnectRule.ComboBox1
        iStrs(2) = FConnectRule.ComboBox2
        iStrs(3) = FConnectRule.ComboBox3
        iStrs(4) = FConnectRule.ComboBox4
        iStrs(5) = FConnectRule.ComboBox5
        iStrs(6) = FConnectRule.ComboBox6
        iStrs(7) = FConnectRule.ComboBox7
        iStrs(8) = FConnectRule.ComboBox8
        iStrs(9) = FConnectRule.ComboBox9
        iStrs(10) = FConnectRule.ComboBox10
        iStrs(11) = FConnectRule.ComboBox11
        iStrs(12) = FConnectRule.ComboBox12
        iStrs(13) = FConnectRule.ComboBox13
        iStrs(14) = FConnectRule.ComboBox14
        iStrs(15) = FConnectRule.ComboBox15
        iStrs(16) = FConnectRule.ComboBox16
        iStrs(17) = FConnectRule.ComboBox17
        iStrs(18) = FConnectRule.ComboBox18
        iStrs(19) = FConnectRule.ComboBox19

    End Sub
End Class
