' Handles the send-list screen of the form: adding a database record from the current grid cell,
' laying out the grid and the sent-mail list, counting records, switching to another send setting,
' and checking for duplicate IDs. Each database method builds its own connection from
' setConnectionString, using ODBC when dbFileTypeFlag is 40 or 50 and OLE DB otherwise, and closes
' it in a Finally block. All the SQL is assembled from shared fields such as refTableName, refIDNo
' and refSendCheck, so those fields must hold the active setting's names before any query runs.
' SelectRule_SelectedIndexChanged drives the main sequence: it looks up the setting, checks the
' data file, runs CheckID, reloads the grid through set_dtSetDGV and then shows the counts.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports System.Data.Common

Partial Friend Class FBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a record that holds only the current cell's value, placed in the database column
    ''' mapped from the grid column, and makes sure the record gets an ID. It first inserts the
    ''' value alone; if that throws, it inserts again with an explicit ID of the previous maximum
    ''' plus one. If the maximum ID has not changed after the insert, it assigns that ID with an
    ''' UPDATE. The grid is reloaded afterwards.
    ''' </summary>
    Private Sub DataGridViewRowAdd() 'レコード追加

        ' Typed as the base DbConnection so the rest of the method works the same with either
        ' provider.
        Dim MyConnect As DbConnection = Nothing
        Dim ocmd As DbCommand

        ' Flags 40 and 50 use ODBC and every other flag value uses OLE DB; getRecordCount and
        ' CheckID choose the provider the same way.
        If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
            MyConnect = New Odbc.OdbcConnection
            ocmd = New OdbcCommand
        Else
            MyConnect = New OleDb.OleDbConnection
            ocmd = New OleDbCommand
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            MyConnect.ConnectionString = setConnectionString()
            ocmd.Connection = MyConnect
            MyConnect.Open()

            Dim i As Integer        'カレントのセル列インデックス
            ' CurrentCell must be set; if it is Nothing the exception goes to the outer Catch and
            ' the error message is shown.
            i = DataGridView1.CurrentCell.ColumnIndex
            Dim sColumnName As String
            sColumnName = DataGridView1.Columns.Item(i).Name.ToString
            Dim sCName As String = ""
            Dim lngCngValue As Long
            Dim cValueType As String
            Dim lngNowValue As Long

            ' The grid column name is matched without regard to case and translated into the
            ' table's real column name held in the ref fields.
            Select Case sColumnName.ToUpper
                Case "ID"
                    ' Leaving here still runs the Finally block that closes the connection, but
                    ' skips the grid reload, so the cursor is reset here.
                    Me.Cursor = Cursors.Default
                    Exit Sub 'ID値の追加は禁止
                Case "SENDCHECK"
                    sCName = refSendCheck
                Case "SENDTEST"
                    sCName = refTestSend
                Case "EMAIL"
                    sCName = refEmail
                Case "NAME"
                    sCName = refName
                Case "COMPANY"
                    sCName = refCompany
                Case "DIVISION"
                    sCName = refDepartment
                Case "TITLE"
                    sCName = refTitle
                Case "EXCLUDE"
                    sCName = refExclude
                Case "REPLYCHECK"
                    sCName = refReplyCheck
                Case "ATTACH1"
                    sCName = refAttach1
                Case "ATTACH2"
                    sCName = refAttach2
                Case "ATTACH3"
                    sCName = refAttach3
                ' Any other column is looked up case-sensitively among the 20 entries refiStr(0)
                ' to refiStr(19); if none matches, sCName stays "".
                Case Else
                    Dim ii As Integer = 0
                    For ii = 0 To 19
                        If sColumnName = refiStr(ii) Then
                            sCName = refiStr(ii)
                        End If
                    Next
            End Select

            ' レコードの数を取得しておく
            Try
                ' On an empty table Max returns DBNull, and assigning it to a Long throws, so the
                ' Catch sets the previous maximum to 0 and the next ID becomes 1.
                ocmd.CommandText = "SELECT Max(" & refIDNo & ") FROM " & refTableName
                lngCngValue = ocmd.ExecuteScalar
            Catch ex As Exception
                lngCngValue = 0
            End Try

            'データ型を調べる（1/3）。数値の場合、クォートを付けずにINSERT文を作成
            cValueType = DataGridView1.CurrentCell.Value.GetType().ToString

            ' The first attempt leaves the ID column to the database and supplies only the value
            ' column.
            Try
                '数値（1/3）
                If cValueType = "System.String" Then
                    '文字列
                    ocmd.CommandText = "INSERT INTO " & refTableName & " (" & sCName & ")" _
                                        & " VALUES ('" & DataGridView1.CurrentCell.Value.ToString.Replace("'", "''") & "')"
                Else
                    '数値
                    ocmd.CommandText = "INSERT INTO " & refTableName & " (" & sCName & ")" _
                                        & " VALUES (" & DataGridView1.CurrentCell.Value.ToString & ")"
                End If

                ocmd.ExecuteNonQuery()

            Catch ex As Exception
                '数値（2/3）
                If cValueType = "System.String" Then
                    '文字列
                    ocmd.CommandText = "INSERT INTO " & refTableName & " (" & refIDNo & "," & sCName & ")" _
                                        & " VALUES (" & lngCngValue + 1 & ",'" & DataGridView1.CurrentCell.Value.ToString.Replace("'", "''") & "')"
                Else
                    '数値
                    ocmd.CommandText = "INSERT INTO " & refTableName & " (" & refIDNo & "," & sCName & ")" _
                                        & " VALUES (" & lngCngValue + 1 & "," & DataGridView1.CurrentCell.Value.ToString & ")"
                End If

                ' The fallback supplies the ID itself, for example 42 when the previous maximum
                ' was 41; if this insert also fails, the exception reaches the outer Catch.
                ocmd.ExecuteNonQuery()
            End Try



            ' レコードの数を再度取得
            Try
                ' The maximum is read again so it can be compared with the value taken before the
                ' insert.
                ocmd.CommandText = "SELECT Max(" & refIDNo & ") FROM " & refTableName
                lngNowValue = ocmd.ExecuteScalar
            Catch ex As Exception
                lngNowValue = 0
            End Try

            'レコード追加後の判定
            If lngCngValue = lngNowValue Then
                'ADDしたにも関わらずレコード数が同じということは数値設定が文字として解釈されている為もう一度UPDATEする(3月3日)
                If cValueType = "System.String" Then
                    ' For example, the maximum was 41 before and is still 41, so the first insert
                    ' stored the row without an ID, and the row is now given ID 42.
                    ocmd.CommandText = "UPDATE " & refTableName & " SET " & refIDNo & " = " & lngCngValue + 1 _
                                & " WHERE " & refIDNo & " IS NULL AND " & sCName & "='" _
                                & DataGridView1.CurrentCell.Value.ToString.Replace("'", "''") & "'"
                Else
                    ocmd.CommandText = "UPDATE " & refTableName & " SET " & refIDNo & " = " & lngCngValue + 1 _
                                & " WHERE " & refIDNo & " IS NULL AND " & sCName & "=" _
                                & DataGridView1.CurrentCell.Value.ToString
                End If
                ' Every row with a NULL ID and this value receives the same ID. The value is
                ' compared in the same form in which it was inserted.
                ocmd.ExecuteNonQuery()
            End If

        Catch
            ' Reached by any failure in opening the connection, reading the current cell, or the
            ' fallback insert or UPDATE.
            MessageBox.Show("新規のレコードを追加する際にエラーが発生しました。" & vbCrLf & "IDや入力した値が登録されているか確認してください。" & vbCrLf & "尚、正しく登録されていない場合データベースに直接追加してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing in Finally also covers the early exit for the ID column.
            If MyConnect IsNot Nothing Then
                MyConnect.Close()
            End If
        End Try


        ' The grid is reloaded after every attempt, successful or not, so it shows what the
        ' database now holds.
        Dim rtn As Short = set_dtSetDGV        'DataSetデータセット（1/3）
        If rtn <> 0 Then

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Gives the grid and the sent-mail list the same rectangle below a fixed top band; with an
    ''' 800x600 client area both get bounds (0, 86, 800, 514).
    ''' </summary>
    Private Sub FBase_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'リサイズ
        Dim frmSize As Size = Me.ClientSize
        Const PADDINGY As Short = 86
        DataGridView1.SetBounds(0, PADDINGY, frmSize.Width, frmSize.Height - PADDINGY, BoundsSpecified.All)
        SendMailList.SetBounds(0, PADDINGY, frmSize.Width, frmSize.Height - PADDINGY, BoundsSpecified.All)
        SendMailList.MultiSelect = False
        ' The column headers and widths are reapplied on every resize.
        SendListControl()
    End Sub

    ''' <summary>
    ''' Sets headers and widths of the sent-mail list by privacy level. At level 1 there is no EMail
    ''' header and columns 7 and 8 are hidden with zero width; otherwise EMail sits at index 4 and
    ''' columns 8 and 9 are hidden. The list needs at least 9 columns at level 1 and 10 at other
    ''' levels.
    ''' </summary>
    Private Sub SendListControl()
        If refPrivacyLevel = 1 Then
            With SendMailList.Columns
                .Item(0).Text = "No." : .Item(0).Width = 70
                .Item(1).Text = "SendTime" : .Item(1).Width = 140
                .Item(2).Text = "ErrorCode" : .Item(2).Width = 80
                .Item(3).Text = "ID" : .Item(3).Width = 70
                .Item(4).Text = "Name" : .Item(4).Width = 140
                .Item(5).Text = "Company" : .Item(5).Width = 155
                .Item(6).Text = "Subject" : .Item(6).Width = 210
                .Item(7).Width = 0
                .Item(8).Width = 0
            End With
        Else
            With SendMailList.Columns
                .Item(0).Text = "No." : .Item(0).Width = 70
                .Item(1).Text = "SendTime" : .Item(1).Width = 140
                .Item(2).Text = "ErrorCode" : .Item(2).Width = 80
                .Item(3).Text = "ID" : .Item(3).Width = 70
                .Item(4).Text = "EMail" : .Item(4).Width = 245
                .Item(5).Text = "Name" : .Item(5).Width = 140
                .Item(6).Text = "Company" : .Item(6).Width = 155
                .Item(7).Text = "Subject" : .Item(7).Width = 210
                .Item(8).Width = 0
                .Item(9).Width = 0
            End With
        End If
    End Sub
    '再描画用
    Private Sub getRecordCount()

        ' Counts all rows and the rows whose send-check column is true, then writes "target /
        ' total" to InformationLabel.
        Dim MyConnect As DbConnection = Nothing

        Try

            ' Also stores the connection string in the shared strCnString field.
            strCnString = setConnectionString()         'コネクション文字列生成関数

            Dim ocmd As DbCommand
            If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                MyConnect = New Odbc.OdbcConnection(strCnString)
                ocmd = New OdbcCommand
            Else
                MyConnect = New OleDb.OleDbConnection(strCnString)
                ocmd = New OleDbCommand
            End If

            ocmd.Connection = MyConnect
            MyConnect.Open()
            Dim strSQL As String
            'sendlist取得
            strSQL = "SELECT COUNT(*) FROM " & refTableName
            ocmd.CommandText = strSQL
            ' The scalar result is converted implicitly to String for use in the label text.
            Dim strCount As String = ocmd.ExecuteScalar

            Dim strCounTrue As String
            Dim strOleDbSQL As String
            Dim strSQLSelective As String
            Dim strMySQLSelective As String
            Dim strOdbcSqlSelective As String

            'レコード数用
            Select Case dbFileTypeFlag
                ' Only the literal for "true" and the column quoting differ by flag: bracketed
                ' =True for 0, 1, 20 and 21; unbracketed =1 for 30 and 40; =TRUE for 50; bracketed
                ' =1 for any other flag, such as 10 or 11.
                Case 0, 1                            'access
                    strOleDbSQL = "SELECT Count(*) FROM " & refTableName & " WHERE [" & refSendCheck & "]=True;"
                    ocmd.CommandText = strOleDbSQL
                Case 20, 21                        '20 mysql ver4用
                    strMySQLSelective = "SELECT Count(*) FROM " & refTableName & " WHERE [" & refSendCheck & "]=True"
                    ocmd.CommandText = strMySQLSelective
                Case 30                            'sqlserver
                    strSQLSelective = "SELECT Count(*) FROM " & refTableName & " WHERE " & refSendCheck & "=1"
                    ocmd.CommandText = strSQLSelective
                Case 40                            '四次元
                    strOdbcSqlSelective = "SELECT Count(*) FROM " & refTableName & " WHERE " & refSendCheck & "=1"
                    ocmd.CommandText = strOdbcSqlSelective
                Case 50
                    strOdbcSqlSelective = "SELECT Count(*) FROM " & refTableName & " WHERE " & refSendCheck & "=TRUE"
                    ocmd.CommandText = strOdbcSqlSelective
                Case Else
                    Dim strOleDbSQL9 As String = "SELECT Count(*) FROM " & refTableName & " WHERE [" & refSendCheck & "]=1"
                    ocmd.CommandText = strOleDbSQL9
            End Select
            strCounTrue = ocmd.ExecuteScalar
            ' With 12 checked rows out of 350, the label ends with "12 / 350".
            InformationLabel.Text = "送信対象数/レコード総数 ---> " + strCounTrue + " / " + strCount
        Catch
            ' Any failure leaves the label text as it was.
            MessageBox.Show("レコード数取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If MyConnect IsNot Nothing Then
                MyConnect.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Switches the screen to editable grid mode, resets search fields and menus, then loads and
    ''' validates the chosen send setting. The setting lookup runs first, and the checks after it
    ''' read dbFileTypeFlag, tableFileName and the ref names. Loading stops with a message if the
    ''' data file is missing or IDs are duplicated.
    ''' </summary>
    Private Sub SelectRule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectRule.SelectedIndexChanged

        Dim rtn As Short = 0

        Try

            ' Cleared first so a blank or failed selection does not keep the previous setting
            ' name.
            strSettingName = ""
            DataGridView1.Visible = True
            FBaseStateFlag = 0 '表示区分用フラグをセット      0:DataGridView 3:SendMailList 

            SendMailList.Visible = False
            SearchColumn.Visible = True
            SearchKey.Visible = True
            SearchColumn2.Visible = True
            SearchKey2.Visible = True
            SearchJoin.Visible = True
            SearchButton.Visible = True
            SearchColumn.Text = ""
            SearchKey.Text = ""
            SearchColumn2.Text = ""
            SearchKey2.Text = ""
            ' An index of -1 leaves no join operator selected.
            SearchJoin.SelectedIndex = -1
            ShowAllButton.Visible = True
            InformationLabel.Visible = True


            'メニュー初期化
            'すべてチェック
            mnuAllCheck.Enabled = True
            'チェックオフ
            mnuCheckOff.Enabled = True
            '検索チェックON
            mnuSearchCheck.Enabled = True
            '検索チェックOFF
            mnuSearchCheckOff.Enabled = True
            '検索トグルチェック
            mnuSearchExpectCheck.Enabled = True
            '検索トグルチェック
            mnuSearchExpectCheckOff.Enabled = True
            '返信チェックOFF
            mnuReplyCheckOff.Enabled = False
            'メールアドレスを重複のないものにする
            mnuDuplicationCheck.Enabled = True

            InformationLabel.Location = New Point(9, 60)
            InformationLabel.Size = New Drawing.Size(313, 20)
            InformationLabel.Font = New Font("Meiryo UI", 9)

            ProgressBar1.Visible = False

            ' DataGridViewの編集を許可する
            DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter
            DataGridView1.ReadOnly = False

            DNT = False

            ' A setting is looked up only when an item is actually selected in the list.
            If SelectRule.SelectedIndex >= 0 Then
                strSettingName = SelectRule.Text
                rtn = getAccountTableName(strSettingName)
            End If

            If Not String.IsNullOrEmpty(SelectRule.Text) Then

                Select Case dbFileTypeFlag
                    ' Flags 0, 1, 10 and 11 are file-based, so the file must exist before any
                    ' query runs.
                    Case 0, 1, 10, 11
                        If Not File.Exists(tableFileName) Then
                            MessageBox.Show("送信設定で指定したデータファイルが存在しないためこの設定は利用できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                End Select

                'IDの確認しなければならない
                Dim err As Integer
                ' CheckID returns how many IDs exceed the number of distinct IDs; for example, 100
                ' IDs with 98 distinct values gives 2 and loading stops. If CheckID fails it shows
                ' its own message and returns 0, so loading continues.
                err = CheckID()
                If err > 0 Then
                    'IDが重複している可能性があります
                    MessageBox.Show("IDが重複している可能性があります。" & vbCrLf & "この状態では正常に動作しませんのでIDをユニークな値に変更してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor

                'SendList再表示
                rtn = set_dtSetDGV        'DataSetデータセット（1/3）
                ' The counts and search controls are updated only when set_dtSetDGV returns 0.
                If rtn = 0 Then

                    'EMail数を取得し
                    Dim dw5 As DataView = New DataView(dtSetDGV.Tables("SendList"), "SENDCHECK=1", "", DataViewRowState.CurrentRows)
                    InformationLabel.Text = "送信対象数/レコード総数 ---> " & dw5.Count & " / " & dtSetDGV.Tables("SendList").Rows.Count
                    InformationLabel.ForeColor = Color.Black
                    TrueCount = dw5.Count
                    Call setSearchColumnItems()
                    mnuReplyCheckOff.Enabled = dtSetDGV.Tables("SendList").Columns.Contains("REPLYCHECK")

                    ' The test-send count is computed only when the second column is SENDTEST;
                    ' otherwise TestTrueCount keeps its earlier value.
                    If dtSetDGV.Tables("SendList").Columns(1).ToString = "SENDTEST" Then
                        Dim dw6 As DataView = New DataView(dtSetDGV.Tables("SendList"), "SENDTEST=1", "", DataViewRowState.CurrentRows)
                        TestTrueCount = dw6.Count
                    End If

                    SendMailList.Visible = False    '送信されたリストの方のコントロールですね
                    SearchColumn.Enabled = True
                    SearchKey.Enabled = True
                    ' Only the first search pair is enabled after loading; the second pair and the
                    ' join selector start disabled.
                    SearchColumn2.Enabled = False
                    SearchKey2.Enabled = False
                    SearchJoin.Enabled = False
                    SearchButton.Enabled = True

                End If

            End If

            ' Reached whenever no early exit was taken, including when the setting text is empty
            ' or the load returned nonzero.
            SendListControl()

        Catch
            MessageBox.Show("送信設定の読み込みの際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit, including the Exit Sub calls above and any error, which is
            ' caught and reported with a message.
            Me.Cursor = Cursors.Default
        End Try

    End Sub   'セレクトルール変更

    ''' <summary>
    ''' Returns the number of surplus rows sharing an ID, found as the count of non-null IDs minus
    ''' the count of distinct non-null IDs. Count on a column skips NULLs, and the grouped subquery
    ''' yields one row per ID value. For IDs 1, 2, 2, 3 and NULL, the result is 4 - 3 = 1.
    ''' </summary>
    Public Function CheckID() As Short

        Dim MyConnect As DbConnection = Nothing

        Try

            ' Also stores the connection string in the shared strCnString field.
            strCnString = setConnectionString()         'コネクション文字列生成関数

            Dim ocmd As DbCommand
            If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                MyConnect = New Odbc.OdbcConnection(strCnString)
                ocmd = New OdbcCommand
            Else
                MyConnect = New OleDb.OleDbConnection(strCnString)
                ocmd = New OleDbCommand
            End If

            ocmd.Connection = MyConnect
            MyConnect.Open()
            Dim strSQL As String
            'sendlist取得
            strSQL = "SELECT Count(" & refIDNo & ") FROM " & refTableName
            ocmd.CommandText = strSQL
            Dim strCount As String = ocmd.ExecuteScalar

            Dim strCounTrue As String = Nothing
            Dim strSQLSelective As String
            Dim strOleDbSQL As String
            Dim strMySQLSelective As String
            Dim strOdbcSqlSelective As String

            'レコード数用
            Select Case dbFileTypeFlag
                ' The variants differ only in syntax: a trailing semicolon for flags 0 and 1, and
                ' no AS before the alias for flag 30.
                Case 0, 1                            'access
                    strOleDbSQL = "SELECT Count(T1." & refIDNo & ") FROM " _
                                           & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") AS T1;"
                    ocmd.CommandText = strOleDbSQL
                Case 20, 21                        '20 mysql ver4用
                    strMySQLSelective = "SELECT Count(T1." & refIDNo & ") FROM " _
                        & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") AS T1"
                    ocmd.CommandText = strMySQLSelective
                Case 30                             'sqlserver
                    strSQLSelective = "SELECT Count(T1." & refIDNo & ") FROM " _
                        & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") T1"
                    ocmd.CommandText = strSQLSelective
                Case 40                             '四次元
                    strOdbcSqlSelective = "SELECT Count(T1." & refIDNo & ") FROM " _
                        & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") AS T1"
                    ocmd.CommandText = strOdbcSqlSelective
                Case 50
                    strOdbcSqlSelective = "SELECT Count(T1." & refIDNo & ") FROM " _
                       & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") AS T1"
                    ocmd.CommandText = strOdbcSqlSelective
                Case Else
                    Dim strOleDbSQL9 As String =
                        "SELECT Count(T1." & refIDNo & ") FROM " _
                               & "(SELECT " & refIDNo & " FROM " & refTableName & " GROUP BY " & refIDNo & ") AS T1"
                    ocmd.CommandText = strOleDbSQL9
            End Select

            strCounTrue = ocmd.ExecuteScalar

            ' Both strings are converted to numbers implicitly; if any step fails, the Catch shows
            ' a message and the function returns its default of 0.
            CheckID = strCount - strCounTrue

        Catch
            '取得できない場合エラー(ID属性が無い）と判断して重複判定をしない
            MessageBox.Show("レコード数取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If MyConnect IsNot Nothing Then
                MyConnect.Close()
            End If
        End Try

    End Function

End Class
