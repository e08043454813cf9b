Imports System.Data.Common

Partial Class FBase

    ''' <summary>
    ''' 送信先一覧の読み込み。選択中の送信設定の送信先テーブルを dtSetDGV.Tables("SendList") に読み込み、
    ''' DataGridView1 に表示する。列は SENDCHECK、SENDTEST(テスト送信列がある場合)、ID、EMAIL、NAME、
    ''' COMPANY、DIVISION、TITLE、EXCLUDE、REPLYCHECK、ATTACH1-3 の順(設定の無い列は省く)で、その後に
    ''' 挿入文字の列が元の列名のまま続く。戻り値 0:正常 -1:エラー
    ''' </summary>
    Function set_dtSetDGV() As Short

        Dim MyConnect As DbConnection = Nothing
        Dim da As DbDataAdapter
        Dim strSQL As String
        ' 30, 40, 50 は MakeSqlString と同じく列名を括弧で囲まない。別名は大文字のまま返るよう " で囲む
        Dim L As String = "["
        Dim R As String = "]"
        Dim Q As String = ""
        If dbFileTypeFlag = 30 Or dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
            L = ""
            R = ""
            Q = """"
        End If

        Try
            Dim cols As New List(Of String)
            cols.Add(L & refSendCheck & R & " AS " & Q & "SENDCHECK" & Q)
            If refTestSend.Length > 0 Then cols.Add(L & refTestSend & R & " AS " & Q & "SENDTEST" & Q)
            ' refIDNo gets no L and R, either here or in ORDER BY, so it is used exactly as
            ' stored.
            cols.Add(refIDNo & " AS " & Q & "ID" & Q)
            cols.Add(L & refEmail & R & " AS " & Q & "EMAIL" & Q)
            cols.Add(L & refName & R & " AS " & Q & "NAME" & Q)
            If refCompany.Length > 0 Then cols.Add(L & refCompany & R & " AS " & Q & "COMPANY" & Q)
            If refDepartment.Length > 0 Then cols.Add(L & refDepartment & R & " AS " & Q & "DIVISION" & Q)
            If refTitle.Length > 0 Then cols.Add(L & refTitle & R & " AS " & Q & "TITLE" & Q)
            If refExclude.Length > 0 Then cols.Add(L & refExclude & R & " AS " & Q & "EXCLUDE" & Q)
            If refReplyCheck.Length > 0 Then cols.Add(L & refReplyCheck & R & " AS " & Q & "REPLYCHECK" & Q)
            If refAttach1.Length > 0 Then cols.Add(L & refAttach1 & R & " AS " & Q & "ATTACH1" & Q)
            If refAttach2.Length > 0 Then cols.Add(L & refAttach2 & R & " AS " & Q & "ATTACH2" & Q)
            If refAttach3.Length > 0 Then cols.Add(L & refAttach3 & R & " AS " & Q & "ATTACH3" & Q)
            '挿入文字の列は元の列名のまま
            For i As Integer = 0 To InsertMax
                If refiStr(i).Length > 0 Then cols.Add(L & refiStr(i) & R)
            Next

            ' Table and column names are joined into the SQL text verbatim, so they must already
            ' be valid for the selected database type.
            strSQL = "SELECT " & String.Join(", ", cols) & " FROM " & refTableName & " ORDER BY " & refIDNo

            strCnString = setConnectionString()         'コネクション文字列生成関数
            ' Flags 40 and 50 take the ODBC classes and every other flag takes OLE DB.
            ' execMemberTable makes the same choice.
            If dbFileTypeFlag = 40 Or dbFileTypeFlag = 50 Then
                MyConnect = New Odbc.OdbcConnection(strCnString)
                da = New Odbc.OdbcDataAdapter(strSQL, MyConnect)
            Else
                MyConnect = New OleDb.OleDbConnection(strCnString)
                da = New OleDb.OleDbDataAdapter(strSQL, MyConnect)
            End If
            MyConnect.Open()

            '前の送信設定の列が残らないよう表を作り直す
            If dtSetDGV.Tables.Contains("SendList") Then dtSetDGV.Tables.Remove("SendList")
            ' Fill builds SendList from the result schema, so the grid's columns follow the order
            ' in which cols was built.
            da.Fill(dtSetDGV, "SendList")

            ' Assigning the table raises DataGridView1_DataSourceChanged, which attaches the
            ' row-deleting handler to this new table.
            DataGridView1.DataSource = dtSetDGV.Tables("SendList")
            set_dtSetDGV = 0

        Catch
            ' If Fill fails after the Remove, dtSetDGV has no SendList table, so isMemberShown
            ' reports that no send setting is selected.
            MessageBox.Show("送信先データ取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            set_dtSetDGV = -1
        Finally
            ' MyConnect is still Nothing when the failure comes before a connection is created,
            ' for example in setConnectionString.
            If MyConnect IsNot Nothing Then
                MyConnect.Close()
            End If
        End Try

    End Function

End Class
