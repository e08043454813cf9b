' Drives the mail-related options of the FConnectRule form. A charset combo box and a charset-name
' text box are kept in step in both directions: each handler maps the other control's text through
' its own table. Three radio buttons write a privacy level of 1, 2 or 3 into a text box. A
' send-flag field choice is checked against the database, using values from other controls and the
' shared Module1 password, which must be set before the field-type lookup. Three checkboxes each
' enable or disable a group of inputs, blanking or defaulting their values.
Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Labels that are greyed out or re-enabled together with the member inputs in setmemberFlag.
    ''' </summary>
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label

    Private Sub cboMailChar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMailChar.SelectedIndexChanged
        Dim strCharSet As String
        ' Each display label maps to one charset name. Any label not in the table, including an
        ' empty one, falls back to iso-2022-jp. For example, "Unicode(UTF-8)" writes utf-8. That
        ' raises MailCharCode_TextChanged, which maps utf-8 back to the same label, so the round
        ' trip settles.
        strCharSet = cboMailChar.Text
        '文字選択
        Select Case strCharSet
            Case "日本語(JIS)"
                MailCharCode.Text = "iso-2022-jp"
            Case "Unicode(UTF-8)"
                MailCharCode.Text = "utf-8"
            Case "Unicode(UTF-7)"
                MailCharCode.Text = "utf-7"
            Case "日本語(EUC)"
                MailCharCode.Text = "euc-jp"
            Case "西ヨーロッパ言語(ISO)"
                MailCharCode.Text = "iso-8859-1"
            Case "西ヨーロッパ言語(Windows)"
                MailCharCode.Text = "windows-1252"
            Case "中央ヨーロッパ言語(ISO)"
                MailCharCode.Text = "iso-8859-2"
            Case "中央ヨーロッパ言語(Windows)"
                MailCharCode.Text = "windows-1250"
            Case "簡体字中国語(GB2312)"
                MailCharCode.Text = "gb2312"
            Case "繁体字中国語(Big5)"
                MailCharCode.Text = "big5"
            Case "簡体字中国語(HZ)"
                MailCharCode.Text = "hz-gb-2312"
            Case "韓国語"
                MailCharCode.Text = "ks_c_5601-1987"
            Case "韓国語(EUC)"
                MailCharCode.Text = "euc-kr"
            Case "タイ語(Windows)"
                MailCharCode.Text = "windows-874"
            Case "ベトナム語(Windows)"
                MailCharCode.Text = "windows-1258"
            Case "ラテン語9(ISO)"
                MailCharCode.Text = "iso-8859-15"
            Case "US-ASCII"
                MailCharCode.Text = "us-ascii"
            Case "キリル語(ISO)"
                MailCharCode.Text = "iso-8859-5"
            Case "キリル語(KOI8-R)"
                MailCharCode.Text = "koi8-u"
            Case "キリル語(Windows)"
                MailCharCode.Text = "windows-1251"
            Case "ギリシャ語(ISO)"
                MailCharCode.Text = "iso-8859-7"
            Case "ギリシャ語(Windows)"
                MailCharCode.Text = "windows-1253"
            Case "トルコ語(ISO)"
                MailCharCode.Text = "iso-8859-9"
            Case "トルコ語(Windows)"
                MailCharCode.Text = "windows-1254"
            Case "ヘブライ語(Windows)"
                MailCharCode.Text = "windows-1255"
            Case "アラビア語(Windows)"
                MailCharCode.Text = "windows-1256"
            Case "バルト語(ISO)"
                MailCharCode.Text = "iso-8859-4"
            Case "バルト語(Windows)"
                MailCharCode.Text = "windows-1257"
            Case "エストニア語(ISO)"
                MailCharCode.Text = "iso-8859-13"
            Case Else
                MailCharCode.Text = "iso-2022-jp"
        End Select

    End Sub

    Private Sub MailCharCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailCharCode.TextChanged
        Dim CharCode As String
        ' This is the reverse of the table in cboMailChar_SelectedIndexChanged and must be edited
        ' in step with it, or the two controls would overwrite each other with mismatched values.
        ' An unknown name such as "shift_jis" selects the JIS label. If that change reaches the
        ' combo's handler, the text box is rewritten to iso-2022-jp.
        CharCode = MailCharCode.Text
        '文字選択
        Select Case CharCode
            Case "iso-2022-jp"
                cboMailChar.Text = "日本語(JIS)"
            Case "utf-8"
                cboMailChar.Text = "Unicode(UTF-8)"
            Case "utf-7"
                cboMailChar.Text = "Unicode(UTF-7)"
            Case "euc-jp"
                cboMailChar.Text = "日本語(EUC)"
            Case "iso-8859-1"
                cboMailChar.Text = "西ヨーロッパ言語(ISO)"
            Case "windows-1252"
                cboMailChar.Text = "西ヨーロッパ言語(Windows)"
            Case "iso-8859-2"
                cboMailChar.Text = "中央ヨーロッパ言語(ISO)"
            Case "windows-1250"
                cboMailChar.Text = "中央ヨーロッパ言語(Windows)"
            Case "gb2312"
                cboMailChar.Text = "簡体字中国語(GB2312)"
            Case "big5"
                cboMailChar.Text = "繁体字中国語(Big5)"
            Case "hz-gb-2312"
                cboMailChar.Text = "簡体字中国語(HZ)"
            Case "ks_c_5601-1987"
                cboMailChar.Text = "韓国語"
            Case "euc-kr"
                cboMailChar.Text = "韓国語(EUC)"
            Case "windows-874"
                cboMailChar.Text = "タイ語(Windows)"
            Case "windows-1258"
                cboMailChar.Text = "ベトナム語(Windows)"
            Case "iso-8859-15"
                cboMailChar.Text = "ラテン語9(ISO)"
            Case "us-ascii"
                cboMailChar.Text = "US-ASCII"
            Case "iso-8859-5"
                cboMailChar.Text = "キリル語(ISO)"
            Case "koi8-u"
                cboMailChar.Text = "キリル語(KOI8-R)"
            Case "windows-1251"
                cboMailChar.Text = "キリル語(Windows)"
            Case "iso-8859-7"
                cboMailChar.Text = "ギリシャ語(ISO)"
            Case "windows-1253"
                cboMailChar.Text = "ギリシャ語(Windows)"
            Case "iso-8859-9"
                cboMailChar.Text = "トルコ語(ISO)"
            Case "windows-1254"
                cboMailChar.Text = "トルコ語(Windows)"
            Case "windows-1255"
                cboMailChar.Text = "ヘブライ語(Windows)"
            Case "windows-1256"
                cboMailChar.Text = "アラビア語(Windows)"
            Case "iso-8859-4"
                cboMailChar.Text = "バルト語(ISO)"
            Case "windows-1257"
                cboMailChar.Text = "バルト語(Windows)"
            Case "iso-8859-13"
                cboMailChar.Text = "エストニア語(ISO)"
            Case Else
                cboMailChar.Text = "日本語(JIS)"
        End Select

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try
            ' sender is late-bound, so Checked is resolved at run time, and the number 1 is
            ' converted to the text "1". Only the button becoming checked writes the level, so the
            ' CheckedChanged event of the button being unchecked leaves the value alone. Any error
            ' is swallowed.
            If sender.Checked Then
                txtPrivacyLevel.Text = 1
            End If
        Catch excp As Exception
        End Try
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            ' Same pattern as RadioButton1: only the newly checked button writes, here the level
            ' "2".
            If sender.Checked Then
                txtPrivacyLevel.Text = 2
            End If
        Catch excp As Exception
        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Try
            ' Same pattern again, writing the level "3".
            If sender.Checked Then
                txtPrivacyLevel.Text = 3
            End If
        Catch excp As Exception
        End Try
    End Sub

    Private Sub EditModeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditModeButton.Click
        'パスワード入力画面表示
        DialogPwd.ShowDialog()
    End Sub

    Private Sub Emoji_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoji_Button.Click
        ' The shared flag is set before Show, so it is already in place when the emoji dialog
        ' opens. The dialog opens modeless and is owned by this form.
        Module1.EmojiFlag = 2
        DialogEmoji.Show(Me)
    End Sub

    Private Sub Insert_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insert_Button.Click
        ' As with the emoji button, the shared switch is assigned before the owned, modeless
        ' insert form is shown.
        Module1.InsertSwitch = 2
        FInsert.Show(Me)
    End Sub

    Private Sub CSendCheck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSendCheck.SelectedIndexChanged
        'データソース定義
        Dim TN As String
        Dim ST As String
        Dim FN As String
        Dim FT As Short
        Dim RESULT As Short
        Dim RW As Byte
        ' Without a source table chosen, there is nothing to look the field up in, so the
        ' selection is not checked.
        If CTable.Text = "" Then Exit Sub

        TN = defTable.Text
        ST = CTable.Text
        FN = CSendCheck.Text
        ' An empty or non-numeric file type gives no type to check against, so the selection is
        ' left as it is.
        If Not Short.TryParse(dbFileType.Text, FT) Then Exit Sub
        ' SelectFieldType reads the password from the shared Module1 field, so it must be copied
        ' here before the lookup.
        Module1.dbPassword = dbPasswd.Text

        ' The field type is only checked for file types 0 and 1. Any other parsed type skips
        ' straight to the reserved-word check.
        If (FT = 0) Or (FT = 1) Then
            '「Yes/No」型の項目か判定
            RESULT = Module1.SelectFieldType(TN, ST, FN, FT)
            ' Any result other than 11 is rejected with the Yes/No message. The selected edit text
            ' is then blanked, and the handler exits before the reserved-word check.
            If RESULT <> 11 Then
                MessageBox.Show("送信フィールドはYes/No型フィールドを選択してください。", Module1._AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                CSendCheck.SelectedText = ""
                Exit Sub
            End If
        End If

        'クエリー予約文字を使用していないかをチェックする
        RW = ReservedWords.chkReservedWords(FN)
        ' A return of 1 from the reserved-word check blanks the selected text. No message is shown
        ' here.
        If RW = 1 Then
            CSendCheck.SelectedText = ""
        End If

    End Sub

    Private Sub setPersonalAttach()
        Try

            ' When unchecked, all three attachment fields are disabled, given the disabled system
            ' colour, taken out of the tab order and emptied, so no stale names remain. Checking
            ' the box re-enables them with the window colour but does not set TabStop back.
            If PersonalAttach.CheckState = CheckState.Unchecked Then
                CAttach1.Enabled = False
                CAttach1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                CAttach1.TabStop = False
                CAttach1.Text = ""
                CAttach2.Enabled = False
                CAttach2.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                CAttach2.TabStop = False
                CAttach2.Text = ""
                CAttach3.Enabled = False
                CAttach3.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                CAttach3.TabStop = False
                CAttach3.Text = ""

                'Label 使用不能
                Label_CAttach1.Enabled = False
                Label_CAttach2.Enabled = False
                Label_CAttach3.Enabled = False
            Else
                CAttach1.Enabled = True
                CAttach1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

                CAttach2.Enabled = True
                CAttach2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

                CAttach3.Enabled = True
                CAttach3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

                Label_CAttach1.Enabled = True
                Label_CAttach2.Enabled = True
                Label_CAttach3.Enabled = True

            End If

        Catch excp As Exception
        End Try
    End Sub

    Private Sub PersonalAttach_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PersonalAttach.CheckStateChanged
        Try
            ' The set method has its own Try, so this outer one only adds a second layer of
            ' swallowing.
            setPersonalAttach()
        Catch excp As Exception
        End Try
    End Sub

    Private Sub setmemberFlag()
        Try

            ' When unchecked, MemberFormat is emptied but MemberStr is only disabled and greyed,
            ' so its text survives a toggle off and on.
            If memberFlag.CheckState = CheckState.Unchecked Then
                MemberFormat.Enabled = False
                MemberFormat.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                MemberFormat.TabStop = False
                MemberFormat.Text = ""

                Label57.Enabled = False
                MemberStr.Enabled = False
                MemberStr.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                Label13.Enabled = False
            Else
                MemberFormat.Enabled = True
                MemberFormat.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

                Label57.Enabled = True
                MemberStr.Enabled = True
                MemberStr.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                Label13.Enabled = True
            End If

        Catch excp As Exception

        End Try
    End Sub

    Private Sub memberFlag_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles memberFlag.CheckStateChanged
        Try
            setmemberFlag()
        Catch excp As Exception
        End Try
    End Sub


    Private Sub setCheckInterval()

        Try

            ' Unchecked: both fields are blanked first. The following If tests therefore always
            ' pass, so the stored values become exactly 0 for the send limit and 30 for the
            ' reconnect interval.
            If CheckInterval.CheckState = CheckState.Unchecked Then
                SendLimitValue.Enabled = False
                SendLimitValue.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                SendLimitValue.TabStop = False
                SendLimitValue.Text = ""

                ReconnectInterval.Enabled = False
                ReconnectInterval.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                ReconnectInterval.TabStop = False
                ReconnectInterval.Text = ""

                Label_SendLimitValue.Enabled = False
                Label_SendLimitValue2.Enabled = False
                Label_ReconnectInterval.Enabled = False
                Label_ReconnectInterval2.Enabled = False

                If SendLimitValue.Text = "" Then
                    SendLimitValue.Text = 0
                End If

                If ReconnectInterval.Text = "" Then
                    ReconnectInterval.Text = 30
                End If
            Else
                SendLimitValue.Enabled = True
                SendLimitValue.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                SendLimitValue.TabStop = True

                ReconnectInterval.Enabled = True
                ReconnectInterval.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                ReconnectInterval.TabStop = True

                Label_SendLimitValue.Enabled = True
                Label_SendLimitValue2.Enabled = True
                Label_ReconnectInterval.Enabled = True
                Label_ReconnectInterval2.Enabled = True

                ' OrElse stops at an empty string, so "" is never compared with 0. Otherwise the
                ' text is compared numerically: "0" becomes 10, and "25" stays. Non-numeric text
                ' makes the comparison throw. The Catch absorbs it, so the reconnect default below
                ' is skipped.
                If SendLimitValue.Text = "" OrElse SendLimitValue.Text = 0 Then
                    SendLimitValue.Text = 10
                End If
                ' The reconnect interval keeps any existing value and gets 30 only when empty, in
                ' both branches.
                If ReconnectInterval.Text = "" Then
                    ReconnectInterval.Text = 30
                End If
            End If

        Catch excp As Exception
        End Try
    End Sub

    Private Sub CheckInterval_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckInterval.CheckStateChanged
        Try
            ' As with the other checkboxes, the handler only defers to its set method, which does
            ' the enabling and defaulting.
            setCheckInterval()
        Catch excp As Exception
        End Try
    End Sub

End Class
