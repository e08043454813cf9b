' Reads and writes OAuth settings kept in two OLE DB databases: endpoint URLs and their
' parameters, provider parameters such as client id and secret, and each connection rule's
' provider and refresh token. Each database method opens its own connection, runs one command, and
' on an exception usually shows a message box and returns Nothing or False. Gmail verification
' runs in sequence: form checks, two parameter lookups, then GmailUtil. Module-level
' strOAuthProviderCode, strRefreshToken and strNicName are read by some methods, so they must be
' set before those calls.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Common
Imports Google.Apis.Auth.OAuth2
Imports System.Text.Json
Imports System.DirectoryServices
Imports Google.Apis.Util.Store
Imports MailKit

Partial Module Module1

	Public Enum enmMobileCarrier
		dokomo
		ezweb
		softbank
		emobile
		willcom
		other
	End Enum


	''' <summary>
	''' Selects the endpoint rows for the current provider code and the given process. If
	''' strOAuthProviderCode is not numeric, CInt throws and the method returns Nothing. When no row
	''' matches, a warning is shown but the empty table is still returned, so callers see zero rows
	''' rather than Nothing.
	''' </summary>
	Public Function GetEndPointURL(strProcess As String) As DataTable
		Dim oleDA As OleDbDataAdapter
		Dim oleDT As DataTable
		Dim oleCmd As OleDbCommand

		Try
			Using oleCon As New OleDbConnection
				Dim _int As Integer = CInt(strOAuthProviderCode)
				oleCon.ConnectionString = setSysConnectionString()
				oleCon.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleCon
				oleCmd.CommandText = "SELECT * FROM M_OAuthURL WHERE ProviderCode = " & _int & " AND Process = ?"
				' A Nothing process is sent as an empty string, so it matches only rows whose
				' Process is empty.
				oleCmd.Parameters.AddWithValue("@Process", If(strProcess, ""))
				oleDA = New OleDbDataAdapter
				oleDT = New DataTable
				oleDA.SelectCommand = oleCmd
				oleDA.Fill(oleDT)
				If oleDT.Rows.Count = 0 Then
					MessageBox.Show("該当するエンドポイントURLが存在しません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
				Return oleDT
			End Using
		Catch ex As Exception
			MessageBox.Show("エンドポイントURLの取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Looks up a parameter by name for the provider whose ProviderName is 'google', joined through
	''' the subquery on its id. If several rows match, the first one's ParamValue is used. A missing
	''' row and an error both return Nothing.
	''' </summary>
	Public Function GetGoogleOAuth2Data(key As String) As String
		Dim oleDA As OleDbDataAdapter
		Dim oleDT As DataTable
		Dim oleCmd As OleDbCommand

		Try
			Using oleCon As New OleDbConnection
				oleCon.ConnectionString = setSysConnectionString()
				oleCon.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleCon
				oleCmd.CommandText = "SELECT a.ParamValue FROM M_OAuthParam a , ( SELECT id as pid from `M_OAuthProvider`  WHERE `ProviderName` = 'google') as b WHERE  a.ProviderCode = b.pid and a.ParamName = ?"
				oleCmd.Parameters.AddWithValue("@ParamName", If(key, ""))
				oleDA = New OleDbDataAdapter
				oleDT = New DataTable
				oleDA.SelectCommand = oleCmd
				oleDA.Fill(oleDT)
				If oleDT.Rows.Count > 0 Then
					Return oleDT.Rows.Item(0).Item("ParamValue").ToString()
				Else
					Return Nothing
				End If
			End Using
		Catch ex As Exception
			MessageBox.Show("Google OAuth パラメータの取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return Nothing
		End Try
	End Function


	''' <summary>
	''' Reads the client_id parameter stored under provider code 3.
	''' </summary>
	Public Function GetMicrosoftSingleAuthParam() As String
		Dim oleDA As OleDbDataAdapter
		Dim oleDT As DataTable
		Dim oleCmd As OleDbCommand

		Try
			Using oleCon As New OleDbConnection
				oleCon.ConnectionString = setSysConnectionString()
				oleCon.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleCon
				oleCmd.CommandText = "SELECT * FROM M_OAuthParam a WHERE  a.ProviderCode = 3 and a.ParamName = 'client_id'"
				oleDA = New OleDbDataAdapter
				oleDT = New DataTable
				oleDA.SelectCommand = oleCmd
				oleDA.Fill(oleDT)
				If oleDT.Rows.Count = 0 Then
					Return Nothing
				Else
					Dim id As String = ""
					' Each row overwrites id, so if several rows match, the last one wins.
					' GetGoogleOAuth2Data takes the first instead.
					For Each row As DataRow In oleDT.Rows
						id = row.Item("ParamValue").ToString()
					Next
					Return id
				End If
			End Using
		Catch ex As Exception
			' Errors show a message and then return Nothing, as a missing row does.
			MessageBox.Show("クライアントIDの取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return Nothing
		End Try

	End Function

	''' <summary>
	''' Checks that the rule form has a server, an account and a port. Only the port is trimmed
	''' before its check. For example, a port of "  " fails, but a server name of " " passes.
	''' </summary>
	Public Function GoogleInfoCheck() As Boolean
		Dim accountName As String
		Dim smtpName As String
		Dim portText As String

		accountName = FConnectRule.SmtpAccount.Text
		smtpName = FConnectRule.SMTPServerName.Text

		If smtpName.Length = 0 Or accountName.Length = 0 Then
			MessageBox.Show("SMTPサーバー名、アカウント名を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End If
		portText = FConnectRule.SMTPPort.Text.Trim
		If portText.Length = 0 Then
			MessageBox.Show("ポート番号を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End If

		Return True
	End Function

	''' <summary>
	''' Returns True only when the form checks pass and GmailUtil accepts the trimmed account with
	''' the stored Google client id and secret. Each outcome is reported to the user in a message
	''' box.
	''' </summary>
	Public Function GmailAccountVerify() As Boolean
		Dim myAccount As String
		Dim clientId As String
		Dim clientSecret As String

		If Not GoogleInfoCheck() Then Return False
		myAccount = FConnectRule.SmtpAccount.Text.Trim()
		clientId = GetGoogleOAuth2Data("client_id")
		clientSecret = GetGoogleOAuth2Data("client_secret")
		Dim bResult As Boolean = GmailUtil.verifyGoogleAccountAuth2(myAccount, clientId, clientSecret)
		If Not bResult Then
			MessageBox.Show("アカウント認証失敗しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End If
		MessageBox.Show("アカウント認証成功", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Return True

	End Function


	''' <summary>
	''' Writes the client_id for provider code 3 and returns True only when at least one row
	''' changed. If no such row exists, it returns False without a message. On an error it shows a
	''' message and returns False.
	''' </summary>
	Public Function UpdateMicrosoftSingleAuthParam(strVal As String) As Boolean
		Dim oleCmd As OleDbCommand

		Try
			Using oleCon As New OleDbConnection
				oleCon.ConnectionString = setSysConnectionString()
				oleCon.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleCon
				oleCmd.CommandText = "UPDATE M_OAuthParam SET ParamValue = ? WHERE ProviderCode = 3 and ParamName = 'client_id'"
				oleCmd.Parameters.AddWithValue("@ParamValue", If(strVal, ""))
				Dim _cnt As Integer = oleCmd.ExecuteNonQuery()
				Return _cnt > 0
			End Using
		Catch ex As Exception
			MessageBox.Show("クライアントIDの更新時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End Try

	End Function

	''' <summary>
	''' Returns every parameter row linked to the URL id through M_OAuthParamCombination. The table
	''' holds the columns of both joined tables.
	''' </summary>
	Public Function GetEndPointParameter(intURLID As Integer) As DataTable
		Dim oleDA As OleDbDataAdapter
		Dim oleDT As DataTable
		Dim oleCmd As OleDbCommand

		Try
			Using oleCon As New OleDbConnection
				oleCon.ConnectionString = setSysConnectionString()
				oleCon.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleCon
				oleCmd.CommandText = "SELECT * FROM M_OAuthParam a,M_OAuthParamCombination b WHERE a.ID = b.Paramcode AND  b.URLCode =" & intURLID
				oleDA = New OleDbDataAdapter
				oleDT = New DataTable
				oleDA.SelectCommand = oleCmd
				oleDA.Fill(oleDT)
				Return oleDT
			End Using
		Catch ex As Exception
			MessageBox.Show("URLパラメータの取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return Nothing
		End Try
	End Function

	Public Function IsGoogleAuthProvider() As Boolean
		' String.CompareTo returns a positive value for a Nothing argument, so an unset provider
		' code gives False. Only a code comparing equal to "1" gives True.
		Return "1".CompareTo(strOAuthProviderCode) = 0
	End Function

	''' <summary>
	''' Reads the first ConnectRule row for the nickname from the registration database and returns
	''' its trimmed OAuthProvider. A null or empty value gives "". Exceptions also return "" and
	''' show no message.
	''' </summary>
	Public Function GetAuthProvider(nicName As String) As String
		Dim oleCmd As OleDbCommand
		Dim oleRe As DbDataReader

		Try
			Using oleConn As New OleDbConnection
				oleConn.ConnectionString = setRegConnectionString
				oleConn.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleConn
				oleCmd.CommandText = "SELECT * FROM ConnectRule WHERE NicName=?;"
				oleCmd.Parameters.AddWithValue("@NicName", If(nicName, ""))
				oleRe = oleCmd.ExecuteReader
				Do While oleRe.Read
					If String.IsNullOrEmpty(oleRe.Item("OAuthProvider").ToString) Then
						Return ""
					Else
						Return oleRe.Item("OAuthProvider").ToString.Trim
					End If
				Loop
			End Using
		Catch ex As Exception
			Return ""
		End Try

	End Function

	''' <summary>
	''' Saves strRefreshToken on the rule named by strNicName and stamps TokenYMD with today's date.
	''' Errors are shown to the user.
	''' </summary>
	Public Function TokenInfoUpdate() As Short
		Dim oleCmd As OleDbCommand

		Try
			Using oleConn As New OleDbConnection
				oleConn.ConnectionString = setRegConnectionString
				oleConn.Open()
				oleCmd = New OleDbCommand
				oleCmd.Connection = oleConn
				' In this format string, "/" is replaced by the current culture's date separator.
				oleCmd.CommandText = "UPDATE ConnectRule SET RefreshToken = ?,TokenYMD = '" & Date.Now.ToString("yyyy/MM/dd") & "' Where NicName = ?;"
				oleCmd.Parameters.AddWithValue("@RefreshToken", If(strRefreshToken, ""))
				' OLE DB parameters bind by position, not by name. The token must be added before
				' NicName to match the order of the ? marks.
				oleCmd.Parameters.AddWithValue("@NicName", If(strNicName, ""))

				Dim _cnt As Integer = oleCmd.ExecuteNonQuery()
			End Using
		Catch ex As Exception
			MessageBox.Show("リフレッシュトークンの更新時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Function


End Module
