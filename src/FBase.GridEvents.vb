Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.Common

Partial Class FBase

    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '||
    '|| 送信先一覧（送信設定名選択・検索欄・DataGridView1 の編集）とファイルメニュー
    '||
    '||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||

    '送信設定名は一覧から選ぶ（手入力は消す）
    Private Sub SelectRule_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectRule.TextUpdate
        ' Clearing on every TextUpdate discards typed characters, so SelectRule can only hold a
        ' value chosen from the list.
        SelectRule.Text = ""
    End Sub

    '検索項目の列番号（検索の型判定に使う）
    Private Sub SearchColumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchColumn.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is chosen, and that -1 is stored as it is.
        ColIndex = SearchColumn.SelectedIndex
        If SearchJoin.Text = "TO" Then SearchColumn2.SelectedIndex = SearchColumn.SelectedIndex
    End Sub

    Private Sub SearchColumn2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchColumn2.SelectedIndexChanged
        ColIndex2 = SearchColumn2.SelectedIndex
    End Sub

    '検索キーを入力すると2番目の条件を結合できる
    Private Sub SearchKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchKey.TextChanged
        ' Clearing the key disables SearchJoin but leaves its text and the second search controls
        ' as they were.
        SearchJoin.Enabled = (SearchKey.Text <> "")
    End Sub

    'AND/OR:2番目の項目とキー　TO:同じ項目の範囲（2番目のキーのみ）
    Private Sub SearchJoin_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchJoin.SelectedIndexChanged, SearchJoin.TextChanged
        ' Because TextChanged is also handled, typed text that exactly matches AND, OR or TO
        ' switches modes as well. Any other text, including empty, disables both second-field
        ' controls.
        Select Case SearchJoin.Text
            Case "AND", "OR"
                SearchColumn2.Enabled = True
                SearchKey2.Enabled = True
            Case "TO"
                ' Copying the index before disabling runs SearchColumn2_SelectedIndexChanged,
                ' which keeps ColIndex2 equal to ColIndex.
                SearchColumn2.SelectedIndex = SearchColumn.SelectedIndex
                SearchColumn2.Enabled = False
                SearchKey2.Enabled = True
            Case Else
                SearchColumn2.Enabled = False
                SearchKey2.Enabled = False
        End Select
    End Sub

    '検索項目リストを送信先一覧の列名で作る
    Private Sub setSearchColumnItems()
        ' dtSetDGV must contain SendList here, because Tables(name) returns Nothing otherwise.
        ' Both lists are rebuilt in column order, so an index from either list is a column
        ' position in SendList.
        SearchColumn.Items.Clear()
        SearchColumn2.Items.Clear()
        For Each col As DataColumn In dtSetDGV.Tables("SendList").Columns
            SearchColumn.Items.Add(col.ColumnName)
            SearchColumn2.Items.Add(col.ColumnName)
        Next
    End Sub

    'チェック欄の変更は送信先テーブルへ、新しい行は DataGridViewRowAdd で追加
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Edits are ignored while FBaseStateFlag is non-zero, and header cells (RowIndex -1) are
        ' skipped.
        If FBaseStateFlag <> 0 Or e.RowIndex < 0 Then Exit Sub
        '一覧の読み直しで表を差し替える時、前の表の編集中のセルが確定されても書き込まない
        Dim drv As DataRowView = TryCast(DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If drv Is Nothing OrElse drv.Row.Table IsNot dtSetDGV.Tables("SendList") Then Exit Sub
        Dim id As Object = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
        ' A missing ID means the row has not yet been written to the send-list table, so it goes
        ' to DataGridViewRowAdd instead of being updated.
        If id Is Nothing OrElse IsDBNull(id) Then
            '編集を終えてから、その値のセルをカレントにして追加する（追加後に一覧を読み直す）
            Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)
            ' BeginInvoke defers the call until this event returns, so the grid finishes
            ' committing the edit before CurrentCell moves and the list is reloaded.
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 DataGridView1.CurrentCell = cell
                                                 DataGridViewRowAdd()
                                             End Sub))
            Exit Sub
        End If
        ' An unset checkbox can hold DBNull. The checks below treat DBNull as False rather than
        ' passing it to CBool, which would throw.
        Dim value As Object = DataGridView1(e.ColumnIndex, e.RowIndex).Value
        ' Only the two check columns are written back here. Edits to other columns of existing
        ' rows change only the in-memory table.
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "SENDCHECK"
                ' blnReload is False, so the grid and its current cell stay as they are. The
                ' single ID is wrapped in an array so execMemberTable binds it to the ?
                ' placeholder.
                Call setMemberCheck(refSendCheck, Not IsDBNull(value) AndAlso CBool(value), New Object() {id}, False)
            Case "SENDTEST"
                Call setMemberCheck(refTestSend, Not IsDBNull(value) AndAlso CBool(value), New Object() {id}, False)
        End Select
    End Sub

    '送信先一覧の表が替わったら、その表の行の削除を送信先テーブルへ書く処理をつなぐ
    Private Sub DataGridView1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DataSourceChanged
        If Not dtSetDGV.Tables.Contains("SendList") Then Exit Sub
        ' Removing before adding leaves one subscription when a view of the same table is assigned
        ' again, as the duplicate check does. RemoveHandler on a handler that is not attached does
        ' nothing.
        RemoveHandler dtSetDGV.Tables("SendList").RowDeleting, AddressOf SendList_RowDeleting
        AddHandler dtSetDGV.Tables("SendList").RowDeleting, AddressOf SendList_RowDeleting
    End Sub

    '行の削除（DataGridView1_KeyUp で許可された時）は送信先テーブルからも削除
    Private Sub SendList_RowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        ' Rows without an ID exist only in the grid, so deleting them needs no database call.
        If FBaseStateFlag <> 0 OrElse IsDBNull(e.Row("ID")) Then Exit Sub
        ' The record count is refreshed only when the DELETE succeeds. On failure execMemberTable
        ' has already shown its message.
        If execMemberTable("DELETE FROM " & refTableName & " WHERE " & refIDNo & "=?", New Object() {e.Row("ID")}) = 0 Then
            Call getRecordCount()
        End If
    End Sub

    '全データを送信対象として選択／解除
    Private Sub mnuAllCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllCheck.Click, mnuCheckOff.Click
        ' isMemberShown shows its own message, so callers only need to exit.
        If Not isMemberShown() Then Exit Sub
        ' Both menu items share this handler. mnuAllCheck passes True and mnuCheckOff passes
        ' False, and ids = Nothing updates every row with one UPDATE that has no WHERE.
        Call setMemberCheck(refSendCheck, sender Is mnuAllCheck, Nothing, True)
    End Sub

    '検索結果を送信対象として選択／解除
    Private Sub mnuSearchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchCheck.Click, mnuSearchCheckOff.Click
        If Not isMemberShown() Then Exit Sub
        ' getSearchID has already told the user when no search view is shown, and it returns
        ' Nothing in that case.
        Dim ids As List(Of Object) = getSearchID(True)
        If ids Is Nothing Then Exit Sub
        Call setMemberCheck(refSendCheck, sender Is mnuSearchCheck, ids, True)
    End Sub

    '検索条件不一致を送信対象として選択／解除
    Private Sub mnuSearchExpectCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchExpectCheck.Click, mnuSearchExpectCheckOff.Click
        If Not isMemberShown() Then Exit Sub
        ' False asks for the IDs in SendList that are outside the current view.
        Dim ids As List(Of Object) = getSearchID(False)
        If ids Is Nothing Then Exit Sub
        Call setMemberCheck(refSendCheck, sender Is mnuSearchExpectCheck, ids, True)
    End Sub

    'PC用／携帯用アドレスのみ送信対象として選択（それ以外は解除）
    Private Sub mnuPCCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPCCheck.Click, mnuMobileCheck.Click
        If Not isMemberShown() Then Exit Sub
        ' IIf returns Object, and the 1 or 0 is converted to Short. mnuMobileCheck keeps rows
        ' where checkMobileAddress returns 1, and mnuPCCheck keeps rows where it returns 0.
        Dim intMobile As Short = IIf(sender Is mnuMobileCheck, 1, 0)
        Dim ids As New List(Of Object)
        ' IDs come from the whole SendList table, not the grid, so an active filter does not
        ' narrow the set.
        For Each row As DataRow In dtSetDGV.Tables("SendList").Select()
            If checkMobileAddress(row("EMAIL").ToString) = intMobile Then ids.Add(row("ID"))
        Next
        ' Clearing every row without a reload and then setting the collected IDs with a reload
        ' leaves exactly those rows checked. If the clear fails, the second step is skipped.
        If setMemberCheck(refSendCheck, False, Nothing, False) = 0 Then
            Call setMemberCheck(refSendCheck, True, ids, True)
        End If
    End Sub

    'REPLYCHECKを全てクリアする
    Private Sub mnuReplyCheckOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReplyCheckOff.Click
        If Not isMemberShown() Then Exit Sub
        Call setMemberCheck(refReplyCheck, False, Nothing, True)
    End Sub

    'メールアドレス重複レコード表示
    Private Sub mnuDuplicationCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDuplicationCheck.Click
        If Not isMemberShown() Then Exit Sub
        ' OrdinalIgnoreCase counts addresses that differ only in letter case as one, so A@x and
        ' a@x give a count of 2.
        Dim dicCount As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For Each row As DataRow In dtSetDGV.Tables("SendList").Select()
            Dim strEmail As String = row("EMAIL").ToString
            ' Empty addresses, including DBNull (whose ToString is empty), are never counted as
            ' duplicates.
            If strEmail <> "" Then dicCount(strEmail) = If(dicCount.ContainsKey(strEmail), dicCount(strEmail), 0) + 1
        Next
        Dim dup As New List(Of String)
        For Each kv As KeyValuePair(Of String, Integer) In dicCount
            ' Single quotes are doubled so each address is a valid literal in the RowFilter
            ' expression: a'b@x becomes 'a''b@x'.
            If kv.Value > 1 Then dup.Add("'" & kv.Key.Replace("'", "''") & "'")
        Next
        If dup.Count = 0 Then
            MessageBox.Show("メールアドレスが重複しているレコードはありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Sorting by EMAIL places duplicates side by side. Because this DataSource is a DataView,
        ' getSearchID treats this list as a search result.
        Dim dataView As New DataView(dtSetDGV.Tables("SendList"), "EMAIL IN (" & String.Join(",", dup) & ")", "EMAIL", DataViewRowState.CurrentRows)
        DataGridView1.DataSource = dataView
        ' The first figure counts every row in the duplicate groups, so two addresses used three
        ' times each give 6.
        InformationLabel.Text = "メールアドレス重複数/レコード総数 ---> " & dataView.Count & " / " & dtSetDGV.Tables("SendList").Rows.Count
    End Sub

    '送信先一覧が表示されているか（ログ表示中・送信設定未選択は不可）
    Private Function isMemberShown() As Boolean
        If FBaseStateFlag = 0 And dtSetDGV.Tables.Contains("SendList") Then Return True
        MessageBox.Show("送信設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    '検索結果（blnMatch=False は検索条件に一致しない行）の ID　検索していない時は Nothing
    Private Function getSearchID(ByVal blnMatch As Boolean) As List(Of Object)
        ' Only a DataView counts as a search. The plain table set by set_dtSetDGV does not, so the
        ' message appears until a filter is applied.
        Dim dataView As DataView = TryCast(DataGridView1.DataSource, DataView)
        If dataView Is Nothing Then
            MessageBox.Show("先に検索を行ってください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        ' The HashSet compares boxed IDs with Equals, so they match by value: a boxed 5 equals
        ' another boxed 5 of the same type.
        Dim hit As New HashSet(Of Object)
        For Each drv As DataRowView In dataView
            hit.Add(drv("ID"))
        Next
        Dim ids As New List(Of Object)
        For Each row As DataRow In dtSetDGV.Tables("SendList").Select()
            ' Comparing Contains with blnMatch picks members of the view when True and non-members
            ' when False.
            If hit.Contains(row("ID")) = blnMatch Then ids.Add(row("ID"))
        Next
        Return ids
    End Function

    ''' <summary>
    ''' チェック列 strColumn を blnValue にする。値は getRecordCount と同じくデータベースの種類ごとの書き方
    ''' （0,1,20,21:[列]=True　30,40:列=1　50:列=TRUE　その他:[列]=1）。ids が Nothing なら全行、
    ''' あればその ID の行のみ。blnReload で一覧を読み直す（表示中の検索条件は掛け直す）。戻り値 0:正常 -1:エラー
    ''' </summary>
    Private Function setMemberCheck(ByVal strColumn As String, ByVal blnValue As Boolean, ByVal ids As IEnumerable, ByVal blnReload As Boolean) As Short
        Dim strSet As String
        Select Case dbFileTypeFlag
            Case 0, 1, 20, 21
                strSet = "[" & strColumn & "]=" & IIf(blnValue, "True", "False")
            Case 30, 40
                strSet = strColumn & "=" & IIf(blnValue, "1", "0")
            Case 50
                strSet = strColumn & "=" & IIf(blnValue, "TRUE", "FALSE")
            Case Else
                strSet = "[" & strColumn & "]=" & IIf(blnValue, "1", "0")
        End Select

        Dim strSQL As String = "UPDATE " & refTableName & " SET " & strSet
        ' With flag 0, table T, ID column N and one ID, the statement is UPDATE T SET [col]=True
        ' WHERE N=?, run once per ID. An empty list adds the WHERE but runs nothing and still
        ' returns 0.
        If ids IsNot Nothing Then strSQL = strSQL & " WHERE " & refIDNo & "=?"
        setMemberCheck = execMemberTable(strSQL, ids)
        ' On failure the grid stays as it was and getRecordCount is skipped.
        If setMemberCheck <> 0 Then Exit Function

        If blnReload Then
            ' The view is captured before set_dtSetDGV replaces DataSource with the raw table, so
            ' its RowFilter and Sort can be reapplied to the new SendList.
            Dim dataView As DataView = TryCast(DataGridView1.DataSource, DataView)
            Dim rtn As Short = set_dtSetDGV()
            ' If the reload fails, or there was no earlier view, the grid keeps whatever
            ' set_dtSetDGV left in it.
            If rtn = 0 And dataView IsNot Nothing Then
                DataGridView1.DataSource = New DataView(dtSetDGV.Tables("SendList"), dataView.RowFilter, dataView.Sort, DataViewRowState.CurrentRows)
            End If
        End If
        ' The count is refreshed whether or not a reload happened, so it also stays current after
        ' single-cell updates.
        Call getRecordCount()
    End Function

    ''' <summary>
    ''' 送信先テーブルに strSQL を実行する。ids があれば ID ごとに ? の値として渡して実行する。
    ''' 戻り値 0:正常 -1:エラー
    ''' </summary>
    Private Function execMemberTable(ByVal strSQL As String, ByVal ids As IEnumerable) As Short

        Dim MyConnect As DbConnection = Nothing

        Try
            ' Finally resets the cursor, so it returns to the default even after an error.
            Me.Cursor = Cursors.WaitCursor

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
            ' Both providers bind ? markers by position, so the name "?" given to each parameter
            ' plays no part in matching.
            ocmd.CommandText = strSQL

            If ids Is Nothing Then
                ocmd.ExecuteNonQuery()
            Else
                For Each id As Object In ids
                    ' Clearing the parameters on each pass leaves only the current ID bound to the
                    ' single ?.
                    ocmd.Parameters.Clear()
                    ' AddWithValue exists only on the provider-specific collections, which is why
                    ' the command is cast.
                    If TypeOf ocmd Is OdbcCommand Then
                        CType(ocmd, OdbcCommand).Parameters.AddWithValue("?", id)
                    Else
                        CType(ocmd, OleDbCommand).Parameters.AddWithValue("?", id)
                    End If
                    ' Each ID runs as a separate statement with no transaction, so a failure
                    ' part-way leaves the earlier IDs already updated.
                    ocmd.ExecuteNonQuery()
                Next
            End If
            execMemberTable = 0

        Catch
            MessageBox.Show("送信先データ更新の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            execMemberTable = -1
        Finally
            If MyConnect IsNot Nothing Then
                MyConnect.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class
