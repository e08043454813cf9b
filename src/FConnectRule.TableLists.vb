' Fills the CTable list with table names from the configured database, using one routine per
' engine: MySQL and PostgreSQL go through ODBC with strCnString, while SQL Server goes through
' SqlClient with a connection built from the server and database boxes. Each routine clears the
' list only after its query has run, and shows an error box if anything fails. The remaining
' handlers react to form events: a change to AuthSystem re-runs MailAccountTabSetup, Cancel closes
' the form, and choosing an ID field checks its type and whether it is a reserved word.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FConnectRule
	Inherits System.Windows.Forms.Form
	
	Private Sub getTableNameMySQL()
		Dim FieldName As String
		
		' Called before strCnString is read, since strCnString is the connection string the ODBC
		' connection uses below.
		Call setdefConnectionString()
		Dim cn As New Odbc.OdbcConnection()
		Dim rs As Odbc.OdbcDataReader
		Dim cmd As Odbc.OdbcCommand
		
		With Me
			Try 
				cn.ConnectionString = strCnString
				
				cn.Open()
				
				cmd = New Odbc.OdbcCommand()
				cmd.Connection = cn
				' SHOW TABLES returns a single column with one table name per row, so the loop
				' reads column 0.
				cmd.CommandText = "show tables"
				
				rs = cmd.ExecuteReader
				
				CTable.Items.Clear()
				Do While rs.Read = True
					FieldName = rs.Item(0).ToString
					CTable.Items.Add((FieldName))
				Loop 
				rs.Close()
				
			Catch ex As Exception
				MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
				
			Finally 
				' Close runs on both the success and the error path, so the connection is released
				' either way.
				If cn IsNot Nothing Then
					cn.Close()
				End If
			End Try 
		End With 
	End Sub
	
	Private Sub getTableNamePostgre()
		Dim FieldName As String
		
		Call setdefConnectionString()
		Dim cn As New Odbc.OdbcConnection()
		Dim rs As Odbc.OdbcDataReader
		Dim cmd As Odbc.OdbcCommand
		
		With Me
			Try 
				cn.ConnectionString = strCnString
				
				cn.Open()
				
				cmd = New Odbc.OdbcCommand()
				cmd.Connection = cn
				' Skips tables whose names begin with pg and tables in the information_schema
				' schema, and returns the rest sorted by name.
				cmd.CommandText = "select tablename from pg_tables where not tablename like 'pg%' and not schemaname = 'information_schema' order by tablename;"
				
				rs = cmd.ExecuteReader
				
				CTable.Items.Clear()
				Do While rs.Read = True
					FieldName = rs.Item(0).ToString
					CTable.Items.Add((FieldName))
				Loop 
				rs.Close()
				
			Catch ex As Exception
				MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
				
			Finally 
				If cn IsNot Nothing Then
					cn.Close()
				End If
			End Try 
		End With 
	End Sub
	
	Private Sub getTableNameSQL()
		
		Call setdefConnectionString()
		strCnString = Mid(strCnString, 19)
		
		Dim dr As DataRow
		' Integrated Security=SSPI signs in with the current Windows account, so no user name or
		' password from the form is sent.
		Dim cn As New SqlClient.SqlConnection("Server=" & Trim(defServerName.Text) & _
					";Database=" & Trim(defDatabaseName.Text) & _
					";Persist Security Info=FALSE" & _
					";Integrated Security=SSPI")
		
		' The BASE TABLE filter leaves out views.
		Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
											   "WHERE TABLE_TYPE = 'BASE TABLE' " & _
											   "ORDER BY TABLE_TYPE", cn)
		Dim dt As New DataTable
		Try
			da.Fill(dt)
		Catch ex As Exception
			MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Leaving here keeps the existing list unchanged when the query fails.
			Exit Sub
		End Try
		CTable.Items.Clear()
		For Each dr In dt.Rows
			' Column index 2 of INFORMATION_SCHEMA.TABLES is TABLE_NAME, which follows
			' TABLE_CATALOG and TABLE_SCHEMA.
			CTable.Items.Add(dr.Item(2))
		Next 
	End Sub
	
	Private Sub AuthSystem_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AuthSystem.TextChanged
		
		MailAccountTabSetup()
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		
		Me.Close()
	End Sub
	
	Private Sub CIDNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CIDNo.SelectedIndexChanged
		
		Dim FFieldType As Short
		Dim tFieldName As String
		
		With Me
			Dim tDefTable As String : tDefTable = .defTable.Text
			tFieldName = .CTable.Text
			Dim tCfieldname As String : tCfieldname = CIDNo.Text
			
			' Short.Parse throws if dbFileType is not numeric, and only file types 0 and 1 get the
			' field-type check.
			FFieldType = Short.Parse(.dbFileType.Text)
			dbPassword = .dbPasswd.Text
			If FFieldType = 0 Or FFieldType = 1 Then
				If SelectFieldType(tDefTable, tFieldName, tCfieldname, FFieldType) <> 3 Then 'オートナンバー
					MessageBox.Show("ID No.フィールドはオートナンバー型フィールドを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
					CIDNo.SelectedText = ""
					Exit Sub
				End If
			End If
			
			' A reserved field name, where chkReservedWords returns 1, also clears the selection,
			' but unlike the type check it shows no message.
			If ReservedWords.chkReservedWords(tCfieldname) = 1 Then CIDNo.SelectedText = ""
			
		End With 
	End Sub
End Class
