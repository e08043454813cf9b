' Lets the user pick an Access database file, then list, create and drop its tables and columns
' through SQL sent over OLE DB. Every handler reads the file path from AccessFile and the table
' name from AccessTable at the moment it runs, and opens and closes its own connection, so no
' connection or schema is kept between calls. Choosing a file fills the table list through
' getTableList. Any change to the table text reloads the column list through getFldList, which the
' three column-changing handlers also call in their Finally blocks, so the list shows the table as
' it is even after a failure. After columns are added, AccessDBNullUpdate reopens the file through
' ADOX to allow zero-length strings on its text columns, and closing the form clears all inputs
' and calls TimerOn.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FAccessFile
    Inherits System.Windows.Forms.Form

    'SQL文に埋め込むテーブル名・フィールド名を角括弧で囲みます
    Private Function SqlName(ByVal name As String) As String
        ' Any closing bracket in the name is removed rather than escaped, so "Order]List" becomes
        ' "[OrderList]"; a name that really contains "]" cannot be reached through this helper.
        Return "[" & name.Replace("]", "") & "]"
    End Function

    '基本フィールド作成（各フィールド（ID、送信済チェック、顧客名、メールアドレス）がない場合にのみ追加します）
    Private Sub AddFld_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddFld.Click
        Dim mdbName As String
        ' Whitespace-only text counts as empty, but the untrimmed text is what the method uses
        ' afterwards.
        If VB.Trim(AccessFile.Text) = "" Then
            MessageBox.Show("ファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            mdbName = AccessFile.Text
        End If

        Dim tblName As String
        If VB.Trim(AccessTable.Text) = "" Then
            MessageBox.Show("テーブル名が指定されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            tblName = AccessTable.Text
        End If

        Dim OleString As String = ""
        ' The schema-changing handlers add the Engine Type option to the connection string, while
        ' the listers getTableList and getFldList connect without it.
        OleString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & mdbName & ";" & ";Jet OLEDB:Engine Type=6;"
        Dim chkCn As New System.Data.OleDb.OleDbConnection(OleString)
        Dim chkSql As String
        Dim chkcmd As System.Data.OleDb.OleDbCommand
        Try
            ' If the file can't be opened, control jumps to the outer Catch and none of the ALTER
            ' statements is tried.
            chkCn.Open()
            'ID 
            chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD ID Counter(1)"
            ' Each ALTER raises an error if the column already exists. That error is passed over,
            ' so the later columns are still added.
            chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
            Try : chkcmd.ExecuteNonQuery() : Catch : End Try
            chkcmd.Dispose()

            'SendCheck
            chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD SendCheck BIT"
            chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
            Try : chkcmd.ExecuteNonQuery() : Catch : End Try
            chkcmd.Dispose()

            'CustomerName
            chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD CustomerName TEXT(64)"
            chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
            Try : chkcmd.ExecuteNonQuery() : Catch : End Try
            chkcmd.Dispose()

            'MailAddress
            chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD MailAddress TEXT(255)"
            chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
            Try : chkcmd.ExecuteNonQuery() : Catch : End Try
            chkcmd.Dispose()

            'Null値を許可へ変更
            Call AccessDBNullUpdate(mdbName, tblName)

        Catch ex As Exception
            MessageBox.Show("フィールド作成時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Close runs whether or not Open succeeded, and closing a connection that was never
            ' opened has no effect.
            If chkCn IsNot Nothing Then
                chkCn.Close()
            End If

            ' The column list is reloaded even after an error, so FldList always shows what the
            ' table holds now.
            Call getFldList()
        End Try
    End Sub

    Private Sub Command_Ok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_Ok.Click
        ' Closing raises FAccessFile_FormClosed, which clears the inputs and calls TimerOn.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one column named in FldName with the Access type chosen in FldType. The inputs are
    ''' checked in the order file, table, name, type, and the first empty one stops the method with
    ''' its own message.
    ''' </summary>
    Private Sub addField_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles addField.Click
        Dim mdbName As String
        Dim tblName As String
        Dim fName As String = ""


        If VB.Trim(AccessFile.Text) = "" Then
            MessageBox.Show("ファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            mdbName = AccessFile.Text
        End If

        If VB.Trim(AccessTable.Text) = "" Then
            MessageBox.Show("テーブル名が指定されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            tblName = AccessTable.Text
        End If

        If VB.Trim(FldName.Text) <> "" Then
            fName = FldName.Text
        Else
            MessageBox.Show("追加するフィールド名が指定されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim fldTypeStr As String
        If VB.Trim(FldType.Text) <> "" Then
            fldTypeStr = FldType.Text
        Else
            MessageBox.Show("フィールドのデータ型を指定してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim fldSizeStr As Int16
        Dim OleString As String = ""
        OleString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & mdbName & ";" & ";Jet OLEDB:Engine Type=6;"
        Dim chkCn As New System.Data.OleDb.OleDbConnection(OleString)
        Dim chkSql As String
        Dim chkcmd As System.Data.OleDb.OleDbCommand
        Try
            chkCn.Open()
            ' The match is exact on the untrimmed FldType text. Text that matches none of the
            ' seven labels runs no SQL, yet AccessDBNullUpdate and the column reload still run and
            ' no message is shown.
            Select Case FldType.Text
                Case "オートナンバー"
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " Counter(1)"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "テキスト型"
                    If VB.Trim(FldSize.Text) <> "" Then
                        ' With Option Strict Off, the text is converted to a number for both
                        ' comparisons. Accepted values run from just above 0 up to 255, so "64"
                        ' passes while "0" and "300" are rejected. Non-numeric text throws and
                        ' lands in the outer Catch.
                        If FldSize.Text > 0 And FldSize.Text <= 255 Then
                            ' Assigning to an Int16 rounds a fractional value, for example "12.6"
                            ' becomes 13, but FldSize_Leave has usually floored the text already.
                            fldSizeStr = FldSize.Text
                        Else
                            MessageBox.Show("テキスト型のフィールドサイズは、0～255までの数字を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            FldSize.Text = ""
                            FldSize.Focus()
                            ' Exit Sub inside Try still runs the Finally block, so the connection
                            ' is closed and the column list is reloaded.
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("テキスト型のフィールドはサイズを数値で指定してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        FldSize.Focus()
                        Exit Sub
                    End If

                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " TEXT(" & fldSizeStr & ")"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "メモ型"
                    ' In Access SQL, TEXT with no size creates a long-text column, which
                    ' AccessDBNullUpdate handles as adLongVarWChar.
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " TEXT"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "数値型"
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " LONG"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "日付/時刻型"
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " DATETIME"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "通貨型"
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " CURRENCY"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
                Case "Yes/No型"
                    chkSql = "ALTER TABLE " & SqlName(tblName) & " ADD " & SqlName(fName) & " BIT"
                    chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
                    chkcmd.ExecuteNonQuery()
                    chkcmd.Dispose()
            End Select

            'Null値を許可へ変更
            Call AccessDBNullUpdate(mdbName, tblName)

        Catch ex As Exception
            MessageBox.Show("フィールド追加の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If chkCn IsNot Nothing Then
                chkCn.Close()
            End If

            Call getFldList()
        End Try

    End Sub

    ''' <summary>
    ''' Fills AccessTable with table names read from the OLE DB schema rather than from a query.
    ''' </summary>
    Private Sub getTableList()
        Dim accCon As System.Data.OleDb.OleDbConnection
        Dim accDsn As String
        Dim mdbName As String = AccessFile.Text

        accCon = New System.Data.OleDb.OleDbConnection

        Try
            accDsn = AccessFile.Text.ToLower

            Dim OleString As String = ""
            OleString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & mdbName & ";"
            accCon.ConnectionString = OleString

            accCon.Open()

            Dim accTables As System.Data.DataTable
            ' The fourth restriction filters TABLE_TYPE to "TABLE", which leaves out views and
            ' system tables.
            accTables = accCon.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            ' The connection is closed as soon as the schema is read; the Close in Finally then
            ' acts on a closed connection, which is allowed.
            accCon.Close()

            '既存項目クリア
            AccessTable.Items.Clear()

            For Each r As DataRow In accTables.Rows
                ' Column index 2 of a Tables schema row is TABLE_NAME.
                AccessTable.Items.Add(r(2))
            Next
        Catch ex As Exception
            MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If accCon IsNot Nothing Then
                accCon.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Drops the column named in FldList. Here the empty check uses the raw text without trimming,
    ''' unlike the file and table checks.
    ''' </summary>
    Private Sub delMebField_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles delField.Click
        Dim mdbName As String
        Dim tblName As String
        Dim fName As String = ""

        If VB.Trim(AccessFile.Text) = "" Then
            MessageBox.Show("ファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            mdbName = AccessFile.Text
        End If

        If VB.Trim(AccessTable.Text) = "" Then
            MessageBox.Show("テーブル名が指定されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            tblName = AccessTable.Text
        End If

        If FldList.Text <> "" Then
            fName = FldList.Text
        Else
            MessageBox.Show("削除するフィールド名を選択してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim OleString As String = ""
        OleString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & mdbName & ";" & ";Jet OLEDB:Engine Type=6;"
        Dim chkCn As New System.Data.OleDb.OleDbConnection(OleString)
        Dim chkcmd As System.Data.OleDb.OleDbCommand
        Dim chkSql As String
        Try
            chkCn.Open()

            ' DROP removes the column and its data from every row, and no confirmation is asked.
            chkSql = "ALTER TABLE " & SqlName(tblName) & " DROP " & SqlName(fName)
            chkcmd = New System.Data.OleDb.OleDbCommand(chkSql, chkCn)
            chkcmd.ExecuteNonQuery()
            chkcmd.Dispose()

        Catch ex As Exception
            MessageBox.Show("フィールド削除時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If chkCn IsNot Nothing Then
                chkCn.Close()
            End If

            Call getFldList()

        End Try
    End Sub


    ''' <summary>
    ''' Lists the chosen table's columns by filling a DataSet with SELECT * and reading the
    ''' DataTable's column names. Every row is loaded just to learn the schema. Errors are
    ''' swallowed: while a table name is typed one letter at a time, each partial name fails before
    ''' the list is cleared, so the previous list stays.
    ''' </summary>
    Private Sub getFldList()
        Dim accCon As New System.Data.OleDb.OleDbConnection
        Dim accCmd As New System.Data.OleDb.OleDbCommand
        Dim accDA As System.Data.OleDb.OleDbDataAdapter
        Dim accDs As New System.Data.DataSet("GETDBFLD")
        Dim accDt As System.Data.DataTable
        Dim accDsn As String
        Dim accSel As String
        Dim mdbName As String = AccessFile.Text
        Dim tblName As String = AccessTable.Text

        Try
            accDsn = AccessFile.Text.ToLower
            Dim OleString As String = ""
            OleString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & mdbName & ";"
            accCon.ConnectionString = OleString

            accSel = "SELECT * FROM " & SqlName(tblName)
            accDA = New System.Data.OleDb.OleDbDataAdapter(accSel, accCon)
            ' Fill opens the closed connection itself and closes it again when done.
            accDA.Fill(accDs, "TAccessTable")
            accDt = accDs.Tables("TAccessTable")

            '既存項目クリア
            FldList.Items.Clear()

            For i As Integer = 0 To accDt.Columns.Count - 1
                FldList.Items.Add(accDt.Columns(i).ColumnName)
            Next
        Catch ex As Exception

        Finally
            If accCon IsNot Nothing Then
                accCon.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Resets every input so the controls are blank if the form is shown again.
    ''' </summary>
    Private Sub FAccessFile_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AccessFile.Text = ""
        AccessTable.Items.Clear()
        AccessTable.Text = ""
        FldSize.Text = ""
        FldType.Text = ""
        FldName.Text = ""
        FldList.Items.Clear()

        'タイマースタート
        Call TimerOn()
    End Sub

    Private Sub OpenFileDialog_OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileDialog_OpenButton.Click
        Dim strFileName As String

        Dim OpenDia As New OpenFileDialog
        'ダイアログボックスのタイトル
        OpenDia.Title = "データファイル選択"
        '初期表示するファイル名
        OpenDia.FileName = ""
        '[ファイルの種類]に表示される選択肢を指定する
        OpenDia.Filter =
            "すべてのファイル (*.*)|*.*|" &
            "Microsoft Access ﾃﾞｰﾀﾍﾞｰｽ (*.accd*)|*.accd*"
        '[ファイルの種類]ではじめに選択されるものを指定
        '2番目の「Microsoft Access ﾃﾞｰﾀﾍﾞｰｽ」が選択されているようにする
        OpenDia.FilterIndex = 2
        'ファイルを選択できるディレクトリの指定(デフォルト)
        OpenDia.RestoreDirectory = True

        ' The path and table list change only on OK; cancelling leaves the previous file in place.
        If OpenDia.ShowDialog() = DialogResult.OK Then
            strFileName = OpenDia.FileName
            'テキストボックスに表示する
            AccessFile.Text = strFileName
            ' Only tables are loaded here; columns follow through AccessTable_TextChanged once a
            ' table name is set.
            Call getTableList()
        End If
        OpenDia.Dispose()
    End Sub

    Private Sub FldType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FldType.TextChanged
        ' The size box is shown only for the one type whose Case in addField_Click reads FldSize.
        If FldType.Text = "テキスト型" Then
            FldSize.Visible = True
            FldSizeLabel.Visible = True
        Else
            FldSize.Visible = False
            FldSizeLabel.Visible = False
        End If

    End Sub

    Private Sub AccessTable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessTable.TextChanged
        ' Runs on every change of the text, typed or selected, so each keystroke queries the file
        ' again.
        Call getFldList()
    End Sub

    'Accessの空文字列設定
    Private Sub AccessDBNullUpdate(ByVal strAccFile As String, ByVal strAccTable As String)
        Dim Catalog As ADOX.Catalog
        Dim Column As New ADOX.Column
        Dim connection As String

        ' Repeats the checks the callers make, so it also stops cleanly if called on its own.
        If VB.Trim(strAccFile) = "" Then
            MessageBox.Show("ファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If VB.Trim(strAccTable) = "" Then
            MessageBox.Show("テーブル名が指定されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            connection = "Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & strAccFile & ";"

            'カタログを開く
            Catalog = New ADOX.CatalogClass
            ' Assigning a connection string makes ADOX open its own connection, separate from any
            ' OleDbConnection the caller still has open.
            Catalog.ActiveConnection = connection

            ' Every adVarWChar (text) and adLongVarWChar (long text) column in the table is
            ' updated, not only the ones just added. Columns of other types are left as they are.
            For Each Column In Catalog.Tables(strAccTable).Columns
                If Column.Type = ADOX.DataTypeEnum.adVarWChar Or Column.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                    Column = Catalog.Tables(strAccTable).Columns(Column.Name)
                    Column.Properties("Jet OLEDB:Allow Zero Length").Value = True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("空文字列の許可時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The ADO connection is closed only if the catalog got far enough to have one, since
            ' Catalog stays Nothing when the New or the assignment before it failed.
            If Not Catalog Is Nothing AndAlso Not Catalog.ActiveConnection Is Nothing Then Catalog.ActiveConnection.Close()
            Catalog = Nothing
            Column = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Cleans up the size box when focus leaves it: negative numbers become 0, others are floored
    ''' (for example "12.7" becomes "12"), and text rejected by ClassValidation.IsNumeric becomes 0
    ''' after a message. An empty box is left as it is, so addField_Click can report it.
    ''' </summary>
    Private Sub FldSize_Leave(sender As Object, e As EventArgs) Handles FldSize.Leave
        If ClassValidation.IsNumeric(FldSize.Text) Then
            If FldSize.Text < 0 Then
                '0未満の数値を入力した場合
                MessageBox.Show("0以上の数値を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A 0 written here still fails the greater-than-zero check in addField_Click, so
                ' the user must enter a real size.
                FldSize.Text = 0
            Else
                Dim i As Double = CType(FldSize.Text, Double)
                '整数でない場合は小数点以下を切り捨て
                FldSize.Text = Math.Floor(i)
            End If
        Else
            If Not FldSize.Text = "" Then
                '数値でない場合にエラー表示
                MessageBox.Show("数値を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                FldSize.Text = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a table named by AccessTable.Text. The statement lists no columns, so AddFld or
    ''' addField is used afterwards to give it some.
    ''' </summary>
    Private Sub AddTable_Click(sender As Object, e As EventArgs) Handles AddTable.Click
        Dim CON As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & AccessFile.Text & ";" & ";Jet OLEDB:Engine Type=6;")
        Try
            CON.Open()
            Dim CMD As New System.Data.OleDb.OleDbCommand("CREATE TABLE " & SqlName(AccessTable.Text), CON)
            CMD.ExecuteNonQuery()
            CON.Close()
            ' The table list is refreshed only on success; on failure the Catch closes the
            ' connection and shows the error instead.
            Call getTableList()

            MessageBox.Show("テーブルを作成しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            CON.Close()
            MessageBox.Show("テーブル作成でエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the table named in AccessTable.Text without asking for confirmation, then refreshes
    ''' the table list on success.
    ''' </summary>
    Private Sub DelTable_Click(sender As Object, e As EventArgs) Handles DelTable.Click
        Dim CON As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0" & ";" & "Data Source=" & AccessFile.Text & ";" & ";Jet OLEDB:Engine Type=6;")
        Try
            CON.Open()
            Dim CMD As New System.Data.OleDb.OleDbCommand("DROP TABLE " & SqlName(AccessTable.Text), CON)
            CMD.ExecuteNonQuery()
            CON.Close()
            Call getTableList()

            MessageBox.Show("テーブルを削除しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            CON.Close()
            MessageBox.Show("テーブル削除でエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
