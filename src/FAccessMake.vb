' Lets the user pick a path and a table name, creates a new Access database file holding one empty
' table through ADOX, and then passes both names to FAccessFile. Load clears the two text boxes,
' and the browse handler fills in the path and turns both boxes white. The create handler checks
' that both boxes are non-blank, builds an ACE OLE DB connection string, creates the catalog and
' appends the table. Whether creation succeeds or fails, this form then closes and FAccessFile
' opens modally with the entered names.
Option Strict Off
Option Explicit On
imports ADOX
imports System.IO
Friend Class FAccessMake
	Inherits System.Windows.Forms.Form
	
	Private Sub SaveFileDialog_OpenButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveFileDialog_OpenButton.Click
		
        Dim SaveFileDialog As New SaveFileDialog
		
		SaveFileDialog.Title = "ファイル名設定"
		SaveFileDialog.FileName = ""
		SaveFileDialog.Filter = "すべてのファイル (*.*)|*.*|Microsoft Access ﾃﾞｰﾀﾍﾞｰｽ (*.accd*)|*.accd*"
		SaveFileDialog.FilterIndex = 2
		SaveFileDialog.RestoreDirectory = True
		
		If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			Dim fileNameLower As String = SaveFileDialog.FileName.ToLower()
			' The match ignores case; any other name gets ".accdb" added, so "sales" becomes
			' "sales.accdb" while "Sales.ACCDB" stays as it is.
			If fileNameLower.EndsWith(".accdb") Or fileNameLower.EndsWith(".accde") Then
				AccessFileName.Text = SaveFileDialog.FileName
			Else
				AccessFileName.Text = SaveFileDialog.FileName & ".accdb"
			End If
			AccessFileName.BackColor = System.Drawing.Color.White
			AccessTableName.BackColor = System.Drawing.Color.White
			AccessTableName.Focus()
		End If
		
		SaveFileDialog.Dispose()
		
	End Sub
	
	Private Sub FAccessMake_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		TimerOn()
	End Sub
	
	Private Sub MakeAccessFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MakeAccessFile.Click
		
        Dim dataFile, tableName, sqlText As String
		
		' Both checks exit before the Try, so the Finally block below only runs once dataFile and
		' tableName hold values.
		If Trim(AccessFileName.Text) <> "" Then
			dataFile = AccessFileName.Text
		Else
			MessageBox.Show("新規作成するデータベースファイル名を指定してください" & vbCrLf & "参照ボタンをクリックするとダイアログが表示されます", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			AccessFileName.Focus()
			Exit Sub
		End If
		
		If Trim(AccessTableName.Text) <> "" Then
			tableName = AccessTableName.Text
		Else
			MessageBox.Show("作成するテーブル名を入力してください" & vbCrLf & "但し、テーブル名の最初の文字に数字を指定しないでください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		sqlText = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dataFile & ";;Jet OLEDB:Engine Type=6;"
		
		Dim catalog As Catalog = Nothing
		Try
			catalog = New CatalogClass
			
			catalog.Create(sqlText)
			' The table is appended through this connection, so it is written into the file just
			' created.
			catalog.ActiveConnection = sqlText
			
			' The table gets a name but no columns.
			Dim table As Table = New TableClass
			table.Name = tableName
			
			catalog.Tables.Append(table)
			
		Catch ex As Exception
			
			MessageBox.Show("Accessファイル作成時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		Finally
			
			If catalog IsNot Nothing AndAlso catalog.ActiveConnection IsNot Nothing Then
				catalog.ActiveConnection.Close()
			End If
			
			' Closing first raises this form's FormClosed handler before the modal dialog blocks
			' this method.
			With FAccessFile
				.AccessFile.Text = dataFile
				.AccessTable.Text = tableName
				Me.Close()
				.ShowDialog()
			End With
			
		End Try
		
	End Sub
	
	Private Sub AccessMakeCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AccessMakeCancel.Click
		Me.Close()
	End Sub
	
	Private Sub FAccessMake_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		
		AccessFileName.Text = ""
		' Both boxes keep a non-white background until a file is chosen.
		AccessFileName.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		AccessTableName.Text = ""
		AccessTableName.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		
	End Sub
End Class
