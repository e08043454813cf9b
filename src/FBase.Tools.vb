Imports System.Text.Json

Partial Class FBase

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| システムファイル選択（ユーザー別／全ユーザー共通）
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    Private Sub mnuSystemFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSystemFile.Click
        ' Yes picks the all-users folder and No picks the per-user folder. The current choice is
        ' read from SysFileType, where 1 means all-users and any other value means per-user.
        Dim ans As DialogResult = MessageBox.Show("システムファイル（送信設定・予約・ログ）の保存先を選択してください。" & vbCrLf & vbCrLf & _
            "はい　　：全ユーザー共通（" & strCommonAppDataPath & "）" & vbCrLf & "いいえ　：ユーザー別（" & strAppDataPath & "）" & vbCrLf & vbCrLf & _
            "現在の保存先：" & IIf(SysFileType = 1, "全ユーザー共通", "ユーザー別"), _AssemblyName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = DialogResult.Cancel Then Exit Sub

        ' fromPath is the folder in use now and toPath is the one chosen. When both are the same,
        ' every file already exists, so nothing is copied.
        Dim fromPath As String = IIf(SysFileType = 1, strCommonAppDataPath, strAppDataPath)
        Dim toPath As String = IIf(ans = DialogResult.Yes, strCommonAppDataPath, strAppDataPath)
        Try
            '選択先に無いファイルは現在のファイルをコピー
            System.IO.Directory.CreateDirectory(toPath)
            ' Only files missing at the target are copied, so files already there are kept and not
            ' overwritten. If a file is also missing at fromPath, File.Copy throws and the handler
            ' stops before switching.
            For Each f As String In New String() {MAIL_SVR_FILE_NAME, MAIL_RSV_FILE_NAME, MAIL_LOG_FILE_NAME}
                If Not System.IO.File.Exists(toPath & "\" & f) Then System.IO.File.Copy(fromPath & "\" & f, toPath & "\" & f)
            Next
        Catch ex As Exception
            MessageBox.Show("システムファイルのコピー時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Leaving here keeps SysFileType unchanged, so the old folder stays in use after a
            ' failed copy.
            Exit Sub
        End Try

        ' SysFileType changes only after every copy has succeeded. It is set before setSysFileType
        ' and the two reload calls that follow.
        SysFileType = IIf(ans = DialogResult.Yes, 1, 0)
        Call ClassRegistry.setSysFileType()
        Call getSelectRuleItem()
        Call getReserveDataSet()
    End Sub

    '送信設定エクスポート（選択中の送信設定をJSONファイルへ）
    Private Sub mnuRuleExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRuleExport.Click
        If SelectRule.Text = "" Then
            MessageBox.Show("エクスポートする送信設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sfd As New SaveFileDialog
        sfd.Title = "送信設定エクスポート"
        ' The suggested file name is the selected rule name plus .json.
        sfd.FileName = SelectRule.Text & ".json"
        sfd.Filter = "JSONファイル (*.json)|*.json|すべてのファイル (*.*)|*.*"
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim DB As New OleDb.OleDbConnection(setRegConnectionString())
        Try
            DB.Open()
            ' The name is passed as a parameter rather than joined into the SQL. If no row
            ' matches, rule stays empty and the file holds just {}.
            Dim cmd As New OleDb.OleDbCommand("SELECT * FROM ConnectRule WHERE NicName = ?", DB)
            cmd.Parameters.AddWithValue("NicName", SelectRule.Text)
            Dim rule As New Dictionary(Of String, Object)
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                For i As Integer = 0 To dr.FieldCount - 1
                    ' Each column, ID included, becomes a key under its column name. DBNull
                    ' becomes Nothing, so the serializer writes null.
                    rule(dr.GetName(i)) = IIf(IsDBNull(dr.GetValue(i)), Nothing, dr.GetValue(i))
                Next
            End If
            dr.Close()
            System.IO.File.WriteAllText(sfd.FileName, JsonSerializer.Serialize(rule))
            MessageBox.Show("送信設定をエクスポートしました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("送信設定のエクスポート時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed and the dialog disposed after success or failure alike.
            DB.Close()
            sfd.Dispose()
        End Try
    End Sub

    '送信設定インポート（JSONファイルから新しい送信設定として追加、同名があれば「のコピー」を付ける）
    Private Sub mnuRuleImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRuleImport.Click
        Dim ofd As New OpenFileDialog
        ofd.Title = "送信設定インポート"
        ofd.Filter = "JSONファイル (*.json)|*.json|すべてのファイル (*.*)|*.*"
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim DB As New OleDb.OleDbConnection(setRegConnectionString())
        Try
            ' The file must be a JSON object with a string NicName. A missing key or a non-string
            ' value throws, the error is shown and nothing is inserted.
            Dim rule As Dictionary(Of String, JsonElement) = JsonSerializer.Deserialize(Of Dictionary(Of String, JsonElement))(System.IO.File.ReadAllText(ofd.FileName))
            Dim name As String = rule("NicName").GetString()
            DB.Open()
            Dim cmd As New OleDb.OleDbCommand("SELECT Count(*) FROM ConnectRule WHERE NicName = ?", DB)
            cmd.Parameters.AddWithValue("NicName", name)
            ' Each clash appends のコピー once more. For example, if "A" and "Aのコピー" both exist, the
            ' import is saved as "Aのコピーのコピー".
            Do While cmd.ExecuteScalar() > 0
                name = name & "のコピー"
                cmd.Parameters(0).Value = name
            Loop

            ' This is a fresh command on the same connection. Its parameters are added in the same
            ' order as the column list, because OleDb binds ? placeholders by position, not by
            ' name.
            cmd = New OleDb.OleDbCommand("", DB)
            Dim cols As String = ""
            Dim marks As String = ""
            For Each kv As KeyValuePair(Of String, JsonElement) In rule
                ' ID is left out of the insert, so the new row does not take the exported ID.
                If kv.Key <> "ID" Then
                    ' Each key is wrapped in brackets with any ] removed. For example, keys
                    ' NicName and Port give "[NicName], [Port]" and "?, ?".
                    cols = cols & IIf(cols = "", "", ", ") & "[" & kv.Key.Replace("]", "") & "]"
                    marks = marks & IIf(marks = "", "?", ", ?")
                    Select Case kv.Value.ValueKind
                        ' NicName gets the de-duplicated name instead of the value in the file.
                        Case JsonValueKind.String : cmd.Parameters.AddWithValue(kv.Key, IIf(kv.Key = "NicName", name, kv.Value.GetString()))
                        ' Every JSON number is read as Int64, so GetInt64 throws for a value with
                        ' a fraction and the whole import is abandoned.
                        Case JsonValueKind.Number : cmd.Parameters.AddWithValue(kv.Key, kv.Value.GetInt64())
                        Case JsonValueKind.True, JsonValueKind.False : cmd.Parameters.AddWithValue(kv.Key, kv.Value.GetBoolean())
                        ' Null, object and array values are all stored as DBNull.
                        Case Else : cmd.Parameters.AddWithValue(kv.Key, DBNull.Value)
                    End Select
                End If
            Next
            cmd.CommandText = "INSERT INTO ConnectRule (" & cols & ") VALUES (" & marks & ")"
            cmd.ExecuteNonQuery()
            MessageBox.Show("送信設定「" & name & "」をインポートしました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("送信設定のインポート時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DB.Close()
            ofd.Dispose()
        End Try

        ' The rule list is reloaded whether the import succeeded or failed. A cancelled file
        ' dialog exits earlier and skips this.
        Call getSelectRuleItem()
    End Sub

    'ACCESSファイル新規作成
    Private Sub mnuMdbFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMdbFile.Click
        ' The timer is switched off before the modal dialog. These two handlers do not switch it
        ' back on.
        TimerOff()
        FAccessMake.ShowDialog()
    End Sub

    'ACCESSファイル設定
    Private Sub mnuMdbSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMdbSet.Click
        TimerOff()
        FAccessFile.ShowDialog()
    End Sub

    'CSV形式データをACCESSファイルへコンバート（ファイル選択の取消しなどで閉じても戻ったらタイマーON）
    Private Sub mnuCsvConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCsvConvert.Click
        ' TimerOn runs whenever ConvertCsv returns, including after a cancelled file choice. If
        ' ConvertCsv throws, it is skipped.
        TimerOff()
        ConvertCsv()
        TimerOn()
    End Sub

End Class
