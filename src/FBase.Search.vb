' Filters the form's grid by turning one or two column/key pairs and a join mode into a DataView
' RowFilter expression, then binds the filtered view to DataGridView1. FBaseStateFlag picks the
' source: 0 filters the "SendList" table in dtSetDGV, and 1 or 2 filter whatever LogTable()
' returns. Search and show-all both call TimerOffMe before rebuilding the view and TimerOnMe at
' the end, so Timer1 stays stopped while the grid is rebound. Every rebind turns grid row deletion
' off, and only the Delete key handler turns it back on.
Partial Friend Class FBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first column and key are always required; the second pair is required only for AND, OR
    ''' and TO. An exception while building or applying the filter is caught and shown as one
    ''' generic message. This includes a malformed expression built from user text. The code after
    ''' the Try still restores the controls and restarts the timer.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        If SearchColumn.Text = "" Then
            MessageBox.Show("検索項目を選択してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If SearchKey.Text = "" Then
            MessageBox.Show("検索キー(文字列等)を入力してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If SearchJoin.Text = "AND" Or SearchJoin.Text = "OR" Or SearchJoin.Text = "TO" Then
            If SearchColumn2.Text = "" Then
                MessageBox.Show("2番目の検索項目を選択してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If SearchKey2.Text = "" Then
                MessageBox.Show("2番目の検索キー(文字列等)を入力してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' Timer1 is stopped before the grid is rebound; TimerOnMe at the end turns it back on even
        ' after a caught error.
        TimerOffMe()

        Dim dataView As DataView = Nothing

        Try
            Dim Col1DataType As String
            Dim Col2DataType As String
            Dim searchQuery As String = Nothing
            Dim searchQuery2 As String = Nothing
            Dim searchQueryTO As String = Nothing
            Dim SearchQueryAll As String

            Select Case (FBaseStateFlag)
                Case 0      '送信リスト
                    ' The column's type is read through ColIndex, not from the text in
                    ' SearchColumn. Both must refer to the same column, or the quoting chosen
                    ' below will not fit the column that is actually filtered.
                    Col1DataType = dtSetDGV.Tables("SendList").Columns(ColIndex).DataType.ToString()
                    If Not SearchJoin.Text = "TO" Then
                        Select Case (Col1DataType)
                            Case "System.String"
                                ' String columns use a contains match, so key abc on column NAME
                                ' gives NAME Like '*abc*'. The key is inserted as typed, so a
                                ' quote inside it ends the literal early and the expression fails
                                ' into the Catch.
                                searchQuery = SearchColumn.Text & " Like " & "'*" & SearchKey.Text & "*'"
                            Case "System.Boolean", "System.Int32", "System.Decimal", "System.Int16", "System.Byte", "System.Single", "System.Double"
                                ' Numeric and boolean keys are compared unquoted, giving for
                                ' example AGE=30, so the key must be valid literal syntax for that
                                ' type.
                                searchQuery = SearchColumn.Text & "=" & SearchKey.Text
                            Case "System.DateTime"
                                ' A date key K covers the whole day: (COL>='K 00:00:00' AND COL<=
                                ' 'K 23:59:59'). The key therefore needs to be a date without a
                                ' time part.
                                searchQuery = "(" & SearchColumn.Text & ">=" & "'" & SearchKey.Text & " 00:00:00" & "'" & " AND " & SearchColumn.Text & "<= " & "'" & SearchKey.Text & " 23:59:59" & "'" & ")"
                            Case Else
                                searchQuery = SearchColumn.Text & "=" & SearchKey.Text
                        End Select

                        ' The second fragment is built only for AND and OR. For a blank join,
                        ' searchQuery2 stays Nothing and is never used.
                        If SearchJoin.Text = "AND" Or SearchJoin.Text = "OR" Then
                            Col2DataType = dtSetDGV.Tables("SendList").Columns(ColIndex2).DataType.ToString()
                            Select Case (Col2DataType)
                                Case "System.String"
                                    searchQuery2 = SearchColumn2.Text & " Like " & "'*" & SearchKey2.Text & "*'"
                                Case "System.Boolean", "System.Int32", "System.Decimal", "System.Int16", "System.Byte", "System.Single", "System.Double"
                                    searchQuery2 = SearchColumn2.Text & "=" & SearchKey2.Text
                                Case "System.DateTime"
                                    searchQuery2 = "(" & SearchColumn2.Text & ">=" & "'" & SearchKey2.Text & " 00:00:00" & "'" & " AND " & SearchColumn2.Text & "<= " & "'" & SearchKey2.Text & " 23:59:59" & "'" & ")"
                                Case Else
                                    searchQuery2 = SearchColumn2.Text & "=" & SearchKey2.Text
                            End Select
                        End If
                    Else
                        ' In TO mode the first pair gives the lower bound and the second pair the
                        ' upper bound, e.g. COL>=10 AND COL2<=20. The type is taken from the first
                        ' column only. Any type not listed, strings included, throws
                        ' InvalidOperationException, which ends in the generic error message.
                        Select Case (Col1DataType)
                            Case "System.Boolean", "System.Int32", "System.Decimal", "System.Double", "System.Int16", "System.Byte", "System.Single"
                                searchQueryTO = SearchColumn.Text & ">=" & SearchKey.Text & " AND " & SearchColumn2.Text & "<=" & SearchKey2.Text
                            Case "System.DateTime"
                                ' The date range runs from the start of the first key's day to the
                                ' end of the second key's day, both bounds inclusive.
                                searchQueryTO = SearchColumn.Text & ">=" & "'" & SearchKey.Text & " 00:00:00" & "'" & " AND " & SearchColumn2.Text & "<= " & "'" & SearchKey2.Text & " 23:59:59" & "'"
                            Case Else
                                Throw New InvalidOperationException(Col1DataType)
                        End Select
                    End If

                    SearchQueryAll = Nothing
                    ' With keys a and 3, an OR join yields NAME Like '*a*' OR AGE=3. Any join text
                    ' other than AND, OR or TO falls back to the first fragment alone.
                    If SearchJoin.Text = "AND" Then
                        SearchQueryAll = searchQuery & " AND " & searchQuery2
                    ElseIf SearchJoin.Text = "OR" Then
                        SearchQueryAll = searchQuery & " OR " & searchQuery2
                    ElseIf SearchJoin.Text = "TO" Then
                        SearchQueryAll = searchQueryTO
                    Else
                        SearchQueryAll = searchQuery
                    End If

                    ' CurrentRows leaves out rows marked deleted, and the empty sort string keeps
                    ' the table's own row order.
                    dataView = New DataView(dtSetDGV.Tables("SendList"), SearchQueryAll, "", DataViewRowState.CurrentRows)

                    DataGridView1.DataSource = dataView

                    ' The label shows the number of matching rows against the table's row count.
                    InformationLabel.Text = "検索条件一致数/レコード総数 ---> " & dataView.Count & " / " & dtSetDGV.Tables("SendList").Rows.Count

                Case 1, 2      '送信ログ・接続ログ

                    ' This branch uses the same expression building as the send-list branch,
                    ' applied to LogTable(), which is called again wherever the table is needed.
                    Col1DataType = LogTable().Columns(ColIndex).DataType.ToString()
                    If Not SearchJoin.Text = "TO" Then
                        Select Case (Col1DataType)
                            Case "System.String"
                                searchQuery = SearchColumn.Text & " Like " & "'*" & SearchKey.Text & "*'"
                            Case "System.Boolean", "System.Int32", "System.Decimal", "System.Int16", "System.Byte", "System.Single", "System.Double"
                                searchQuery = SearchColumn.Text & "=" & SearchKey.Text
                            Case "System.DateTime"
                                searchQuery = "(" & SearchColumn.Text & ">=" & "'" & SearchKey.Text & " 00:00:00" & "'" & " AND " & SearchColumn.Text & "<= " & "'" & SearchKey.Text & " 23:59:59" & "'" & ")"
                            Case Else
                                searchQuery = SearchColumn.Text & "=" & SearchKey.Text
                        End Select
                        If SearchJoin.Text = "AND" Or SearchJoin.Text = "OR" Then
                            Col2DataType = LogTable().Columns(ColIndex2).DataType.ToString()
                            Select Case (Col2DataType)
                                Case "System.String"
                                    searchQuery2 = SearchColumn2.Text & " Like " & "'*" & SearchKey2.Text & "*'"
                                Case "System.Boolean", "System.Int32", "System.Decimal", "System.Int16", "System.Byte", "System.Single", "System.Double"
                                    searchQuery2 = SearchColumn2.Text & "=" & SearchKey2.Text
                                Case "System.DateTime"
                                    searchQuery2 = "(" & SearchColumn2.Text & ">=" & "'" & SearchKey2.Text & " 00:00:00" & "'" & " AND " & SearchColumn2.Text & "<= " & "'" & SearchKey2.Text & " 23:59:59" & "'" & ")"
                                Case Else
                                    searchQuery2 = SearchColumn2.Text & "=" & SearchKey2.Text
                            End Select
                        End If

                    Else
                        Select Case (Col1DataType)
                            Case "System.Boolean", "System.Int32", "System.Decimal", "System.Double", "System.Int16", "System.Byte", "System.Single"
                                searchQueryTO = SearchColumn.Text & ">=" & SearchKey.Text & " AND " & SearchColumn2.Text & "<=" & SearchKey2.Text
                            Case "System.DateTime"
                                searchQueryTO = SearchColumn.Text & ">=" & "'" & SearchKey.Text & " 00:00:00" & "'" & " AND " & SearchColumn2.Text & "<= " & "'" & SearchKey2.Text & " 23:59:59" & "'"
                            Case Else
                                Throw New InvalidOperationException(Col1DataType)
                        End Select
                    End If

                    SearchQueryAll = Nothing
                    If SearchJoin.Text = "AND" Then
                        SearchQueryAll = searchQuery & " AND " & searchQuery2
                    ElseIf SearchJoin.Text = "OR" Then
                        SearchQueryAll = searchQuery & " OR " & searchQuery2
                    ElseIf SearchJoin.Text = "TO" Then
                        SearchQueryAll = searchQueryTO
                    Else
                        SearchQueryAll = searchQuery
                    End If


                    dataView = New DataView(LogTable(), SearchQueryAll, "", DataViewRowState.CurrentRows)
                    DataGridView1.DataSource = dataView
                    ' The label text differs only by flag: 2 shows the connection-log wording and
                    ' 1 the send-log wording.
                    InformationLabel.Text = "検索条件一致数/" & If(FBaseStateFlag = 2, "接続ログ", "送信ログ") & "総数 ---> " & dataView.Count & " / " & LogTable().Rows.Count

            End Select

            ' Deletion is switched off after each rebind; only DataGridView1_KeyUp switches it
            ' back on.
            DataGridView1.AllowUserToDeleteRows = False
        Catch Ex As Exception
            MessageBox.Show("検索条件に何らかの問題があります。", _AssemblyName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        ' Control state follows the join. TO leaves the second column selector disabled but keeps
        ' the second key editable for the upper bound. No join disables both second-pair controls.
        SearchColumn.Enabled = True
        SearchKey.Enabled = True
        If SearchJoin.Text = "AND" Or SearchJoin.Text = "OR" Then
            SearchJoin.Enabled = True
            SearchColumn2.Enabled = True
            SearchKey2.Enabled = True
        ElseIf SearchJoin.Text = "TO" Then
            SearchJoin.Enabled = True
            SearchColumn2.Enabled = False
            SearchKey2.Enabled = True
        Else
            SearchJoin.Enabled = True
            SearchColumn2.Enabled = False
            SearchKey2.Enabled = False
        End If
        SearchButton.Enabled = True
        TimerOnMe()
    End Sub

    ''' <summary>
    ''' Clears every criterion, then reloads the source and refills both column selectors with the
    ''' current table's column names.
    ''' </summary>
    Private Sub ShowAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowAllButton.Click
        SearchColumn.Text = ""
        SearchKey.Text = ""
        SearchColumn2.Text = ""
        SearchKey2.Text = ""
        ' Index -1 clears the join, so a later search runs as a single-condition search.
        SearchJoin.SelectedIndex = -1

        TimerOffMe()

        Try
            Dim dataView As DataView

            Select Case (FBaseStateFlag)
                Case 0
                    ' For the send list, the counts and the column lists are refreshed only when
                    ' set_dtSetDGV returns 0.
                    Dim dt As Short = set_dtSetDGV()
                    If dt = 0 Then
                        ' This SENDCHECK=1 view is used here only to count rows for the label.
                        dataView = New DataView(dtSetDGV.Tables("SendList"), "SENDCHECK=1", "", DataViewRowState.CurrentRows)
                        InformationLabel.Text = "送信対象数/レコード総数 ---> " & dataView.Count & " / " & dtSetDGV.Tables("SendList").Rows.Count

                        SearchColumn.Items.Clear()
                        SearchColumn2.Items.Clear()
                        Dim Cnt As Short
                        ' Each selector receives every column name in ordinal order, so item index
                        ' i matches column i, provided the lists were empty before.
                        For Cnt = 0 To dtSetDGV.Tables("SendList").Columns.Count - 1
                            SearchColumn.Items.Add(dtSetDGV.Tables("SendList").Columns(Cnt).ColumnName.ToString())
                            SearchColumn2.Items.Add(dtSetDGV.Tables("SendList").Columns(Cnt).ColumnName.ToString())
                        Next Cnt
                    End If

                Case 1, 2
                    ' An empty filter string shows all current rows of the log table.
                    dataView = New DataView(LogTable(), "", "", DataViewRowState.CurrentRows)
                    DataGridView1.DataSource = dataView
                    InformationLabel.Text = If(FBaseStateFlag = 2, "接続ログ", "送信ログ") & "総数 ---> " & LogTable().Rows.Count
                    SearchColumn.Items.Clear()
                    SearchColumn2.Items.Clear()
                    Dim Cnt As Short
                    For Cnt = 0 To LogTable().Columns.Count - 1
                        SearchColumn.Items.Add(LogTable().Columns(Cnt).ColumnName.ToString())
                        SearchColumn2.Items.Add(LogTable().Columns(Cnt).ColumnName.ToString())
                    Next Cnt
            End Select

            DataGridView1.AllowUserToDeleteRows = False

            ' After a reset only the first pair and the search button are enabled; the join and
            ' the second pair start disabled.
            SearchColumn.Enabled = True
            SearchKey.Enabled = True
            SearchJoin.Enabled = False
            SearchColumn2.Enabled = False
            SearchKey2.Enabled = False
            SearchButton.Enabled = True
        Catch Ex As Exception
            ' Unlike the search handler, this one shows the exception's own message.
            MessageBox.Show(Ex.Message, _AssemblyName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
        TimerOnMe()
    End Sub

    ''' <summary>
    ''' Enables Timer1 and swaps the two indicators so that only TimerTrue is visible. No value is
    ''' assigned, so the function returns the Short default of 0.
    ''' </summary>
    Private Function TimerOnMe() As Short
        Timer1.Enabled = True
        TimerTrue.Visible = True
        TimerFalse.Visible = False
        Label_TimerState.Text = "ON"
    End Function

    ''' <summary>
    ''' Mirror of TimerOnMe: disables Timer1, shows only TimerFalse, and also returns 0.
    ''' </summary>
    Private Function TimerOffMe() As Short
        Timer1.Enabled = False
        TimerTrue.Visible = False
        TimerFalse.Visible = True
        Label_TimerState.Text = "OFF"
    End Function

    ''' <summary>
    ''' Pressing Delete re-enables row deletion that the search and reset handlers turned off. For
    ''' the send list, dbFileTypeFlag 10 or 11 refuses with a message and leaves deletion disabled.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        If e.KeyCode = Keys.Delete Then
            If FBaseStateFlag = 0 Then
                If dbFileTypeFlag = 10 Or dbFileTypeFlag = 11 Then
                    MessageBox.Show("Excelのデータを削除することはできません。", _AssemblyName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            DataGridView1.AllowUserToDeleteRows = True
        End If
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Try
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the edit as soon as cell content is clicked, so a checkbox change reaches the bound
    ''' table without waiting for the cell to lose focus. Column 0 is always committed. Column 1 is
    ''' committed only when SendList's second column is named SENDTEST. Flag 1 skips this handler,
    ''' while flag 2 still runs it.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If FBaseStateFlag = 1 Then Exit Sub
        Try
            If DataGridView1.CurrentCell.ColumnIndex = 0 Then       '送信リスト(リストと反転表示)
                ' Casting 0 passes an empty set of DataGridViewDataErrorContexts flags to
                ' CommitEdit.
                DataGridView1.CommitEdit(CType(0, DataGridViewDataErrorContexts))

            ElseIf DataGridView1.CurrentCell.ColumnIndex = 1 And dtSetDGV.Tables("SendList").Columns(1).ToString = "SENDTEST" Then
                DataGridView1.CommitEdit(CType(0, DataGridViewDataErrorContexts))
            End If

        Catch Ex As Exception
        End Try
    End Sub

End Class
