Imports System.Data.OleDb

Partial Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OK: checks the name and the ※ fields, refuses a name that another setting has, and writes
    ''' the setting to ConnectRule: a new or copied one as a new row, an edited one over the row of
    ''' the name it was opened with. Passwords are stored encrypted, as Load decrypts them.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' The connection is opened only after both input checks pass. The Finally block closes it
        ' on every path through the Try, including the Exit Sub for a duplicate name.
        Dim DB As New OleDbConnection()
        Dim cmd As OleDbCommand
        ' Load doubles the quotes of targetNicName; this is the name as stored.
        Dim strOrgName As String = Replace(targetNicName, "''", "'")
        ' True means INSERT and False means UPDATE. For example, a form opened with an existing
        ' name and any OpenModeFlag other than 2 gives False, so the row is overwritten. Opening
        ' with no name, or with mode 2, gives True and adds a new row.
        Dim blnNew As Boolean = (strOrgName = "" Or OpenModeFlag = 2)
        ' strCols and strMarks are built together in the loop below. strMarks is used only by the
        ' INSERT text.
        Dim strCols As String = ""
        Dim strMarks As String = ""
        Dim i As Short

        ' Trim makes a name of only spaces count as empty. The trimmed text is the value both
        ' compared and stored.
        If NicName.Text.Trim = "" Then
            MessageBox.Show("送信設定名を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NicName.Focus()
            Exit Sub
        End If
        '※印の項目
        If CIDNo.Text = "" Or CSendCheck.Text = "" Or CName.Text = "" Or CEmail.Text = "" Then
            MessageBox.Show("データファイルの※印の項目（ID、送信先選択、名前、Email）を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Switches to the first tab, where the data-file field selectors are.
            SSTab1.SelectedTab = _SSTab1_TabPage1
            Exit Sub
        End If

        'ConnectRule の列と値
        Dim Rule As New Dictionary(Of String, Object) From {
            {"NicName", NicName.Text.Trim}, {"DefaultSet", 0}, {"SettingState", 0},
            {"AuthSystem", CInt(Val(AuthSystem.Text))}, {"OAuthConnect", AuthSystem.Text = "4"},
            {"OAuthProvider", cmbOAuthProvider.SelectedValue & ""}, {"RefreshToken", txtRefreshToken.Text}, {"TokenYMD", lblTokenYMD.Text},
            {"SMTPServerName", SMTPServerName.Text}, {"SMTPPort", CInt(Val(SMTPPort.Text))}, {"SmtpAccount", SmtpAccount.Text},
            {"SmtpPassword", EncryptPass(SmtpPassword.Text)}, {"SSLConnect", SSLConn.Checked}, {"SMTPoverSSL", SSLSend.Checked},
            {"POP3ServerName", POP3ServerName.Text}, {"POP3Port", CInt(Val(POP3Port.Text))}, {"Pop3Account", Pop3Account.Text},
            {"Pop3Password", EncryptPass(Pop3Password.Text)}, {"APOP", APOP.Checked},
            {"Sender", Me.Sender.Text}, {"address", address.Text}, {"ReplyAddress", ReplyAddress.Text}, {"BccAddress", BccAddress.Text},
            {"CcUse", CcUse.Checked}, {"CCName", CCName.Text}, {"CCEmail", CCEmail.Text},
            {"SenderChange", SenderChange.Checked}, {"SenderName", SenderName.Text}, {"SenderEmail", SenderEmail.Text}, {"SmtpOmit", SmtpOmit.Checked},
            {"import", importFlag.Checked}, {"memberFlag", memberFlag.Checked}, {"MemberStr", MemberStr.Text}, {"MemberFormat", CInt(Val(MemberFormat.Text))},
            {"sendCheckClear", sendCheckClear.Checked}, {"CheckInterval", CheckInterval.Checked}, {"PersonalAttach", PersonalAttach.Checked},
            {"dbFileType", CInt(Val(dbFileType.Text))}, {"defTable", defTable.Text}, {"ServerName", defServerName.Text},
            {"DatabaseName", defDatabaseName.Text}, {"dbUserID", dbUserID.Text}, {"dbPassword", EncryptPass(dbPasswd.Text)},
            {"CTable", CTable.Text}, {"CIDNo", CIDNo.Text}, {"CSendCheck", CSendCheck.Text}, {"CName", CName.Text}, {"CEmail", CEmail.Text},
            {"CCompany", CCompany.Text}, {"CDepartment", CDepartment.Text}, {"CTitle", CTitle.Text}, {"CTestSend", CTestSend.Text},
            {"CExclude", CExclude.Text}, {"CReplyCheck", CReplyCheck.Text}, {"CAttach1", CAttach1.Text}, {"CAttach2", CAttach2.Text}, {"CAttach3", CAttach3.Text},
            {"InsertNum", CInt(Val(InsertFlag.Text))}, {"Title", chkTitle.Checked}, {"BodySave", SaveText.Checked}, {"MailType", MailBodyType.Checked},
            {"MailCharacter", MailCharCode.Text}, {"CheckStatusQuo", CheckStatusQuo.Checked}, {"CheckMobile", CheckMobile.Checked}, {"CheckRFC", CheckRFC.Checked},
            {"SendLimit", CInt(Val(SendLimitValue.Text))}, {"ReconnectInterval", CInt(Val(ReconnectInterval.Text))}, {"SleepTime", TrackBar1.Value},
            {"NewLinePosition", CInt(Val(NewLinePosition.Text))}, {"PrivacyLevel", CInt(Val(txtPrivacyLevel.Text))}, {"EditLockPwd", EncryptPass(EditLockPass.Text)},
            {"FixedSubject", SubjectText.Text}, {"FixedBody", BodyText.Text}, {"wFlag", wFlag.Text},
            {"wCol1", wCol1.Text}, {"wCol2", wCol2.Text}, {"wCol3", wCol3.Text}, {"wCol4", wCol4.Text}, {"wCol5", wCol5.Text},
            {"wKey1", wKey1.Text}, {"wKey2", wKey2.Text}, {"wKey3", wKey3.Text}, {"wKey4", wKey4.Text}, {"wKey5", wKey5.Text},
            {"wJoin1", wJoin1.Text}, {"wJoin2", wJoin2.Text}, {"wJoin3", wJoin3.Text}, {"wJoin4", wJoin4.Text}, {"wString", wString.Text}}
        ' Adds the keys iStr1 to iStr(InsertMax+1) and the matching i_null keys, numbered from 1
        ' while the arrays start at 0. For example, i = 0 gives iStr1 from iStrs(0). iStrs and
        ' i_nulls must each hold at least InsertMax+1 elements.
        For i = 0 To InsertMax
            Rule.Add("iStr" & CStr(i + 1), iStrs(i).Text)
            Rule.Add("i_null" & CStr(i + 1), i_nulls(i).Checked)
        Next i

        ' Opening the database, the duplicate check and the write all share this Try. Any
        ' exception shows the message and leaves the form open with its values.
        Try
            ' This connection string points at the settings database. It is separate from
            ' strCnString, which getTableName uses for the member database.
            DB.ConnectionString = setRegConnectionString()
            DB.Open()

            '同じ名前の送信設定（編集中の設定そのものは除く）
            cmd = New OleDbCommand("SELECT Count(*) FROM ConnectRule WHERE NicName = ? AND NOT NicName = ?;", DB)
            ' OleDb binds parameters by position, not by name, so the AddWithValue order must
            ' match the order of the ? markers.
            cmd.Parameters.AddWithValue("NicName", NicName.Text.Trim)
            ' For a new row the excluded name is "", so any existing row with the entered name
            ' counts. For an edit the row with the original name is excluded. Renaming "A" to "B"
            ' therefore counts only rows named B, and keeping "A" unchanged passes.
            cmd.Parameters.AddWithValue("OrgNicName", IIf(blnNew, "", strOrgName))
            ' Exit Sub here still runs the Finally block, so the connection is closed.
            If cmd.ExecuteScalar() > 0 Then
                MessageBox.Show("同じ送信設定名が既に存在します。別の送信設定名を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NicName.Focus()
                Exit Sub
            End If

            ' Column names and parameter values come from the same pass over Rule, so they stay in
            ' step whatever order the dictionary yields.
            cmd = New OleDbCommand("", DB)
            For Each kv As KeyValuePair(Of String, Object) In Rule
                ' Each key becomes a bracketed column name. A new row gives "[NicName],
                ' [DefaultSet], ..." and an edit gives "[NicName] = ?, [DefaultSet] = ?, ...".
                strCols = strCols & IIf(strCols = "", "", ", ") & "[" & kv.Key & "]" & IIf(blnNew, "", " = ?")
                ' One ? is added per column, so the INSERT has exactly as many markers as the loop
                ' adds parameters.
                strMarks = strMarks & IIf(strMarks = "", "?", ", ?")
                cmd.Parameters.AddWithValue(kv.Key, kv.Value)
            Next
            If blnNew Then
                cmd.CommandText = "INSERT INTO ConnectRule (" & strCols & ") VALUES (" & strMarks & ");"
            Else
                cmd.CommandText = "UPDATE ConnectRule SET " & strCols & " WHERE NicName = ?;"
                ' This parameter is added after the loop because its ? is the last marker in the
                ' UPDATE text.
                cmd.Parameters.AddWithValue("OrgNicName", strOrgName)
            End If
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The message includes ex.Message. DialogResult is not set, so the caller does not see
            ' OK.
            MessageBox.Show("送信設定の保存時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            DB.Close()
        End Try

        ' This line is reached only after the write succeeds.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    'パスワードの暗号化（Load の Decrypt で戻る）
    Private Function EncryptPass(ByVal strPass As String) As String
        ' Encrypt takes its mode from the shared CryptFlag and leaves its result in CryptPasswd.
        ' The flag is set before each call and the result is read immediately, before another call
        ' can overwrite it.
        CryptFlag = "Pass"
        Call Encrypt(strPass)
        Return CryptPasswd
    End Function

    '参照：データファイルを選んでテーブル名一覧を取得する
    Private Sub OpenFileDialog_OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileDialog_OpenButton.Click
        Dim OpenDia As New OpenFileDialog

        OpenDia.Title = "データファイル選択"
        OpenDia.FileName = ""
        ' Codes 10 and 11 are the Excel types. Every other code, including 0 and 1, gets the
        ' Access filter.
        If Val(dbFileType.Text) = 10 Or Val(dbFileType.Text) = 11 Then
            OpenDia.Filter = "Microsoft Excel ﾌｧｲﾙ (*.xl*)|*.xl*|すべてのファイル (*.*)|*.*"
        Else
            OpenDia.Filter = "Microsoft Access ﾃﾞｰﾀﾍﾞｰｽ (*.md*;*.accd*)|*.md*;*.accd*|すべてのファイル (*.*)|*.*"
        End If
        ' Restores the current directory once the dialog closes.
        OpenDia.RestoreDirectory = True

        ' On Cancel, the earlier file name and table list are kept.
        If OpenDia.ShowDialog() = DialogResult.OK Then
            ' For file sources, defTable holds the data file path, which getTableName then reads
            ' through the connection string.
            defTable.Text = OpenDia.FileName
            Call getTableName()
        End If
        OpenDia.Dispose()
    End Sub

    ''' <summary>
    ''' Lists the tables of the member database into CTable: show tables / pg_tables for the ODBC
    ''' types, the OLE DB table schema for the others. The chosen table name is kept.
    ''' </summary>
    Private Sub getTableName()
        ' The current choice is saved because Items.Clear below can also clear the text.
        Dim strTable As String = CTable.Text

        ' Val of empty or non-numeric text is 0, so such a dbFileType takes the OLE DB branch,
        ' like Access.
        Select Case Val(dbFileType.Text)
            Case 40
                Call getTableNameMySQL()
            Case 50
                Call getTableNamePostgre()
            Case Else
                Dim cn As New OleDbConnection()
                Try
                    ' Called for its effect on strCnString, which is read on the next line.
                    Call setdefConnectionString()
                    cn.ConnectionString = strCnString
                    cn.Open()
                    ' The restriction array is catalog, schema, table name and type. "TABLE"
                    ' limits the list to ordinary tables, so views and system tables are left out.
                    ' Column 2 of each row is the table name.
                    Dim accTables As DataTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                    ' The list is cleared only after the connection and the schema query succeed.
                    ' On an error the previous items remain.
                    CTable.Items.Clear()
                    For Each r As DataRow In accTables.Rows
                        ' Excel sheets are listed without their "$"; getFieldName reads them as [name$].
                        CTable.Items.Add(IIf(Val(dbFileType.Text) >= 10, r(2).ToString.TrimEnd("$"c), r(2)))
                    Next
                Catch ex As Exception
                    MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Close is also reached when Open failed. Calling Close on a connection that
                    ' is not open does not throw.
                    cn.Close()
                End Try
        End Select
        ' The saved name is restored only when it differs. It does not have to be in the new list.
        If CTable.Text <> strTable Then CTable.Text = strTable
    End Sub

    ''' <summary>
    ''' The list is reloaded every time it opens, so changes to the file or server fields apply
    ''' without any other step.
    ''' </summary>
    Private Sub CTable_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTable.DropDown
        Call getTableName()
    End Sub

    ''' <summary>
    ''' Picking a table reloads the field lists through getFieldName.
    ''' </summary>
    Private Sub CTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTable.SelectedIndexChanged
        Call getFieldName()
    End Sub

    ''' <summary>
    ''' setFConnectRule sets dbFileType and shows and places the fields for the chosen source.
    ''' </summary>
    Private Sub DatabaseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseType.SelectedIndexChanged
        Call setFConnectRule()
    End Sub

    ''' <summary>
    ''' One handler serves nine field selectors and works on whichever combo raised the event.
    ''' </summary>
    Private Sub CName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CName.SelectedIndexChanged, CEmail.SelectedIndexChanged, CCompany.SelectedIndexChanged, CDepartment.SelectedIndexChanged, CTitle.SelectedIndexChanged, CReplyCheck.SelectedIndexChanged, CAttach1.SelectedIndexChanged, CAttach2.SelectedIndexChanged, CAttach3.SelectedIndexChanged
        Dim cmb As ComboBox = sender
        Dim FT As Short = Val(dbFileType.Text)

        ' An empty choice skips both checks.
        If cmb.Text = "" Then Exit Sub
        '返信確認は「Yes/No」型の項目
        If cmb Is CReplyCheck And (FT = 0 Or FT = 1) And CTable.Text <> "" Then
            ' The module-level password is refreshed from the form before the field type is looked
            ' up.
            Module1.dbPassword = dbPasswd.Text
            ' Only a type of 11 is accepted. Any other value clears the choice.
            If Module1.SelectFieldType(defTable.Text, CTable.Text, cmb.Text, FT) <> 11 Then
                MessageBox.Show("返信確認フィールドはYes/No型フィールドを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ' Exit Sub skips the reserved-word check, since the text is now empty.
                cmb.Text = ""
                Exit Sub
            End If
        End If

        'クエリー予約文字を使用していないかをチェックする
        If ReservedWords.chkReservedWords(cmb.Text) = 1 Then cmb.Text = ""
    End Sub

    '本文の体裁を維持するときは自動改行しない
    Private Sub CheckStatusQuo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckStatusQuo.CheckedChanged
        ' All four controls follow the inverse of the checkbox.
        NewLinePosition.Enabled = Not CheckStatusQuo.Checked
        Label_NewLinePosition.Enabled = Not CheckStatusQuo.Checked
        Label_NewLinePosition2.Enabled = Not CheckStatusQuo.Checked
        CheckMobile.Enabled = Not CheckStatusQuo.Checked
    End Sub

    '認証方式（OAuth は Option18_CheckedChanged）
    Private Sub Option14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option14.CheckedChanged, Option15.CheckedChanged, Option16.CheckedChanged, Option17.CheckedChanged
        ' The handler reads all four buttons instead of sender, so AuthSystem follows whichever is
        ' now checked. If none is checked, as when OAuth is chosen, AuthSystem keeps its value.
        If Option15.Checked Then AuthSystem.Text = CStr(1)
        If Option16.Checked Then AuthSystem.Text = CStr(2)
        If Option14.Checked Then AuthSystem.Text = CStr(3)
        If Option17.Checked Then AuthSystem.Text = CStr(0)
    End Sub

    '宛名差込
    Private Sub Option1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        ' Option2 is handled only so the flag is updated when it is picked.
        importFlag.Checked = Option1.Checked
    End Sub

    '送信後に送信チェックをクリア（送信制限数はクリアするときのみ）
    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option4.CheckedChanged
        ' With Option4 chosen, CheckInterval is unchecked and disabled, so it is saved as False.
        sendCheckClear.Checked = Option3.Checked
        CheckInterval.Enabled = Option3.Checked
        If Not Option3.Checked Then CheckInterval.Checked = False
    End Sub

    'メール送信の形式（HTML形式のときチェック）
    Private Sub Option7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option7.CheckedChanged, Option8.CheckedChanged
        ' Option7 is handled only so the flag is recalculated when it is picked.
        MailBodyType.Checked = Option8.Checked
    End Sub

    '挿入文字使用数
    Private Sub Option9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option9.CheckedChanged, Option10.CheckedChanged, Option11.CheckedChanged, Option12.CheckedChanged, Option13.CheckedChanged
        ' These values are saved as InsertNum. InsertWordCheck runs after each change.
        If Option9.Checked Then InsertFlag.Text = CStr(0)
        If Option10.Checked Then InsertFlag.Text = CStr(5)
        If Option11.Checked Then InsertFlag.Text = CStr(10)
        If Option12.Checked Then InsertFlag.Text = CStr(15)
        If Option13.Checked Then InsertFlag.Text = CStr(20)
        Call InsertWordCheck()
    End Sub

    'ポート番号は数字のみ
    Private Sub SMTPPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMTPPort.TextChanged, POP3Port.TextChanged
        Dim txt As TextBox = sender
        ' Removes every non-digit character; for example, "58a7" becomes "587".
        Dim strPort As String = System.Text.RegularExpressions.Regex.Replace(txt.Text, "[^0-9]", "")
        ' Assigning Text below raises TextChanged again. That second pass finds only digits and
        ' returns here, so the handler does not recurse further.
        If txt.Text = strPort Then Exit Sub
        '落とした文字の分だけカーソルを戻す（Text を入れ直すとカーソルが先頭へ移るため）
        Dim intCaret As Integer = txt.SelectionStart - (txt.Text.Length - strPort.Length)
        txt.Text = strPort
        txt.SelectionStart = Math.Max(intCaret, 0)
    End Sub

    'SMTP over SSL の既定ポートは465
    Private Sub SSLSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSLSend.CheckedChanged
        ' Each toggle overwrites whatever port was typed. The new value passes the digit filter
        ' unchanged.
        If SSLSend.Checked Then
            SMTPPort.Text = "465"
            Label24.Text = "（既定値　465）"
        Else
            SMTPPort.Text = "587"
            Label24.Text = "（既定値　587）"
        End If
    End Sub

    '送信制限数は10以上の数字
    Private Sub SendLimitValue_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendLimitValue.Leave
        ' AndAlso and OrElse make CDbl run only on numeric text. For example, "5" or "abc" is
        ' reset to 10, while any value passes when CheckInterval is unchecked.
        If CheckInterval.Checked AndAlso (Not IsNumeric(SendLimitValue.Text) OrElse CDbl(SendLimitValue.Text) < 10) Then
            MessageBox.Show("送信制限数は10以上の数字を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SendLimitValue.Text = CStr(10)
        End If
    End Sub

End Class
