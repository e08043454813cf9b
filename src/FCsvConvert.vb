' Lets the user match a CSV file, shown in a grid, to a table in an Access database before field
' mapping. Loading reads the CSV through the ACE text driver, picking an Access file fills the
' table list, and picking a table fills seven role boxes with フィールド無 plus that table's column
' names. Next is enabled only when all seven roles have a value. Clicking it copies the chosen and
' remaining column names into FCsvFldSet's labels, adds missing columns to the table, fills
' FCsvFldSet's combo boxes with CSV column names, and shows that form modally. The arrays dbLabels
' and CsvFlds are pointed at FCsvFldSet's controls here, so code reading them later sees those
' controls.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Friend Class FCsvConvert
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Closing raises FormClosed, which resets the file, table and field selections.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		TimerOn()
		Me.Close()
	End Sub
	
	''' <summary>
	''' Lets the user pick an Access file and reloads its table list. If reading the file fails, the
	''' file box gets back the path it had before.
	''' </summary>
	Private Sub DialogOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DialogOpen.Click
		Dim dialog As New OpenFileDialog()
		Dim previousFile As String = TargetAccessFile.Text
		Try
			'ダイアログボックスのタイトル
			dialog.Title = "ACCDBファイル選択"
			'最初に表示するファイル名
			dialog.FileName = ""
			'[ファイルの種類]に表示するフィルタ
			dialog.Filter = "すべてのファイル (*.*)|*.*|Microsoft Access ﾃﾞｰﾀﾍﾞｰｽ (*.accd*)|*.accd*"
			'最初に表示するフィルタのインデックス
			dialog.FilterIndex = 2
			'前回指定したディレクトリを記憶する
			dialog.RestoreDirectory = True
			
			' Cancelling leaves the path and table list unchanged. Exit Sub still runs the Finally
			' block, so the dialog is disposed.
			If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				TargetAccessFile.Text = dialog.FileName
			Else
				Exit Sub
			End If
			getTargetTableList()
		Catch ex As System.Exception
			TargetAccessFile.Text = previousFile
			System.Windows.Forms.MessageBox.Show("選択されたファイルを開けませんでした。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
		Finally
			dialog.Dispose()
		End Try
	End Sub
	
	Private Sub FldCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldCompany.SelectedIndexChanged
		NextButtonCheck()
	End Sub
	
	Private Sub FldEmail_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldEmail.SelectedIndexChanged
		NextButtonCheck()
	End Sub
	
	Private Sub FldID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldID.SelectedIndexChanged
		Dim CheckFieldType As Short
		' フィールド無 means no column is used for this role, and ConvertNext then adds an ID column, so
		' the type check is skipped.
		If FldID.Text <> "フィールド無" Then
			CheckFieldType = SelectFieldType(TargetAccessFile.Text, TargetAccessTable.Text, FldID.Text, 0)
			' SelectFieldType must report type code 3 for the ID column. Any other choice is
			' rejected by blanking the box, which keeps Next disabled.
			If CheckFieldType <> 3 Then
				Call System.Windows.Forms.MessageBox.Show("ID No.フィールドはオートナンバー型フィールドを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
				FldID.Text = ""
				' The Next button is rechecked for the rejected choice below.
			End If
		End If
		NextButtonCheck()
	End Sub
	
	Private Sub FldSend_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldSend.SelectedIndexChanged
		Dim CheckFieldType As Short
		If FldSend.Text <> "フィールド無" Then
			CheckFieldType = SelectFieldType(TargetAccessFile.Text, TargetAccessTable.Text, FldSend.Text, 0)
			' The send column must report type code 11. If フィールド無 is chosen instead, ConvertNext
			' adds a 送信チェック BIT column.
			If CheckFieldType <> 11 Then
				Call System.Windows.Forms.MessageBox.Show("送信フィールドはYes/No型フィールドを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
				FldSend.Text = ""
			End If
		End If
		NextButtonCheck()
	End Sub
	
	Private Sub FldName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldName.SelectedIndexChanged
		NextButtonCheck()
	End Sub
	
	Private Sub FldPost_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldPost.SelectedIndexChanged
		NextButtonCheck()
	End Sub
	
	Private Sub FldTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FldTitle.SelectedIndexChanged
		NextButtonCheck()
	End Sub
	
	''' <summary>
	''' Lists the database's table names from its schema. The restriction array filters the
	''' TABLE_TYPE column to "TABLE", so views and system tables are left out; row.Item(2) is the
	''' TABLE_NAME column of that schema rowset. Exceptions reach the caller's Catch.
	''' </summary>
	Private Sub getTargetTableList()
		
		Dim TargetAccessFile_Renamed As String
		TargetAccessFile_Renamed = Trim(TargetAccessFile.Text)
		Dim DB_ConnectionString As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & TargetAccessFile_Renamed & ";;Jet OLEDB:Engine Type=6;")
		Dim Tdat As DataTable
		Dim row As DataRow
		
		'データベースを開く
		DB_ConnectionString.Open()
		
		'データベースのスキーマ情報を取得
		Tdat = DB_ConnectionString.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
		
		'データベースを閉じる
		DB_ConnectionString.Close()
		
		' The list is cleared only after the schema read succeeded, so a failure to open the file
		' keeps the previous table list.
		TargetAccessTable.Items.Clear()
		
		For	Each row In Tdat.Rows
			TargetAccessTable.Items.Add(row.Item(2))
		Next row
		
	End Sub
	
	''' <summary>
	''' Prepares the mapping form FCsvFldSet and then shows it modally. It reads the chosen table's
	''' column names, fills the labels, adds any missing required columns with ALTER TABLE on the
	''' same connection, then loads CSV column names through getCsvFldList.
	''' </summary>
	Private Sub ConvertNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConvertNext.Click
		
		Dim sqlStr As String
		Dim cmd As OleDbCommand
		Dim DR As OleDbDataReader
		Dim TargetAccessFile_Renamed As String
		Dim TargetAccessTable_Renamed As String
		Dim DB_ConnectionString_Renamed As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & TargetAccessFile.Text & ";;Jet OLEDB:Engine Type=6;")
		Dim i As Short
		Dim j As Short
		Dim k As Short
		' Slots 0 to 6 hold the seven role choices; slot 7 is never written.
		Dim targetAccessFld(7) As String
		
		TargetAccessFile_Renamed = TargetAccessFile.Text
		TargetAccessTable_Renamed = TargetAccessTable.Text
		
		Try
			DB_ConnectionString_Renamed.Open()
			
			'対象テーブルからレコードセットを取り出す
			cmd = New OleDbCommand("SELECT * FROM [" & TargetAccessTable_Renamed & "]", DB_ConnectionString_Renamed)
			' The reader is used only for its column names through GetName; no rows are read.
			DR = cmd.ExecuteReader
			targetAccessFld(0) = FldID.Text
			targetAccessFld(1) = FldSend.Text
			targetAccessFld(2) = FldName.Text
			targetAccessFld(3) = FldEmail.Text
			targetAccessFld(4) = FldCompany.Text
			targetAccessFld(5) = FldPost.Text
			targetAccessFld(6) = FldTitle.Text
			
			With FCsvFldSet
				.TargetAccessFile.Text = TargetAccessFile.Text
				.TargetAccessTable.Text = TargetAccessTable.Text
				' Each index n of dbLabels refers to FCsvFldSet's .dbLabeln control.
				ReDim dbLabels(26)
				With FCsvFldSet
					dbLabels(0) = .dbLabel0
					dbLabels(1) = .dbLabel1
					dbLabels(2) = .dbLabel2
					dbLabels(3) = .dbLabel3
					dbLabels(4) = .dbLabel4
					dbLabels(5) = .dbLabel5
					dbLabels(6) = .dbLabel6
					dbLabels(7) = .dbLabel7
					dbLabels(8) = .dbLabel8
					dbLabels(9) = .dbLabel9
					dbLabels(10) = .dbLabel10
					dbLabels(11) = .dbLabel11
					dbLabels(12) = .dbLabel12
					dbLabels(13) = .dbLabel13
					dbLabels(14) = .dbLabel14
					dbLabels(15) = .dbLabel15
					dbLabels(16) = .dbLabel16
					dbLabels(17) = .dbLabel17
					dbLabels(18) = .dbLabel18
					dbLabels(19) = .dbLabel19
					dbLabels(20) = .dbLabel20
					dbLabels(21) = .dbLabel21
					dbLabels(22) = .dbLabel22
					dbLabels(23) = .dbLabel23
					dbLabels(24) = .dbLabel24
					dbLabels(25) = .dbLabel25
					dbLabels(26) = .dbLabel26
				End With
				With FCsvFldSet
					' Labels 0 to 6 show the seven role choices in the same order as
					' targetAccessFld, and this can include フィールド無.
					dbLabels(0).Text = targetAccessFld(0)
					dbLabels(1).Text = targetAccessFld(1)
					dbLabels(2).Text = targetAccessFld(2)
					dbLabels(3).Text = targetAccessFld(3)
					dbLabels(4).Text = targetAccessFld(4)
					dbLabels(5).Text = targetAccessFld(5)
					dbLabels(6).Text = targetAccessFld(6)
				End With
				' Caps the scan at 27 columns: a table with 30 columns scans k = 0 to 26, while
				' one with 10 columns scans k = 0 to 9.
				If DR.FieldCount <= 26 Then
					i = DR.FieldCount
				Else
					i = 27
				End If
				' Labels 7 to 26 take the columns not chosen for a role, in table order. Example:
				' with 10 columns, 3 of them chosen, the other 7 go to labels 7 to 13. Once label
				' 26 is filled the loop stops, so at most 20 extra columns are shown.
				j = 7
				For k = 0 To i - 1
					' A column picked for any role is skipped because it already appears in labels
					' 0 to 6. An empty name ends the scan.
					If DR.GetName(k) = targetAccessFld(0) Or DR.GetName(k) = targetAccessFld(1) Or DR.GetName(k) = targetAccessFld(2) Or DR.GetName(k) = targetAccessFld(3) Or DR.GetName(k) = targetAccessFld(4) Or DR.GetName(k) = targetAccessFld(5) Or DR.GetName(k) = targetAccessFld(6) Then
					ElseIf DR.GetName(k) = "" Then 
						Exit For
					Else
						dbLabels(j).Text = DR.GetName(k)
						If j >= 26 Then
							Exit For
						End If
						j = j + 1
					End If
				Next 
				' The reader must be closed before running ALTER TABLE on the same connection,
				' because OleDb allows only one open reader per connection and would reject
				' further commands.
				DR.Close()
				cmd.Dispose()
				
				' For a role left as フィールド無, a matching column is added. A failure adding ID only
				' shows a message and carries on. A failure on the send, name or email column
				' exits, so FCsvFldSet is not shown, and Finally still closes the connection.
				' Company, post and title get no column added.
				If FldID.Text = "フィールド無" Then
					Try
						' Counter is the Access autonumber type, which is the type the ID check's
						' message asks for when a column is chosen.
						sqlStr = "ALTER TABLE [" & TargetAccessTable_Renamed & "] ADD ID Counter(1)"
						cmd = New OleDbCommand(sqlStr, DB_ConnectionString_Renamed)
						cmd.ExecuteNonQuery()
						cmd.Dispose()
					Catch excep As Exception
						System.Windows.Forms.MessageBox.Show("IDの追加でエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
					End Try
				End If
				
				If FldSend.Text = "フィールド無" Then
					Try
						' BIT is the Access Yes/No type, which is the type the send check's
						' message asks for.
						sqlStr = "ALTER TABLE [" & TargetAccessTable_Renamed & "] ADD 送信チェック BIT"
						cmd = New OleDbCommand(sqlStr, DB_ConnectionString_Renamed)
						cmd.ExecuteNonQuery()
						cmd.Dispose()
					Catch excep As Exception
						System.Windows.Forms.MessageBox.Show("送信チェックの追加でエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
						Exit Sub
					End Try
				End If
				
				If FldName.Text = "フィールド無" Then
					Try
						sqlStr = "ALTER TABLE [" & TargetAccessTable_Renamed & "] ADD 名前 TEXT(255)"
						cmd = New OleDbCommand(sqlStr, DB_ConnectionString_Renamed)
						cmd.ExecuteNonQuery()
						cmd.Dispose()
					Catch excep As Exception
						System.Windows.Forms.MessageBox.Show("名前の追加でエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
						Exit Sub
					End Try
				End If
				
				If FldEmail.Text = "フィールド無" Then
					Try
						sqlStr = "ALTER TABLE [" & TargetAccessTable_Renamed & "] ADD EMail TEXT(255)"
						cmd = New OleDbCommand(sqlStr, DB_ConnectionString_Renamed)
						cmd.ExecuteNonQuery()
						cmd.Dispose()
					Catch excep As Exception
						System.Windows.Forms.MessageBox.Show("EMailの追加でエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
						Exit Sub
					End Try
				End If
				
				' Runs while the table connection is still open; it opens its own connection to
				' the CSV folder.
				getCsvFldList()
				
			End With
			
		Catch excep2 As Exception
			System.Windows.Forms.MessageBox.Show("フィールドの設定中にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			Exit Sub
		Finally
			If DB_ConnectionString_Renamed IsNot Nothing Then
				DB_ConnectionString_Renamed.Close()
			End If
		End Try
		' This step is not reached after the outer error message, so the mapping dialog opens only
		' when field setup did not fail. This form stays open under it, so that its Back returns here.
		FCsvFldSet.ShowDialog()
		
	End Sub
	
	Private Sub TargetAccessTable_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TargetAccessTable.SelectedIndexChanged
		ClearAccessFldList()
		getAccessFldList()
	End Sub
	
	''' <summary>
	''' Points CsvFlds at FCsvFldSet's 27 combo boxes and fills boxes 1 to 26 with the CSV's column
	''' names. The text driver treats ConvertCsvDir as the database and ConvertFileName as a table
	''' in it. A failure is reported here and not rethrown, so ConvertNext_Click still shows
	''' FCsvFldSet without the CSV names.
	''' </summary>
	Private Sub getCsvFldList()
		
		Dim ConnectionString As String
		Dim cmd As OleDbCommand
		Dim DR As OleDbDataReader
		Dim DB_Conn As OleDbConnection
		Dim i As Integer
		ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ConvertCsvDir & ";" & ";Extended Properties=text;"
		DB_Conn = New OleDbConnection(ConnectionString)
		
		Try
			ReDim CsvFlds(26)
			With FCsvFldSet
				CsvFlds(0) = .ComboBox0
				CsvFlds(1) = .ComboBox1
				CsvFlds(2) = .ComboBox2
				CsvFlds(3) = .ComboBox3
				CsvFlds(4) = .ComboBox4
				CsvFlds(5) = .ComboBox5
				CsvFlds(6) = .ComboBox6
				CsvFlds(7) = .ComboBox7
				CsvFlds(8) = .ComboBox8
				CsvFlds(9) = .ComboBox9
				CsvFlds(10) = .ComboBox10
				CsvFlds(11) = .ComboBox11
				CsvFlds(12) = .ComboBox12
				CsvFlds(13) = .ComboBox13
				CsvFlds(14) = .ComboBox14
				CsvFlds(15) = .ComboBox15
				CsvFlds(16) = .ComboBox16
				CsvFlds(17) = .ComboBox17
				CsvFlds(18) = .ComboBox18
				CsvFlds(19) = .ComboBox19
				CsvFlds(20) = .ComboBox20
				CsvFlds(21) = .ComboBox21
				CsvFlds(22) = .ComboBox22
				CsvFlds(23) = .ComboBox23
				CsvFlds(24) = .ComboBox24
				CsvFlds(25) = .ComboBox25
				CsvFlds(26) = .ComboBox26
			End With
			'データベースを開く
			DB_Conn.Open()
			'CSVファイルからレコードセットを取り出す
			cmd = New OleDbCommand("SELECT * FROM " & ConvertFileName, DB_Conn)
			DR = cmd.ExecuteReader
			' Boxes 1 to 3 get 該当なし as their first entry, so those can be mapped to nothing. Box 0
			' receives no items here.
			CsvFlds(1).Items.Add("該当なし")
			CsvFlds(2).Items.Add("該当なし")
			CsvFlds(3).Items.Add("該当なし")
			' Every CSV column name is added to each of boxes 1 to 26, in file order. For example,
			' a 5-column CSV adds 5 entries to each box, giving 6 in boxes 1 to 3.
			For i = 0 To DR.FieldCount - 1
				Dim j As Short
				For j = 1 To 26
					CsvFlds(j).Items.Add(DR.GetName(i))
				Next 
			Next i
			
			DR.Close()
			
		Catch excep As Exception
			System.Windows.Forms.MessageBox.Show("CSVファイルに接続できませんでした。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
		Finally
			If DB_Conn IsNot Nothing Then
				DB_Conn.Close()
			End If
		End Try
		
	End Sub
	
	''' <summary>
	''' Next needs a value in all seven role boxes. フィールド無 counts as a value; a blank box does not,
	''' such as one left by a rejected ID or send choice or by ClearAccessFldList.
	''' </summary>
	Private Sub NextButtonCheck()
		If FldID.Text <> "" And FldSend.Text <> "" And FldName.Text <> "" And FldEmail.Text <> "" And FldCompany.Text <> "" And FldPost.Text <> "" And FldTitle.Text <> "" Then
			ConvertNext.Enabled = True
		Else
			ConvertNext.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Fills each role box with フィールド無 followed by every column name of the chosen table, taken
	''' from a SELECT * reader without reading rows. It appends, so it relies on ClearAccessFldList
	''' running first, as TargetAccessTable_SelectedIndexChanged does.
	''' </summary>
	Private Sub getAccessFldList()
		Dim cmd As OleDbCommand
		Dim DR As OleDbDataReader
		Dim DB_ConnectionString_Renamed As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & TargetAccessFile.Text & ";;Jet OLEDB:Engine Type=6;")
		Dim i As Short
		Dim TargetAccessFile_Renamed As String
		Dim TargetAccessTable_Renamed As String
		TargetAccessFile_Renamed = TargetAccessFile.Text
		TargetAccessTable_Renamed = TargetAccessTable.Text
		
		Try
			' フィールド無 is added before the database is opened, so it is offered even when reading
			' the columns fails.
			FldID.Items.Add("フィールド無")
			FldSend.Items.Add("フィールド無")
			FldName.Items.Add("フィールド無")
			FldEmail.Items.Add("フィールド無")
			FldCompany.Items.Add("フィールド無")
			FldPost.Items.Add("フィールド無")
			FldTitle.Items.Add("フィールド無")
			DB_ConnectionString_Renamed.Open()
			cmd = New OleDbCommand("SELECT * FROM [" & TargetAccessTable_Renamed & "]", DB_ConnectionString_Renamed)
			DR = cmd.ExecuteReader
			For i = 0 To DR.FieldCount - 1
				FldID.Items.Add(DR.GetName(i))
				FldSend.Items.Add(DR.GetName(i))
				FldName.Items.Add(DR.GetName(i))
				FldEmail.Items.Add(DR.GetName(i))
				FldCompany.Items.Add(DR.GetName(i))
				FldPost.Items.Add(DR.GetName(i))
				FldTitle.Items.Add(DR.GetName(i))
			Next 
		Catch excep2 As Exception
			System.Windows.Forms.MessageBox.Show("ファイルのフィールド名を取得してリストに追加する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
		Finally
			If DB_ConnectionString_Renamed IsNot Nothing Then
				DB_ConnectionString_Renamed.Close()
			End If
		End Try
	End Sub
	
	''' <summary>
	''' Empties the seven role boxes and their text. Any exception is ignored.
	''' </summary>
	Private Sub ClearAccessFldList()
		Try
			FldID.Items.Clear()
			FldSend.Items.Clear()
			FldName.Items.Clear()
			FldEmail.Items.Clear()
			FldCompany.Items.Clear()
			FldPost.Items.Clear()
			FldTitle.Items.Clear()
			FldID.Text = ""
			FldSend.Text = ""
			FldName.Text = ""
			FldEmail.Text = ""
			FldCompany.Text = ""
			FldPost.Text = ""
			FldTitle.Text = ""
		Catch excep As Exception
		End Try
	End Sub
	
	''' <summary>
	''' Resets the file, table and field choices, so the form starts with nothing chosen the next
	''' time it loads.
	''' </summary>
	Private Sub FCsvConvert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		ClearAccessFldList()
		TargetAccessTable.Items.Clear()
		TargetAccessTable.Text = ""
		TargetAccessFile.Text = ""
		
	End Sub
	
	''' <summary>
	''' Loads the whole CSV into the grid: ConvertCsvDir is the data source folder and the trimmed
	''' ConvertFileName is the table. If this fails, a message says the file cannot be converted and
	''' the form closes.
	''' </summary>
	Private Sub FCsvConvert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim MstMember As New OleDbConnection
		Dim MstMemberDset As New DataSet("CsvConvertData")
		
		Try
			MstMember.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ConvertCsvDir & ";" & ";Extended Properties=text;"
			
			MstMember.Open()
			
			Dim MstMemberSQL As String
			MstMemberSQL = "SELECT * FROM " & Trim(ConvertFileName)
			
			Dim MstMemberAdapter As New OleDbDataAdapter(MstMemberSQL, MstMember)
			
			MstMemberAdapter.Fill(MstMemberDset, "CsvConvertData")
			DataGridView1.DataSource = MstMemberDset.Tables("CsvConvertData")
			' Next starts enabled only if an ID choice is already present. After FormClosed's
			' reset it is blank, so Next starts disabled.
			If FldID.Text = "" Then
				ConvertNext.Enabled = False
			Else
				ConvertNext.Enabled = True
			End If
			
			MstMemberAdapter.Dispose()
			
		Catch excep As Exception
			System.Windows.Forms.MessageBox.Show("選択されたファイルは、CSV形式でないか、ファイル名に問題があるためコンバートできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			Me.Close()
		Finally
			If MstMember IsNot Nothing Then
				MstMember.Close()
			End If
			MstMemberDset.Dispose()
		End Try
	End Sub
	
	''' <summary>
	''' TextUpdate fires when the user types into the box. Blanking the text means only a table
	''' picked from the list can be used.
	''' </summary>
	Private Sub TargetAccessTable_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles TargetAccessTable.TextUpdate
		TargetAccessTable.Text = ""
	End Sub

    ''' <summary>
    ''' As with the table box, typed text is blanked, so each role takes only a listed column or
    ''' フィールド無.
    ''' </summary>
    Private Sub FldID_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldID.TextUpdate
        FldID.Text = ""
    End Sub

    Private Sub FldSend_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldSend.TextUpdate
        FldSend.Text = ""
    End Sub

    Private Sub FldName_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldName.TextUpdate
        FldName.Text = ""
    End Sub

    Private Sub FldEmail_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldEmail.TextUpdate
        FldEmail.Text = ""
    End Sub

    Private Sub FldCompany_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldCompany.TextUpdate
        FldCompany.Text = ""
    End Sub

    Private Sub FldPost_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldPost.TextUpdate
        FldPost.Text = ""
    End Sub

    ''' <summary>
    ''' A blanked title box keeps Next disabled the next time NextButtonCheck runs.
    ''' </summary>
    Private Sub FldTitle_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles FldTitle.TextUpdate
        FldTitle.Text = ""
    End Sub
End Class
