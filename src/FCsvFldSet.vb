' Copies the records of a CSV file into an Access table, using the CSV column picked for each of
' 27 target fields. On load, the form gathers 27 combo boxes into CsvFlds and 27 labels into
' dbLabels, so index i pairs a target field name with a CSV column. The label text decides which
' boxes are usable. Typing into any box is undone, so a value can only come from its list, and
' ChkFldSet enables Convert once boxes 1 to 3 hold a choice. ConvertButton_Click adds one DataRow
' per CSV record to a DataSet filled from the target table, then writes them all with a single
' adapter Update.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports ADOX
Imports Microsoft
Friend Class FCsvFldSet
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Empties each box list and label so the next opening starts blank. Close then raises
    ''' FCsvFldSet_FormClosed, which clears the boxes' text and calls TimerOn.
    ''' </summary>
    Private Sub BackButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackButton.Click
        Try

            Dim i As Short
            ' Assumes FCsvFldSet_Load has already filled both arrays; ReDim(26) gives them 27
            ' slots, 0 to 26.
            For i = 0 To 26
                CsvFlds(i).Items.Clear()
                dbLabels(i).Text = ""
            Next
            Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click

        Try

            ' FCsvFldSet_FormClosed calls TimerOn as well, so cancelling calls it twice.
            Call TimerOn()
            Close()
            My.Forms.FCsvConvert.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads every CSV record and adds a matching row to the target table's DataSet. Nothing is
    ''' written until the single Update after the loop, so an error during reading leaves the table
    ''' unchanged. Whatever happens, the finally block closes both connections and both forms.
    ''' </summary>
    Private Sub ConvertButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConvertButton.Click
        Dim tAccFile As String = TargetAccessFile.Text
        Dim tAccTable As String = TargetAccessTable.Text

        Dim i As Short
        Dim CsvCount As Long = 0
        Dim AccFld, csvfld As String
        Dim CsvConn As New OleDbConnection
        Dim AccConn As New OleDbConnection

        Try

            ' With the text provider, Data Source is the folder, and each file in it acts as a
            ' table. That is why ConvertFileName is used as the table name in the query below.
            CsvConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ConvertCsvDir & ";Extended Properties=text;"

            CsvConn.Open()

            Dim CsvCmd As New OleDbCommand
            CsvCmd.Connection = CsvConn
            CsvCmd.CommandText = "SELECT * FROM " & Trim(ConvertFileName)
            Dim CsvRdr As OleDbDataReader = CsvCmd.ExecuteReader()

            Dim AcdsTbls As DataRow
            Dim S As OleDbCommandBuilder
            Dim AccDs As New DataSet("Tbldb")

            ' The target file is opened through the ACE provider, and the table name comes from
            ' the form.
            AccConn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & tAccFile & ";;Jet OLEDB:Engine Type=6;"

            Dim AccDa As New OleDbDataAdapter("SELECT * FROM [" & tAccTable & "]", AccConn)

            ' Fill loads the table's existing rows and columns, so NewRow gets the right schema.
            ' Update later inserts only the rows added here.
            AccDa.Fill(AccDs, "Tbldb")

            ' The builder has to exist before Update, because it generates the insert command from
            ' the adapter's SELECT.
            S = New OleDbCommandBuilder(AccDa)

            Do While CsvRdr.Read()
                AcdsTbls = AccDs.Tables("Tbldb").NewRow()
                ' For each index, the label text is the Access column name and the box text is the
                ' CSV column name.
                For i = 0 To 26
                    AccFld = dbLabels(i).Text
                    ' "該当なし" means no CSV column and is handled like an empty choice.
                    If CsvFlds(i).Text = "該当なし" Then
                        csvfld = ""
                    Else
                        csvfld = CsvFlds(i).Text
                    End If

                    ' An empty label means the field is absent, which covers indexes 4 to 6 that
                    ' Load blanked, so the index is skipped.
                    If AccFld = "" Then

                    Else
                        If csvfld = "" Then
                            ' Index 1 without a CSV column is set to False, so that field is never
                            ' left unset. Other unmapped fields keep the row's default.
                            If i = 1 Then
                                AcdsTbls.Item(AccFld) = False
                            End If
                        Else
                            ' Index 0 is never copied, even when a CSV column is chosen for it.
                            If i = 0 Then

                            ElseIf i = 1 Then
                                ' The comparison ignores case, so "Yes" gives True. Any other
                                ' value, such as "2" or an empty cell, gives False.
                                Select Case CsvRdr.Item(csvfld).ToString.ToLower
                                    Case "true", "yes", "-1", "1"
                                        AcdsTbls.Item(AccFld) = True
                                    Case "false", "no", "0"
                                        AcdsTbls.Item(AccFld) = False
                                    Case Else
                                        AcdsTbls.Item(AccFld) = False
                                End Select

                            ElseIf i > 1 Then
                                Try
                                    ' The DataRow converts the string to the column's type. For
                                    ' example, "abc" into a numeric column fails, and the catch
                                    ' stores 0 instead. If 0 also fails, for instance in a date
                                    ' column, the error reaches the outer catch and no rows are
                                    ' written.
                                    AcdsTbls.Item(AccFld) = CsvRdr.Item(csvfld).ToString
                                Catch ex As Exception
                                    AcdsTbls.Item(AccFld) = 0
                                End Try

                            End If
                        End If
                    End If

                Next

                ' The row is added only in memory. CsvCount counts records read, not rows later
                ' confirmed by Update.
                AccDs.Tables("Tbldb").Rows.Add(AcdsTbls)
                CsvCount += 1
            Loop
            CsvRdr.Close()

            ' All added rows are inserted in one call. If it fails, control goes to the outer
            ' catch and the success count is not shown.
            AccDa.Update(AccDs, "Tbldb")

            MessageBox.Show("CSVファイルのコンバートが正常に終了しました。" & CsvCount & "件", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' A general message about type mismatches is shown first, then the full exception
            ' text.
            MessageBox.Show("ファイルにコンバートする際にエラーが発生しました。" & vbCrLf & vbCrLf & "フィールドのデータ型とCSVの値のデータ型が一致しているか確認してください。" & vbCrLf & "例えば、boolean型に代入するCSVの値はtrue または false のいずれかである必要があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.ToString, "IMPORTERROR")
        Finally
            If AccConn IsNot Nothing Then
                AccConn.Close()
            End If
            If CsvConn IsNot Nothing Then
                CsvConn.Close()
            End If

            ' Both forms close on success and on error, and FormClosed then resets the boxes and
            ' calls TimerOn.
            Me.Close()
            My.Forms.FCsvConvert.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Runs after every Close, whether from Back, Cancel or Convert. It clears each box list and
    ''' text, then calls TimerOn.
    ''' </summary>
    Private Sub FCsvFldSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Short
        For i = 0 To 26
            CsvFlds(i).Items.Clear()
            CsvFlds(i).Text = ""
        Next
        Call TimerOn()
    End Sub

    ''' <summary>
    ''' Fills CsvFlds and dbLabels by index. The labels' existing text then decides which boxes are
    ''' enabled, and ChkFldSet sets the starting state of ConvertButton.
    ''' </summary>
    Private Sub FCsvFldSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        ' フィールドセットの初期化

        ReDim CsvFlds(26)
        CsvFlds(0) = ComboBox0
        CsvFlds(1) = ComboBox1
        CsvFlds(2) = ComboBox2
        CsvFlds(3) = ComboBox3
        CsvFlds(4) = ComboBox4
        CsvFlds(5) = ComboBox5
        CsvFlds(6) = ComboBox6
        CsvFlds(7) = ComboBox7
        CsvFlds(8) = ComboBox8
        CsvFlds(9) = ComboBox9
        CsvFlds(10) = ComboBox10
        CsvFlds(11) = ComboBox11
        CsvFlds(12) = ComboBox12
        CsvFlds(13) = ComboBox13
        CsvFlds(14) = ComboBox14
        CsvFlds(15) = ComboBox15
        CsvFlds(16) = ComboBox16
        CsvFlds(17) = ComboBox17
        CsvFlds(18) = ComboBox18
        CsvFlds(19) = ComboBox19
        CsvFlds(20) = ComboBox20
        CsvFlds(21) = ComboBox21
        CsvFlds(22) = ComboBox22
        CsvFlds(23) = ComboBox23
        CsvFlds(24) = ComboBox24
        CsvFlds(25) = ComboBox25
        CsvFlds(26) = ComboBox26


        ReDim dbLabels(26)
        dbLabels(0) = dbLabel0
        dbLabels(1) = dbLabel1
        dbLabels(2) = dbLabel2
        dbLabels(3) = dbLabel3
        dbLabels(4) = dbLabel4
        dbLabels(5) = dbLabel5
        dbLabels(6) = dbLabel6
        dbLabels(7) = dbLabel7
        dbLabels(8) = dbLabel8
        dbLabels(9) = dbLabel9
        dbLabels(10) = dbLabel10
        dbLabels(11) = dbLabel11
        dbLabels(12) = dbLabel12
        dbLabels(13) = dbLabel13
        dbLabels(14) = dbLabel14
        dbLabels(15) = dbLabel15
        dbLabels(16) = dbLabel16
        dbLabels(17) = dbLabel17
        dbLabels(18) = dbLabel18
        dbLabels(19) = dbLabel19
        dbLabels(20) = dbLabel20
        dbLabels(21) = dbLabel21
        dbLabels(22) = dbLabel22
        dbLabels(23) = dbLabel23
        dbLabels(24) = dbLabel24
        dbLabels(25) = dbLabel25
        dbLabels(26) = dbLabel26

        ' フィールドラベルのセットがなされていない場合
        If dbLabels(0).Text = "フィールド無" Then
            ' Label 0 still holding the placeholder gets the name "ID", and its box is locked
            ' showing "自動生成". Conversion ignores index 0 anyway.
            dbLabels(0).Text = "ID"
            CsvFlds(0).Text = "自動生成"
            CsvFlds(0).Enabled = False
        End If
        If dbLabels(1).Text = "フィールド無" Then
            ' Box 1 disabled this way still satisfies ChkFldSet, which accepts a disabled box 1.
            dbLabels(1).Text = "送信チェック"
            CsvFlds(1).Text = "自動生成"
            CsvFlds(1).Enabled = False
        End If
        ' Labels 2 and 3 only get default names; their boxes stay enabled because ChkFldSet
        ' requires a choice in both.
        If dbLabels(2).Text = "フィールド無" Then dbLabels(2).Text = "名前"
        If dbLabels(3).Text = "フィールド無" Then dbLabels(3).Text = "EMail"

        ' For indexes 4 to 6, the placeholder becomes an empty label, which ConvertButton_Click
        ' skips, and the box is disabled with the first colour. Otherwise the box is enabled with
        ' the second colour.
        If dbLabels(4).Text = "フィールド無" Then
            dbLabels(4).Text = ""
            CsvFlds(4).Enabled = False
            CsvFlds(4).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        Else
            CsvFlds(4).Enabled = True
            CsvFlds(4).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        End If
        If dbLabels(5).Text = "フィールド無" Then
            dbLabels(5).Text = ""
            CsvFlds(5).Enabled = False
            CsvFlds(5).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        Else
            CsvFlds(5).Enabled = True
            CsvFlds(5).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        End If
        If dbLabels(6).Text = "フィールド無" Then
            dbLabels(6).Text = ""
            CsvFlds(6).Enabled = False
            CsvFlds(6).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        Else
            CsvFlds(6).Enabled = True
            CsvFlds(6).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        End If
        ' From index 7 on, an empty label, not the placeholder, marks a missing field.
        For i = 7 To 26
            If dbLabels(i).Text = "" Then
                CsvFlds(i).Enabled = False
                CsvFlds(i).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            Else
                CsvFlds(i).Enabled = True
                CsvFlds(i).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            End If
        Next i
        Call ChkFldSet()

    End Sub


    ''' <summary>
    ''' Convert needs a choice in boxes 1 to 3. "該当なし" has length, so it counts as chosen; box 1
    ''' disabled for a created send field ("自動生成", not an item of the list) counts too.
    ''' </summary>
    Private Sub ChkFldSet()
        ' Example: box 1 disabled, box 2 on a CSV column and box 3 on "該当なし" enables Convert. An
        ' empty box 2 or 3 disables it.
        If (Len(CsvFlds(1).Text) > 0 Or Not CsvFlds(1).Enabled) And Len(CsvFlds(2).Text) > 0 And Len(CsvFlds(3).Text) > 0 Then
            ConvertButton.Enabled = True
        Else
            ConvertButton.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' TextUpdate fires on typed input. Clearing the text at that point leaves list selection as
    ''' the only way to set a box; each box from 0 to 26 has the same handler.
    ''' </summary>
    Private Sub ComboBox1_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextUpdate
        ComboBox1.Text = ""
    End Sub

    Private Sub ComboBox2_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextUpdate
        ComboBox2.Text = ""
    End Sub

    Private Sub ComboBox3_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.TextUpdate
        ComboBox3.Text = ""
    End Sub

    Private Sub ComboBox4_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.TextUpdate
        ComboBox4.Text = ""
    End Sub

    Private Sub ComboBox5_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.TextUpdate
        ComboBox5.Text = ""
    End Sub

    Private Sub ComboBox6_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.TextUpdate
        ComboBox6.Text = ""
    End Sub

    Private Sub ComboBox7_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox7.TextUpdate
        ComboBox7.Text = ""
    End Sub

    Private Sub ComboBox8_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox8.TextUpdate
        ComboBox8.Text = ""
    End Sub

    Private Sub ComboBox9_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox9.TextUpdate
        ComboBox9.Text = ""
    End Sub

    Private Sub ComboBox10_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox10.TextUpdate
        ComboBox10.Text = ""
    End Sub

    Private Sub ComboBox11_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox11.TextUpdate
        ComboBox11.Text = ""
    End Sub

    Private Sub ComboBox12_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox12.TextUpdate
        ComboBox12.Text = ""
    End Sub

    Private Sub ComboBox13_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox13.TextUpdate
        ComboBox13.Text = ""
    End Sub

    Private Sub ComboBox14_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox14.TextUpdate
        ComboBox14.Text = ""
    End Sub

    Private Sub ComboBox15_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox15.TextUpdate
        ComboBox15.Text = ""
    End Sub

    Private Sub ComboBox16_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox16.TextUpdate
        ComboBox16.Text = ""
    End Sub

    Private Sub ComboBox17_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox17.TextUpdate
        ComboBox17.Text = ""
    End Sub

    Private Sub ComboBox18_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox18.TextUpdate
        ComboBox18.Text = ""
    End Sub

    Private Sub ComboBox19_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox19.TextUpdate
        ComboBox19.Text = ""
    End Sub

    Private Sub ComboBox20_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox20.TextUpdate
        ComboBox20.Text = ""
    End Sub

    Private Sub ComboBox21_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox21.TextUpdate
        ComboBox21.Text = ""
    End Sub

    Private Sub ComboBox22_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox22.TextUpdate
        ComboBox22.Text = ""
    End Sub

    Private Sub ComboBox23_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox23.TextUpdate
        ComboBox23.Text = ""
    End Sub

    Private Sub ComboBox24_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox24.TextUpdate
        ComboBox24.Text = ""
    End Sub

    Private Sub ComboBox25_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox25.TextUpdate
        ComboBox25.Text = ""
    End Sub

    Private Sub ComboBox26_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox26.TextUpdate
        ComboBox26.Text = ""
    End Sub

    Private Sub ComboBox0_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox0.TextUpdate
        ComboBox0.Text = ""
    End Sub

    ''' <summary>
    ''' Only boxes 1 to 3 recheck ChkFldSet, since only their text affects whether Convert is
    ''' enabled.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Call ChkFldSet()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Call ChkFldSet()
    End Sub
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Call ChkFldSet()
    End Sub


End Class
