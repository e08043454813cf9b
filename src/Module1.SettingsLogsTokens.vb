' Reads and writes settings in three OleDb databases: the rule database holding ConnectRule, the
' log database holding Log and ConnLog, and the system database holding M_OAuthURL. Results go to
' module-level fields and to controls on FBase, FReserve and FConnectRule. ExportCSV writes a
' DataTable out as a Shift-JIS CSV file. GetToken posts form values to an OAuth token endpoint and
' stores the returned access and refresh tokens in module fields. When FConnectRule is hidden,
' GetToken takes the Microsoft single-tenant ID from GetMicrosoftSingleTenantId, which reads the
' authorize URL that UpdateMicrosoftSingleAuthorizeURL rewrites.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security.Cryptography
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports System.Text
Imports MailKit
Imports System.Net
Imports System.Text.Json

Partial Module Module1

    ''' <summary>
    ''' Reports its result through side effects: it sets MailType, CharCode, strFixedSubject and
    ''' strFixedBody, and writes a summary into the FReserve.BodyType label.
    ''' </summary>
    Public Function getMailBodyType(ByRef tmpAccount As String) As Short
        Dim DB As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(setRegConnectionString)
        Dim DBCommand As System.Data.OleDb.OleDbCommand
        Dim SelectedOption As String
        Dim SQLCommand As String

        DB.Open()

        DBCommand = New System.Data.OleDb.OleDbCommand()

        Try

            DBCommand.Connection = DB

            SQLCommand = "SELECT MailType, MailCharacter, FixedSubject, FixedBody From ConnectRule WHERE NicName=?;"
            DBCommand.CommandText = SQLCommand
            ' A Nothing account is sent as an empty string rather than as a null, so the
            ' positional parameter always carries a value.
            DBCommand.Parameters.AddWithValue("?", If(tmpAccount, ""))
            Dim DataReader As System.Data.OleDb.OleDbDataReader = DBCommand.ExecuteReader

            'データは全部で１つ
            While DataReader.Read
                ' If several rows share the NicName, each pass overwrites the fields and the last
                ' row wins. If no row matches, the fields and the label keep whatever values they
                ' had before.
                MailType = DataReader.Item("MailType")

                '文字コードの表示
                Try
                    ' If reading or converting this column throws, CharCode falls back to
                    ' MAIL_CHARACTER_CODE and then gets the default display label below.
                    CharCode = DataReader.Item("MailCharacter")
                Catch ex As Exception
                    CharCode = MAIL_CHARACTER_CODE
                End Try

                ' Maps a charset name to its display label, so "euc-jp" gives "日本語 (EUC)". A name
                ' with no matching case gets the same label as the default code.
                Select Case CharCode
                    Case MAIL_CHARACTER_CODE
                        SelectedOption = MAIL_CHARACTER
                    Case "utf-8"
                        SelectedOption = "Unicode (UTF-8)"
                    Case "utf-7"
                        SelectedOption = "Unicode (UTF-7)"
                    Case "euc-jp"
                        SelectedOption = "日本語 (EUC)"
                    Case "iso-8859-1"
                        SelectedOption = "西ヨーロッパ言語(ISO)"
                    Case "windows-1252"
                        SelectedOption = "西ヨーロッパ言語(Windows)"
                    Case "iso-8859-2"
                        SelectedOption = "中央ヨーロッパ言語(ISO)"
                    Case "windows-1250"
                        SelectedOption = "中央ヨーロッパ言語(Windows)"
                    Case "gb2312"
                        SelectedOption = "簡体字中国語 (GB2312)"
                    Case "big5"
                        SelectedOption = "繁体字中国語 (Big5)"
                    Case "hz-gb-2312"
                        SelectedOption = "簡体字中国語 (HZ)"
                    Case "ks_c_5601-1987"
                        SelectedOption = "韓国語"
                    Case "euc-kr"
                        SelectedOption = "韓国語(EUC)"
                    Case "windows-874"
                        SelectedOption = "タイ語(Windows)"
                    Case "windows-1258"
                        SelectedOption = "ベトナム語(Windows)"
                    Case "iso-8859-15"
                        SelectedOption = "ラテン語9(ISO)"
                    Case "us-ascii"
                        SelectedOption = "US-ASCII"
                    Case "iso-8859-5"
                        SelectedOption = "キリル語(ISO)"
                    Case "koi8-u"
                        SelectedOption = "キリル語(KOI8-R)"
                    Case "windows-1251"
                        SelectedOption = "キリル語(Windows)"
                    Case "iso-8859-7"
                        SelectedOption = "ギリシャ語(ISO)"
                    Case "windows-1253"
                        SelectedOption = "ギリシャ語(Windows)"
                    Case "iso-8859-9"
                        SelectedOption = "トルコ語(ISO)"
                    Case "windows-1254"
                        SelectedOption = "トルコ語(Windows)"
                    Case "windows-1255"
                        SelectedOption = "ヘブライ語(Windows)"
                    Case "windows-1256"
                        SelectedOption = "アラビア語(Windows)"
                    Case "iso-8859-4"
                        SelectedOption = "バルト語(ISO)"
                    Case "windows-1257"
                        SelectedOption = "バルト語(Windows)"
                    Case "iso-8859-13"
                        SelectedOption = "エストニア語(ISO)"
                    Case Else
                        SelectedOption = MAIL_CHARACTER
                End Select

                ' Only 0 means plain text and any other MailType counts as HTML. For example,
                ' MailType 1 with "utf-8" shows "HTML形式 : Unicode (UTF-8)".
                If MailType = 0 Then
                    FReserve.BodyType.Text = "テキスト形式 : " & SelectedOption
                Else
                    FReserve.BodyType.Text = "HTML形式 : " & SelectedOption
                End If

                ' The fixed subject and body are stored in module fields for later use by other
                ' code.
                strFixedSubject = DataReader.Item("FixedSubject")
                strFixedBody = DataReader.Item("FixedBody")
            End While

            DataReader.Close()

        Catch ex As Exception
            ' Any field assigned before the failure keeps its new value.
            MessageBox.Show("メールの形式を取得して表示する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If DB IsNot Nothing Then
                DB.Close()
            End If
        End Try

    End Function

    'CSV文字変換処理
    Public Function ConvertCsv() As Integer
        ' Asks the user for a file, stores its name and folder in ConvertFileName and
        ' ConvertCsvDir, and only then opens FCsvConvert modally. Cancelling the dialog returns
        ' before any field is touched.
        Dim ofd As New OpenFileDialog()
        Dim FileName As String
        Dim DirName As String

        Try
            'ファイルを開くダイアログボックスのタイトル
            ofd.Title = "CSV形式ファイル選択"
            'デフォルトのファイル名
            ofd.FileName = ""
            '[ファイルの種類]に表示されるフィルタ
            'CSVファイルのみの場合は「CSV形式ファイル (*.csv)|*.csv」とする
            ofd.Filter = "すべてのファイル (*.*)|*.*|CSV形式ファイル (*.csv)|*.csv"
            '[ファイルの種類]ではじめに選択されるものを指定
            ofd.FilterIndex = 2
            'ダイアログボックスを閉じる前に現在のディレクトリを復元する
            ofd.RestoreDirectory = True
            '「ファイルを変換」ダイアログ処理
            If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then     '選択ファイルを開く処理が成功した場合
                FileName = ofd.FileName                                         'ファイルパスの取得
                ' DirectoryInfo.Name on a file path returns the last path segment, which is the
                ' file name including its extension.
                Dim DirInfo As New System.IO.DirectoryInfo(ofd.FileName)
                ConvertFileName = DirInfo.Name                                  'ファイル名の取得
            Else                                                                '選択ファイルを開く処理が失敗した場合
                Exit Function                                                   '取消し
            End If

            '変換対象フォルダパス格納
            Dim short01, short02, short03 As Short
            short01 = FileName.Length                                           'ファイルパスの長さ
            short02 = ConvertFileName.Length                                    'ファイル名の長さ
            ' The folder is the path minus the file name. For "C:\data\a.csv" (13 characters) and
            ' "a.csv" (5 characters), the difference of 8 leaves "C:\data\" with its trailing
            ' backslash.
            short03 = short01 - short02

            ConvertCsvDir = Microsoft.VisualBasic.Left(FileName, short03)       'フォルダパスの取得
            ' The conversion dialog opens only after both module fields above have been set.
            FCsvConvert.ShowDialog()
        Catch ex As Exception
        Finally
            ofd.Dispose()
        End Try
    End Function

    'タイマーON
    Public Sub TimerOn()
        ' Enables Timer1 and swaps the ON/OFF indicators. TimerOff below is its exact mirror.
        With FBase
            .Timer1.Enabled = True
            .TimerTrue.Visible = True
            .TimerFalse.Visible = False
            .Label_TimerState.Text = "ON"
        End With
    End Sub

    'タイマーOFF
    Public Sub TimerOff()
        With FBase
            .Timer1.Enabled = False
            .TimerTrue.Visible = False
            .TimerFalse.Visible = True
            .Label_TimerState.Text = "OFF"
        End With
    End Sub

    '送信設定リストの取得
    Public Sub getSelectRuleItem()
        ' Fills FBase.SelectRule with rule nicknames in alphabetical order.
        Dim DB As New OleDb.OleDbConnection()

        Try
            DB.ConnectionString = setRegConnectionString()
            DB.Open()
            Dim DBCommand As New OleDb.OleDbCommand
            DBCommand.Connection = DB
            DBCommand.CommandText = "SELECT NicName, SettingState FROM ConnectRule ORDER BY NicName;"

            ' The list is cleared before reading, so repeated calls do not add duplicate entries.
            FBase.SelectRule.Items.Clear()

            Dim DataReader As OleDb.OleDbDataReader = DBCommand.ExecuteReader
            While DataReader.Read
                ' Only a SettingState of -1 hides a rule; any other value, including 0, is listed.
                If DataReader.Item("SettingState") <> -1 Then
                    Dim strNicName As String = DataReader.Item("NicName").ToString()
                    FBase.SelectRule.Items.Add(strNicName)
                End If
            End While

            DataReader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "送信設定リスト取得時にエラーが発生しました")
        Finally
            If DB IsNot Nothing Then
                DB.Close()
            End If
        End Try
    End Sub

    '送信ログ件数の取得
    Public Function SendLogCount() As Integer
        ' Counts the rows of the Log table. On error it shows a message and returns 0, the default
        ' value of intCount.
        Dim intCount As Integer
        Dim DB As New OleDb.OleDbConnection()
        Dim DBCommand As New OleDb.OleDbCommand

        Try
            DB.ConnectionString = setLogConnectionString()
            Dim strSQL As String = "SELECT COUNT(*) From Log"
            DBCommand.Connection = DB
            DB.Open()
            DBCommand.CommandText = strSQL
            ' The scalar COUNT result is converted through a string into an Integer.
            intCount = CInt(CStr(DBCommand.ExecuteScalar()))
        Catch ex As Exception
            MessageBox.Show("レコード数取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If DB IsNot Nothing Then
                DB.Close()
            End If
        End Try

        Return intCount
    End Function

    '接続ログ件数の取得
    Public Function ConnLogCount() As Integer
        ' Same as SendLogCount but counts the ConnLog table.
        Dim intCount As Integer
        Dim DB As New OleDb.OleDbConnection()
        Dim DBCommand As New OleDb.OleDbCommand

        Try
            DB.ConnectionString = setLogConnectionString()
            Dim strSQL As String = "SELECT COUNT(*) From ConnLog"
            DBCommand.Connection = DB
            DB.Open()
            DBCommand.CommandText = strSQL
            intCount = CInt(CStr(DBCommand.ExecuteScalar()))
        Catch ex As Exception
            MessageBox.Show("レコード数取得の際にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If DB IsNot Nothing Then
                DB.Close()
            End If
        End Try

        Return intCount
    End Function

    '送信ログの削除
    Public Sub SendLogDelete(ByVal sender As Object, ByVal e As System.EventArgs, Optional ByVal strTable As String = "Log", Optional ByVal strLogName As String = "送信ログ")
        ' The sender/EventArgs signature lets this be wired directly as a menu handler. The
        ' optional arguments choose the table and the name shown in the messages, and Cancel on
        ' the confirmation leaves the table untouched.
        If MessageBox.Show(strLogName & "を削除しますがよろしいですか?", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim DB As New OleDb.OleDbConnection()
        Dim DBCommand As New OleDb.OleDbCommand

        Try
            DB.ConnectionString = setLogConnectionString()
            DBCommand.Connection = DB
            DB.Open()
            ' Removes every row of strTable (Log unless the ConnLog menu passes ConnLog).
            DBCommand.CommandText = "DELETE FROM " & strTable & ";"
            Dim intRes As Integer = DBCommand.ExecuteNonQuery()
            ' The completion message appears whatever number of rows was deleted, including zero.
            MessageBox.Show(strLogName & "の削除が終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(strLogName & "削除の際にに何らかのエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If DB IsNot Nothing Then
                DB.Close()
            End If
        End Try
    End Sub

    'MD5ハッシュ文字列への変換
    Public Function ChangeToMD5(ByVal InputText As String) As String
        ' Returns the MD5 digest as 32 lowercase hex characters. The bytes come from
        ' Encoding.Default, the system code page, so the same non-ASCII text can hash differently
        ' on machines with different code pages.
        Dim strResult As String

        Try
            Dim md5 As New MD5CryptoServiceProvider()
            Dim byteData As Byte() = Encoding.Default.GetBytes(InputText)
            Dim byteHash As Byte() = md5.ComputeHash(byteData)
            Dim sb As New StringBuilder()
            Dim b As Byte
            For Each b In byteHash
                ' "x2" gives two lowercase digits per byte, so 0x0A becomes "0a" and the output
                ' length stays fixed.
                sb.Append(b.ToString("x2"))
            Next
            strResult = sb.ToString()
        Catch ex As Exception
            '変換できない場合は入力値をそのまま返却
            strResult = InputText
        End Try

        Return strResult
    End Function

    'CSV出力
    Public Sub ExportCSV(ByVal DataSource As DataSet, ByVal DataMember As String, ByVal DataTarget As String)
        ' Builds the whole file in memory first, then writes it out. Header names are written
        ' unquoted and rows end in CRLF.
        Dim sb As New StringBuilder()
        ' DataMember must name a table in the DataSet. An unknown name gives Nothing, and the
        ' column loop below then throws.
        Dim dt As DataTable = DataSource.Tables(DataMember)
        Dim sw As StreamWriter
        Dim i As Integer

        'ヘッダ行
        For i = 0 To dt.Columns.Count - 1
            sb.Append(dt.Columns(i).ColumnName)
            If i < dt.Columns.Count - 1 Then sb.Append(",")
        Next
        sb.Append(vbCrLf)

        'データ行
        For intRow As Integer = 0 To dt.Rows.Count - 1
            For intCol As Integer = 0 To dt.Columns.Count - 1
                ' Each cell is appended as its ToString text in double quotes (inner quotes
                ' doubled), so commas and line breaks stay in the field. A DBNull cell becomes "".
                sb.Append("""" & dt.Rows(intRow)(intCol).ToString().Replace("""", """""") & """")
                If intCol < dt.Columns.Count - 1 Then sb.Append(",")
            Next
            sb.Append(vbCrLf)
        Next

        Try
            ' Passing False overwrites any existing file. Characters with no Shift-JIS form are
            ' replaced by the encoder's fallback character.
            sw = New StreamWriter(DataTarget, False, Encoding.GetEncoding("shift-jis"))
            sw.Write(sb.ToString())
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            ' Write errors go back to the caller, which must handle them.
            Throw ex
        Finally
        End Try
    End Sub

#Region "トークン取得"
    ''' <summary>
    ''' パラメータを連結してURLの取得/有効期限切れトークンのリフレッシュ
    ''' </summary>
    ''' <param name="strProcess"></param>
    ''' <returns></returns>
    Public Function GetToken(strProcess As String) As Short
        ' strProcess is "token" or "refresh". Returns 0 once the request completes, and -1 when no
        ' endpoint row set is found or any step throws, in which case a message is shown.
        Dim dtTmp As New DataTable

        Try
            '処理区分="token" or "refresh"のURL、ProviderCodeを取得
            dtTmp = getEndPointURL(strProcess)
            'URL情報が取得できなかった
            If IsNothing(dtTmp) Then
                Return -1
            End If


            Dim strURL As String = ""
            Dim strProvider As String = ""
            ' If several rows come back, the last row's URL and ID are used. With no rows, the URL
            ' stays empty.
            For Each pRow As DataRow In dtTmp.Rows
                strURL = pRow("URL").ToString()
                strProvider = pRow("ID").ToString()
            Next


            'SingleTenantだった場合（送信設定画面を表示中は画面の選択、送信中は送信設定のプロバイダと保存済みのテナントID）
            Dim blnForm As Boolean = FConnectRule.Visible
            ' While FConnectRule is open, the on-screen choice decides single-tenant mode
            ' (Option18 checked and Microsoft single selected). Otherwise a saved provider code of
            ' "3" decides it.
            Dim isSingle As Object = If(blnForm, FConnectRule.Option18.Checked And FConnectRule.isMicrosoftSingleSelected(), strOAuthProviderCode = "3")
            ' In single-tenant mode the tenant ID comes from the form's text box, or from the
            ' stored authorize URL when the form is hidden.
            If isSingle Then
                '個別URLの場合はフォームから生成
                strURL = GmailUtil.MSSinglePrefix & If(blnForm, FConnectRule.txtTenantID.Text.Trim(), GetMicrosoftSingleTenantId()) & GmailUtil.MSSingleSuffixToken
            End If

            'Providerコードから必要パラメータを取得(プロバイダ:client_id,client_secret,redirect_uri,etc... 処理区分:code,grant_type,etc...)
            dtTmp.Clear()
            ' The row's ID column is used as the provider key for looking up its parameter list.
            dtTmp = getEndPointParameter(strProvider)

            Dim param As New System.Collections.Specialized.NameValueCollection

            'プロセスごとのパラメータの差異吸収
            Dim strAuthOrRe As String = ""
            Dim strGrantType As String = ""
            ' Any other strProcess value leaves both strings empty, so the @code and @grant
            ' placeholders become empty values.
            If strProcess = "token" Then
                strAuthOrRe = strAuthorizeCode
                strGrantType = "authorization_code"
            ElseIf strProcess = "refresh" Then
                strAuthOrRe = strRefreshToken
                strGrantType = "refresh_token"
            End If


            'パラメータのチェック
            Dim work As String = ""
            ' Only values exactly equal to "@code" or "@grant" are substituted. For a refresh,
            ' rows (grant_type, "@grant") and (code, "@code") become grant_type=refresh_token and
            ' code=strRefreshToken. The client_id comes from the form only when it is open with
            ' Microsoft single selected.
            For Each pRow As DataRow In dtTmp.Rows
                'アクセストークン取得時のauthorization_codeパラメータ
                If pRow("ParamValue").ToString() = "@code" Then
                    work = Replace(pRow("ParamValue").ToString(), "@code", strAuthOrRe)
                ElseIf pRow("ParamValue").ToString() = "@grant" Then
                    work = Replace(pRow("ParamValue").ToString(), "@grant", strGrantType)
                ElseIf pRow("ParamName").ToString() = "client_id" And blnForm AndAlso FConnectRule.isMicrosoftSingleSelected() Then
                    work = FConnectRule.txtClientID.Text.Trim()
                Else
                    work = pRow("ParamValue").ToString()
                End If

                param.Add(pRow("ParamName").ToString(), work)
            Next


            Dim response As Byte()
            Using wclient As New WebClient()
                ' UploadValues sends the collection as a form-encoded POST. An HTTP error status
                ' raises a WebException, which the handler below turns into -1.
                response = wclient.UploadValues(strURL, param)
            End Using
            Dim result As String = System.Text.Encoding.UTF8.GetString(response)


            ' An empty body skips token parsing but still returns 0.
            If result <> "" Then
                'resultはJSONだった
                Using jsonDoc As JsonDocument = JsonDocument.Parse(result)

                    Dim root As JsonElement = jsonDoc.RootElement
                    ' Only top-level access_token and refresh_token are read. If the reply has no
                    ' refresh_token, the previous strRefreshToken is kept. A non-object root or
                    ' malformed JSON throws, which leads to -1.
                    For Each props As JsonProperty In root.EnumerateObject()
                        If props.Name = "access_token" Then
                            strAccessToken = props.Value.ToString()
                        ElseIf props.Name = "refresh_token" Then
                            strRefreshToken = props.Value.ToString()
                        End If
                    Next
                End Using

                ' In the custom format, "/" is replaced by the current culture's date separator,
                ' so the stamp may read "2024.01.05" under some cultures.
                strTokenYMD = DateTime.Now.ToString("yyyy/MM/dd")
            End If

            Return 0
        Catch ex As Exception
            MessageBox.Show("トークンの取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try

    End Function


    ''' <summary>
    ''' Microsoft365 Single Tenantの個別URLからテナントIDを返却
    ''' </summary>
    ''' <returns></returns>
    Public Function GetMicrosoftSingleTenantId() As String
        ' Reads the authorize URL stored for provider code 3 and returns the tenant ID that
        ' GmailUtil.getUUid takes from it. Returns Nothing when there is no such row or any step
        ' fails.
        Dim strTmp As String = Nothing
        Try
            Using DB As New OleDb.OleDbConnection()
                Dim strSQL As String
                Dim providerCode As Integer = 3

                DB.ConnectionString = setSysConnectionString()
                DB.Open()
                Dim DBCommand As New OleDb.OleDbCommand
                DBCommand.Connection = DB

                '認可URLの取得
                strSQL = "SELECT * FROM M_OAuthURL WHERE ProviderCode = " & providerCode & " AND Process = 'authorize'"

                DBCommand.CommandText = strSQL

                Dim DBAdapter As New OleDb.OleDbDataAdapter
                Dim dtUtl As New DataTable

                'データセットに設定
                DBAdapter.SelectCommand = DBCommand
                DBAdapter.Fill(dtUtl)

                If dtUtl.Rows.Count = 0 Then
                    ' Returning from inside Using still closes the connection.
                    Return Nothing
                End If

                'ProviderCodeを特定し、URL変数に格納
                Dim strURL As String = ""
                ' When several authorize rows exist, the last row's URL is used.
                For Each pRow As DataRow In dtUtl.Rows
                    strURL = pRow("URL").ToString()
                Next

                strTmp = GmailUtil.getUUid(strURL)
            End Using

        Catch ex As Exception
            'Nothingで返却
            strTmp = Nothing
        End Try

        Return strTmp
    End Function
    ''' <summary>
    ''' Microsoft365 Single Tenant用 URLのテナントID部分の更新を実施する
    ''' </summary>
    ''' <param name="strTenant"></param>
    ''' <returns></returns>
    Public Function UpdateMicrosoftSingleAuthorizeURL(strTenant As String) As Boolean
        ' Nothing is rejected before any database access, but an empty string goes through and is
        ' written into the URL.
        If IsNothing(strTenant) Then
            Return False
        End If

        Try
            Using DB As New OleDb.OleDbConnection()
                Dim strSQL As String
                Dim providerCode As Integer = 3

                DB.ConnectionString = setSysConnectionString()
                DB.Open()
                Dim DBCommand As New OleDb.OleDbCommand
                DBCommand.Connection = DB

                '認可URLの取得
                strSQL = "SELECT * FROM M_OAuthURL WHERE ProviderCode = " & providerCode & " AND Process = 'authorize'"

                DBCommand.CommandText = strSQL

                Dim DBAdapter As New OleDb.OleDbDataAdapter
                Dim dtUtl As New DataTable

                'データセットに設定
                DBAdapter.SelectCommand = DBCommand
                DBAdapter.Fill(dtUtl)

                If dtUtl.Rows.Count = 0 Then
                    Return False
                End If

                'ProviderCodeを特定し、URL変数に格納
                Dim strURL As String = ""
                Dim uid As Object
                ' The URL and ID of the last matching row are kept, and only that row's ID is
                ' updated below.
                For Each pRow As DataRow In dtUtl.Rows
                    strURL = pRow("URL").ToString()
                    uid = pRow("ID")
                Next


                '更新URLの作成とパラメータ更新
                Dim strUpdURL As String = GmailUtil.MSSinglePrefix & strTenant & GmailUtil.MSSingleSuffix
                Dim cmdUpd As New OleDb.OleDbCommand
                cmdUpd.Connection = DB
                ' OleDb binds "?" placeholders by position, so the URL parameter must be added
                ' before the ID.
                cmdUpd.CommandText = "UPDATE M_OAuthURL SET URL = ? Where ID = ?;"
                cmdUpd.Parameters.AddWithValue("?", strUpdURL)
                cmdUpd.Parameters.AddWithValue("?", uid)
                Dim intres As Integer = cmdUpd.ExecuteNonQuery()

                ' True when at least one row was changed, False when the ID matched nothing.
                Return intres > 0
            End Using

        Catch ex As Exception
            ' Any failure, including an open or SQL error, is reported only as False.
            Return False
        End Try

    End Function

#End Region
End Module
