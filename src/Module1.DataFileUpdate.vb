' Brings three Access database files up to the column layout the program uses, then lets their
' text columns store empty strings. Each Update*File routine opens an OleDb connection from its
' own connection-string helper and sends a fixed run of ALTER TABLE statements with errors
' ignored. A column that already exists is therefore skipped, and the routine can run again on a
' file that is already updated. It then passes the table to the matching Update*FieldNull routine,
' which reopens the database through ADOX and sets the Jet zero-length property on its Unicode
' text columns. SelectFieldType and VerifiedSubject are standalone helpers.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module Module1

    '38.レジストリPROファイル  24.1.4
    '38.レジストリPROファイルに

    Public Sub UpdateRegFile()
        ' Updates the ConnectRule table of the database reached through setRegConnectionString: it
        ' adds missing columns, changes the types of existing ones, then allows zero-length
        ' strings. Each step stands alone, so adding a column means adding one more
        ' create/execute/dispose block. Placing that block before the UpdateDBFieldNull call keeps
        ' a new text column inside that pass.
        Dim CommandString As String

        Dim con As OleDbConnection
        Dim sql As OleDbCommand

        'OLE DBプロバイダを使用
        con = New OleDbConnection(setRegConnectionString())

        'データベースに接続
        On Error Resume Next
        ' With On Error Resume Next active for the rest of the routine, a failed Open does not
        ' stop it. Every later ExecuteNonQuery then raises and is skipped, so nothing changes and
        ' no message appears. The same rule turns a duplicate-column error on an ADD into a silent
        ' no-op.
        con.Open()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD ReplyAddress TEXT(255)"
        ' Each statement gets its own command, which is disposed right after it runs; only the
        ' connection is shared across the whole sequence.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD CheckInterval BIT"
        ' BIT columns are Yes/No fields, not text, so the zero-length pass at the end leaves them
        ' alone.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wFlag TEXT(2)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wCol1 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wCol2 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wCol3 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wCol4 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wCol5 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wKey1 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wKey2 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wKey3 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wKey4 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wKey5 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wJoin1 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wJoin2 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wJoin3 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wJoin4 TEXT(50)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD wString TEXT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD SmtpOmit BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD SenderChange BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD SenderName TEXT(100)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD SenderEmail TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN POP3Port LONG"
        ' From here the statements change the type of existing columns instead of adding new ones.
        ' Any error from them, such as a missing column, is ignored in the same way, and the
        ' routine moves on.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN SMTPPort LONG"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN NicName TEXT(255)"
        ' 255 is the largest size a Jet TEXT column accepts, so these text columns are set to the
        ' maximum fixed length.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN SMTPServerName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN SmtpAccount TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN SmtpPassword TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN POP3ServerName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN Pop3Account TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN Pop3Password TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN Sender TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN address TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN dbPassword TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN FixedSubject TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN ServerName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN DatabaseName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'change field type
        CommandString = "ALTER TABLE ConnectRule " & _
        "ALTER COLUMN EditLockPwd TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD CcUse BIT"
        ' Because every statement touches a different column, these ADDs can come after the ALTER
        ' COLUMN block without affecting it.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD CCName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD CCEmail TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD SettingState INTEGER"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null1 BIT"
        ' The twenty BIT columns i_null1 to i_null20 are added one statement each, so a failure on
        ' one does not keep the rest from being created.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null2 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null3 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null4 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null5 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null6 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null7 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null8 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null9 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null10 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null11 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null12 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null13 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null14 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null15 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null16 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null17 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null18 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null19 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD i_null20 BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'v9 Add start
        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD OAuthConnect BIT"
        ' The four columns in this block follow the same rule of ignoring columns that are already
        ' present. RefreshToken is LONGTEXT, which the zero-length pass picks up as
        ' adLongVarWChar.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD OAuthProvider TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD RefreshToken LONGTEXT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE ConnectRule " & _
        "ADD TokenYMD TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()
        'v9 Add end

        'フィールドの空文字対応
        If SysFileType = 1 Then
            ' SysFileType 1 picks strCommonAppDataPath as the folder; any other value picks
            ' strAppDataPath. This call runs while con is still open, so the catalog works through
            ' a second connection to the same database.
            UpdateDBFieldNull(strCommonAppDataPath & "\regPRO.nbs", "ConnectRule")
        Else
            UpdateDBFieldNull(strAppDataPath & "\regPRO.nbs", "ConnectRule")
        End If

        ' The connection is closed last, after the catalog pass has closed its own connection.
        If Not con Is Nothing Then con.Close()
    End Sub


    '21. 日時予約送信設定
    '21.()日時予約送信設定調査 (2-2)
    '21.()日時予約送信設定反映
    Public Sub UpdateRsvFile()
        ' Same pattern as UpdateRegFile, applied to the TimeTable table behind
        ' setRsvConnectionString. Three columns are added with errors ignored, then
        ' UpdateRsvFieldNull enables zero-length strings on the table's text columns.
        Dim CommandString As String

        Dim con As OleDbConnection
        Dim sql As OleDbCommand

        'OLE DBプロバイダを使用
        con = New OleDbConnection(setRsvConnectionString())

        'データベースに接続
        On Error Resume Next
        ' Errors are ignored from here on, so an unreachable file or an existing column ends only
        ' that step quietly, not the routine.
        con.Open()

        'add field
        CommandString = "ALTER TABLE TimeTable " & _
        "ADD rsvRepeatPoint TEXT(10)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE TimeTable " & _
        "ADD rsvDNT BIT"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE TimeTable " & _
        "ADD rsvMailClass TINYINT"
        ' Of the three columns added, only rsvRepeatPoint is text. It is therefore the only new
        ' column the zero-length pass will change; the BIT and TINYINT columns are skipped.
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'フィールドの空文字対応
        If SysFileType = 1 Then
            ' Same folder choice as in UpdateRegFile: SysFileType 1 uses strCommonAppDataPath, and
            ' any other value uses strAppDataPath.
            UpdateRsvFieldNull(strCommonAppDataPath & "\rsvPRO.nbs", "TimeTable")
        Else
            UpdateRsvFieldNull(strAppDataPath & "\rsvPRO.nbs", "TimeTable")
        End If

        If Not con Is Nothing Then con.Close()

    End Sub

    '68. BitMailPROログファイルファイル  27.1.2
    Public Sub UpdateLogFile()
        ' Same pattern for the Log table behind setLogConnectionString. Both added columns are
        ' TEXT(255), so the UpdateLogFieldNull pass that follows covers them.
        Dim CommandString As String

        Dim con As OleDbConnection
        Dim sql As OleDbCommand

        'OLE DBプロバイダを使用
        con = New OleDbConnection(setLogConnectionString())

        'データベースに接続
        On Error Resume Next
        ' As in the other update routines, a failed Open or an existing column is skipped silently
        ' because errors are ignored from here to the end.
        con.Open()

        'add field
        CommandString = "ALTER TABLE Log " & _
        "ADD CcMailAddress TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'add field
        CommandString = "ALTER TABLE Log " & _
        "ADD CcAddressName TEXT(255)"
        sql = New OleDbCommand(CommandString, con)
        sql.ExecuteNonQuery()
        sql.Dispose()

        'フィールドの空文字対応
        If SysFileType = 1 Then
            UpdateLogFieldNull(strCommonAppDataPath & "\logPRO.nbs", "Log")
        Else
            UpdateLogFieldNull(strAppDataPath & "\logPRO.nbs", "Log")
        End If

        If Not con Is Nothing Then con.Close()

    End Sub

    '空文字許可 レジストリ
    Public Sub UpdateDBFieldNull(ByVal strMdbFile As String, ByVal strMdbTable As String)

        ' Walks the columns of strMdbTable in the database opened from setRegConnectionString. It
        ' sets Jet OLEDB:Allow Zero Length to True on adVarWChar (TEXT) and adLongVarWChar (long
        ' text) columns and leaves number, Yes/No and other types as they are. The first failure
        ' ends the loop: columns already changed keep the setting, later ones do not, and a single
        ' error message is shown.
        Dim cat As ADOX.Catalog
        Dim col As ADOX.Column = New ADOX.Column

        Try
            cat = New ADOX.Catalog
            ' Assigning a connection string to ActiveConnection makes ADOX open its own
            ' connection, which the Finally block closes.
            cat.ActiveConnection = setRegConnectionString()

            For Each col In cat.Tables(strMdbTable).Columns
                If col.Type = ADOX.DataTypeEnum.adVarWChar Or col.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                    col = cat.Tables(strMdbTable).Columns(col.Name)

                    ' The property name belongs to the Jet/ACE provider and must match it exactly,
                    ' or the lookup raises and the Catch block runs.
                    col.Properties("Jet OLEDB:Allow Zero Length").Value = True
                End If
            Next

        Catch ex As Exception
            ' Any error, including a table name that is not in the catalog, lands here. The
            ' routine shows one message and returns without rethrowing, so the caller carries on.
            MessageBox.Show("空文字列の許可時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' ActiveConnection is checked before closing so that a failed connect does not raise a
            ' second error inside Finally.
            If Not cat Is Nothing AndAlso Not cat.ActiveConnection Is Nothing Then cat.ActiveConnection.Close()
            cat = Nothing
            col = Nothing
        End Try

    End Sub


    '空文字許可 予約
    Public Sub UpdateRsvFieldNull(ByVal strMdbFile As String, ByVal strMdbTable As String)

        ' Same pass as UpdateDBFieldNull, but the catalog is opened from setRsvConnectionString.
        Dim cat As ADOX.Catalog
        Dim col As ADOX.Column = New ADOX.Column

        Try
            cat = New ADOX.Catalog
            cat.ActiveConnection = setRsvConnectionString()

            For Each col In cat.Tables(strMdbTable).Columns
                If col.Type = ADOX.DataTypeEnum.adVarWChar Or col.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                    col = cat.Tables(strMdbTable).Columns(col.Name)

                    col.Properties("Jet OLEDB:Allow Zero Length").Value = True
                End If
            Next

        Catch ex As Exception
            ' One message covers every kind of failure; the routine returns normally, so
            ' UpdateRsvFile goes on to close its connection.
            MessageBox.Show("空文字列の許可時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not cat Is Nothing AndAlso Not cat.ActiveConnection Is Nothing Then cat.ActiveConnection.Close()
            cat = Nothing
            col = Nothing
        End Try

    End Sub

    '空文字許可 ログ
    Public Sub UpdateLogFieldNull(ByVal strMdbFile As String, ByVal strMdbTable As String)

        ' Same pass as UpdateDBFieldNull, but the catalog is opened from setLogConnectionString.
        Dim cat As ADOX.Catalog
        Dim col As ADOX.Column = New ADOX.Column

        Try
            cat = New ADOX.Catalog
            cat.ActiveConnection = setLogConnectionString()

            For Each col In cat.Tables(strMdbTable).Columns
                If col.Type = ADOX.DataTypeEnum.adVarWChar Or col.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                    col = cat.Tables(strMdbTable).Columns(col.Name)

                    col.Properties("Jet OLEDB:Allow Zero Length").Value = True
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("空文字列の許可時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not cat Is Nothing AndAlso Not cat.ActiveConnection Is Nothing Then cat.ActiveConnection.Close()
            cat = Nothing
            col = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns a code for the type of column tmpFieldName in table tmpTableName of the database
    ''' file tmpTableFileName: 3 when the reader reports System.Int32, 11 for System.Boolean, and 0
    ''' for any other type. A field name that matches nothing, or an error before the match, leaves
    ''' the default 0, so 0 also means not found. Example: a Yes/No column is reported as Boolean,
    ''' giving 11.
    ''' </summary>
    Public Function SelectFieldType(ByRef tmpTableFileName As String, ByRef tmpTableName As String, ByRef tmpFieldName As String, ByRef tmpVerFlag As Short) As Short
        Dim i As Integer
        Dim strFieldType As String
        'ADO オブジェクト変数
        Dim ADOcn As OleDbConnection
        Dim ADOcm As OleDbCommand
        Dim ADOdr As OleDbDataReader

        Dim ConnectionString As String = Nothing
        'OLE DBプロバイダを使用
        ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & tmpTableFileName.Trim & ";" & "Jet OLEDB:Database Password=" & dbPassword & ";"
        ADOcn = New OleDbConnection(ConnectionString)

        Try

            'データベースに接続
            ADOcn.Open()

            '必要フィールドのみレコードセットに設定
            ADOcm = New OleDbCommand("SELECT * FROM [" & tmpTableName & "]", ADOcn)

            'Execute メソッドで全てのレコードを返す SQL ステートメントを実行します
            ADOdr = ADOcm.ExecuteReader

            'ADO レコードセットのフィールド数分ループします
            For i = 0 To ADOdr.FieldCount - 1
                '照合したら
                If ADOdr.GetName(i) = tmpFieldName Then
                    ' The first column whose name equals tmpFieldName decides the result, and Exit
                    ' For ends the search there.
                    strFieldType = ADOdr.GetFieldType(i).ToString
                    If strFieldType = "System.Int32" Then
                        SelectFieldType = 3
                    ElseIf strFieldType = "System.Boolean" Then
                        SelectFieldType = 11
                    Else
                        SelectFieldType = 0
                    End If
                    Exit For
                End If
            Next

            'ADO レコードセットのクローズ
            ADOdr.Close()

            'ADO レコードセット オブジェクトのクローズ
            ADOdr.Close()

        Catch ex As Exception
            ' On any error a message is shown and the function returns whatever value was already
            ' set, normally 0.
            MessageBox.Show("フィールドのデータ型取得の際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'データベースとの接続を閉じる
            If Not ADOcn Is Nothing Then ADOcn.Close()
        End Try

    End Function

    Public Function VerifiedSubject(ByVal OrgSubject As String) As String
        ' The function starts with the whole input, so a subject without line breaks comes back
        ' unchanged and untrimmed.
        VerifiedSubject = OrgSubject
        Try
            ' The subject is cut at the first CRLF pair, then at any bare CR, then at any bare LF,
            ' with trailing spaces trimmed each time. Example: "Hello " followed by CRLF and
            ' "World" has the CRLF at position 7, so Mid takes characters 1 to 6, giving "Hello ",
            ' and RTrim gives "Hello".
            If InStr(OrgSubject, vbCrLf) > 0 Then
                VerifiedSubject = RTrim(Mid(OrgSubject, 1, InStr(OrgSubject, vbCrLf) - 1))
            End If
            ' The later checks work on the already shortened value and catch a lone CR or LF that
            ' comes before, or without, a CRLF. Example: "A", LF, "B", CRLF, "C" is first cut to
            ' "A", LF, "B", and then to "A".
            If InStr(VerifiedSubject, Chr(13)) > 0 Then
                VerifiedSubject = RTrim(Mid(VerifiedSubject, 1, InStr(VerifiedSubject, Chr(13)) - 1))
            End If
            If InStr(VerifiedSubject, Chr(10)) > 0 Then
                VerifiedSubject = RTrim(Mid(VerifiedSubject, 1, InStr(VerifiedSubject, Chr(10)) - 1))
            End If
        Catch ex As Exception
            ' Any failure returns the original subject untouched.
            VerifiedSubject = OrgSubject
        End Try
    End Function

End Module
